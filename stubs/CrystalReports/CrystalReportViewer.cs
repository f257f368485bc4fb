// Stand-in for the Crystal Reports viewer (CrystalDecisions.Windows.Forms): shows the report's title, parameter values and rows in a grid, and exports them; no report layout is rendered.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Text;
using System.Windows.Forms;
using CrystalDecisions.CrystalReports.Engine;
using CrystalDecisions.Shared;

namespace CrystalDecisions.Windows.Forms
{
    public enum ToolPanelViewType
    {
        None
    }

    /// <summary>
    /// Shows the ReportDocument given as ReportSource: a tool bar (Export, Refresh, Close), the
    /// report's title and parameter values, and its rows in a read-only grid.
    /// </summary>
    public class CrystalReportViewer : UserControl
    {
        private readonly ToolStrip _toolBar = new ToolStrip { GripStyle = ToolStripGripStyle.Hidden };
        private readonly ToolStripButton _exportButton = new ToolStripButton("Export...");
        private readonly ToolStripButton _refreshButton = new ToolStripButton("Refresh");
        private readonly ToolStripButton _closeButton = new ToolStripButton("Close view");
        private readonly Label _titleLabel = new Label { Dock = DockStyle.Top, AutoSize = false, Height = 28, TextAlign = ContentAlignment.MiddleLeft, Padding = new Padding(4, 0, 0, 0) };
        private readonly Label _parametersLabel = new Label { Dock = DockStyle.Top, AutoSize = true, Padding = new Padding(4, 0, 0, 6) };
        private readonly DataGridView _grid = new DataGridView
        {
            Dock = DockStyle.Fill,
            ReadOnly = true,
            AllowUserToAddRows = false,
            AllowUserToDeleteRows = false,
            RowHeadersVisible = false,
            AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells,
            BackgroundColor = SystemColors.Window
        };
        private object _reportSource;
        private int _allowedExportFormats = (int)(ViewerExportFormats.PdfFormat | ViewerExportFormats.ExcelRecordFormat);
        private bool _showRefreshButton = true;
        private bool _showCloseButton = true;
        private readonly float _gridFontSize;

        public CrystalReportViewer()
        {
            _titleLabel.Font = new Font(Font.FontFamily, Font.Size + 3f, FontStyle.Bold);
            _gridFontSize = _grid.Font.Size;
            _toolBar.Items.AddRange(new ToolStripItem[] { _exportButton, _refreshButton, _closeButton });
            _exportButton.Click += (s, e) => ExportReport();
            _refreshButton.Click += (s, e) => Refresh();
            _closeButton.Click += (s, e) => ReportSource = null;
            Controls.Add(_grid);
            Controls.Add(_parametersLabel);
            Controls.Add(_titleLabel);
            Controls.Add(_toolBar);
            ShowReport();
        }

        /// <summary>The ReportDocument to show (Nothing shows an empty view).</summary>
        public object ReportSource
        {
            get { return _reportSource; }
            set { _reportSource = value; ShowReport(); }
        }

        /// <summary>ViewerExportFormats flags of the formats that Export offers; 0 hides Export.</summary>
        public int AllowedExportFormats
        {
            get { return _allowedExportFormats; }
            set { _allowedExportFormats = value; _exportButton.Visible = value != 0; }
        }

        public bool ShowRefreshButton
        {
            get { return _showRefreshButton; }
            set { _showRefreshButton = value; _refreshButton.Visible = value; }
        }

        public bool ShowCloseButton
        {
            get { return _showCloseButton; }
            set { _showCloseButton = value; _closeButton.Visible = value; }
        }

        /// <summary>Kept for the designer and the forms: the stand-in has no group tree.</summary>
        public bool ShowGroupTreeButton { get; set; } = true;

        /// <summary>Kept for the designer: the parameter values are always shown under the title.</summary>
        public bool ShowParameterPanelButton { get; set; } = true;

        /// <summary>Kept for the designer: the stand-in has no side tool panel.</summary>
        public ToolPanelViewType ToolPanelView { get; set; }

        /// <summary>Kept for the designer: the stand-in has one view.</summary>
        public int ActiveViewIndex { get; set; } = -1;

        /// <summary>Shows the report source again with its current rows and parameter values.</summary>
        public override void Refresh()
        {
            ShowReport();
            base.Refresh();
        }

        /// <summary>
        /// Text size of the grid: a level above 2 is a percentage of the normal size; 1 and 2 (the
        /// whole-page and page-width levels) show the normal size. Columns keep fitting their contents.
        /// </summary>
        public void Zoom(int zoomLevel)
        {
            float percent = zoomLevel > 2 ? zoomLevel : 100f;
            _grid.Font = new Font(_grid.Font.FontFamily, Math.Max(1f, _gridFontSize * percent / 100f));
        }

        private ReportDocument Report
        {
            get { return _reportSource as ReportDocument; }
        }

        private void ShowReport()
        {
            ReportDocument report = Report;
            _titleLabel.Text = report == null ? "" : report.Title;
            var lines = new StringBuilder();
            if (report != null)
                foreach (KeyValuePair<string, object> p in report.Parameters)
                    lines.AppendLine(p.Key + ": " + Convert.ToString(p.Value));
            _parametersLabel.Text = lines.ToString().TrimEnd();
            _parametersLabel.Visible = lines.Length > 0;
            _grid.DataSource = report == null ? null : report.DataTable;
            _exportButton.Enabled = report != null;
        }

        private void ExportReport()
        {
            ReportDocument report = Report;
            if (report == null)
                return;
            var formats = (ViewerExportFormats)_allowedExportFormats;
            var filters = new List<string>();
            var kinds = new List<ViewerExportFormats>();
            if ((formats & ViewerExportFormats.PdfFormat) != 0)
            {
                filters.Add("PDF (*.pdf)|*.pdf");
                kinds.Add(ViewerExportFormats.PdfFormat);
            }
            if ((formats & ViewerExportFormats.ExcelRecordFormat) != 0)
            {
                filters.Add("Excel records (*.xls)|*.xls");
                kinds.Add(ViewerExportFormats.ExcelRecordFormat);
            }
            if (kinds.Count == 0)
                return;
            using (var dialog = new SaveFileDialog { Filter = string.Join("|", filters), FileName = report.Title })
            {
                if (dialog.ShowDialog(this) != DialogResult.OK)
                    return;
                try
                {
                    ViewerExportFormats kind = kinds[Math.Min(Math.Max(dialog.FilterIndex, 1), kinds.Count) - 1];
                    if (kind == ViewerExportFormats.PdfFormat)
                        ReportExport.WritePdf(report, dialog.FileName);
                    else
                        ReportExport.WriteXls(report, dialog.FileName);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(this, ex.Message, "Export", MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }
    }
}
