// Stand-in for the C1.Win.BarCode control (C1BarCode) and its C1.BarCode.CodeType: the symbols are encoded and drawn by ZXing.Net.
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using C1.BarCode;
using ZXing;
using ZXing.Common;
using ZXing.Rendering;

namespace C1.BarCode
{
    /// <summary>The symbologies the control can draw (those ZXing.Net can write).</summary>
    public enum CodeType
    {
        QRCode,
        DataMatrix,
        Pdf417,
        Aztec,
        Code39,
        Code93,
        Code128,
        Codabar,
        Ean8,
        Ean13,
        UpcA,
        UpcE,
        Interleaved2of5,
        Msi,
        Plessey
    }
}

namespace C1.Win.BarCode
{
    /// <summary>Empty space, in pixels, kept around the symbol on each side.</summary>
    [TypeConverter(typeof(ExpandableObjectConverter))]
    public class BarCodeQuietZone
    {
        private readonly C1BarCode _owner;
        private double _left, _top, _right, _bottom;

        internal BarCodeQuietZone(C1BarCode owner)
        {
            _owner = owner;
        }

        public double Left { get { return _left; } set { _left = value; _owner.Redraw(); } }

        public double Top { get { return _top; } set { _top = value; _owner.Redraw(); } }

        public double Right { get { return _right; } set { _right = value; _owner.Redraw(); } }

        public double Bottom { get { return _bottom; } set { _bottom = value; _owner.Redraw(); } }
    }

    /// <summary>
    /// Draws Text as a bar code of type CodeType over the whole client area (ForeColor on BackColor).
    /// Two-dimensional codes are drawn square; linear codes are BarHeight pixels high at most and
    /// show their text under the bars in Font. Text that the symbology cannot hold draws nothing.
    /// </summary>
    public class C1BarCode : Control
    {
        private static readonly Dictionary<CodeType, BarcodeFormat> Formats = new Dictionary<CodeType, BarcodeFormat>
        {
            { CodeType.QRCode, BarcodeFormat.QR_CODE },
            { CodeType.DataMatrix, BarcodeFormat.DATA_MATRIX },
            { CodeType.Pdf417, BarcodeFormat.PDF_417 },
            { CodeType.Aztec, BarcodeFormat.AZTEC },
            { CodeType.Code39, BarcodeFormat.CODE_39 },
            { CodeType.Code93, BarcodeFormat.CODE_93 },
            { CodeType.Code128, BarcodeFormat.CODE_128 },
            { CodeType.Codabar, BarcodeFormat.CODABAR },
            { CodeType.Ean8, BarcodeFormat.EAN_8 },
            { CodeType.Ean13, BarcodeFormat.EAN_13 },
            { CodeType.UpcA, BarcodeFormat.UPC_A },
            { CodeType.UpcE, BarcodeFormat.UPC_E },
            { CodeType.Interleaved2of5, BarcodeFormat.ITF },
            { CodeType.Msi, BarcodeFormat.MSI },
            { CodeType.Plessey, BarcodeFormat.PLESSEY }
        };

        private CodeType _codeType = CodeType.QRCode;
        private int _barHeight = 50;
        private int _textFixedLength;
        private Bitmap _symbol;

        public C1BarCode()
        {
            SetStyle(ControlStyles.ResizeRedraw | ControlStyles.UserPaint, true);
            BackColor = Color.White;
            ForeColor = Color.Black;
            QuietZone = new BarCodeQuietZone(this);
        }

        public CodeType CodeType
        {
            get { return _codeType; }
            set { _codeType = value; Redraw(); }
        }

        /// <summary>Height of the bars of a linear code, in pixels (the client area limits it).</summary>
        public int BarHeight
        {
            get { return _barHeight; }
            set { _barHeight = value; Redraw(); }
        }

        [DesignerSerializationVisibility(DesignerSerializationVisibility.Content)]
        public BarCodeQuietZone QuietZone { get; }

        /// <summary>When above 0, shorter text is padded with leading zeros to this many characters.</summary>
        public int TextFixedLength
        {
            get { return _textFixedLength; }
            set { _textFixedLength = value; Redraw(); }
        }

        /// <summary>Kept for the designer: ZXing.Net writes no add-on symbol.</summary>
        public string AdditionalNumber { get; set; }

        /// <summary>Kept for the designer: ZXing.Net draws its two-width codes with its own fixed ratio.</summary>
        public float WideToNarrowRatio { get; set; } = 2f;

        /// <summary>A new picture of the control as it is drawn now (client size).</summary>
        [Browsable(false)]
        [DesignerSerializationVisibility(DesignerSerializationVisibility.Hidden)]
        public Image Image
        {
            get
            {
                var bmp = new Bitmap(Math.Max(1, ClientSize.Width), Math.Max(1, ClientSize.Height));
                using (Graphics g = Graphics.FromImage(bmp))
                    Draw(g);
                return bmp;
            }
        }

        protected override void OnTextChanged(EventArgs e)
        {
            base.OnTextChanged(e);
            Redraw();
        }

        protected override void OnFontChanged(EventArgs e)
        {
            base.OnFontChanged(e);
            Redraw();
        }

        protected override void OnForeColorChanged(EventArgs e)
        {
            base.OnForeColorChanged(e);
            Redraw();
        }

        protected override void OnPaint(PaintEventArgs e)
        {
            Draw(e.Graphics);
            base.OnPaint(e);
        }

        protected override void OnBackColorChanged(EventArgs e)
        {
            base.OnBackColorChanged(e);
            Redraw();
        }

        internal void Redraw()
        {
            DropSymbol();
            Invalidate();
        }

        protected override void OnSizeChanged(EventArgs e)
        {
            DropSymbol();
            base.OnSizeChanged(e);
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing)
                DropSymbol();
            base.Dispose(disposing);
        }

        private void DropSymbol()
        {
            if (_symbol != null)
            {
                _symbol.Dispose();
                _symbol = null;
            }
        }

        private void Draw(Graphics g)
        {
            g.Clear(BackColor);
            if (_symbol == null)
                _symbol = Render();
            if (_symbol != null)
            {
                // Centred at its own pixel size (ZXing's bitmaps carry no resolution); a symbol wider
                // or taller than the area (a long linear code) is shrunk into it.
                Rectangle zone = AvailableArea();
                int w = Math.Min(_symbol.Width, zone.Width), h = Math.Min(_symbol.Height, zone.Height);
                g.InterpolationMode = System.Drawing.Drawing2D.InterpolationMode.NearestNeighbor;
                g.PixelOffsetMode = System.Drawing.Drawing2D.PixelOffsetMode.Half;
                g.DrawImage(_symbol, new Rectangle(zone.X + (zone.Width - w) / 2, zone.Y + (zone.Height - h) / 2, w, h));
            }
        }

        private Rectangle AvailableArea()
        {
            int left = (int)Math.Round(QuietZone.Left), top = (int)Math.Round(QuietZone.Top);
            int width = ClientSize.Width - left - (int)Math.Round(QuietZone.Right);
            int height = ClientSize.Height - top - (int)Math.Round(QuietZone.Bottom);
            return new Rectangle(left, top, Math.Max(0, width), Math.Max(0, height));
        }

        private Bitmap Render()
        {
            string text = Text ?? "";
            if (_textFixedLength > 0 && text.Length < _textFixedLength)
                text = text.PadLeft(_textFixedLength, '0');
            Rectangle area = AvailableArea();
            if (text.Length == 0 || area.Width < 1 || area.Height < 1)
                return null;
            BarcodeFormat format = Formats[_codeType];
            bool twoD = format == BarcodeFormat.QR_CODE || format == BarcodeFormat.DATA_MATRIX || format == BarcodeFormat.AZTEC;
            int width = area.Width, height = area.Height;
            if (twoD)
                width = height = Math.Min(area.Width, area.Height);
            else if (format != BarcodeFormat.PDF_417)
                height = Math.Min(area.Height, Math.Max(1, _barHeight + Font.Height));
            var writer = new BarcodeWriter
            {
                Format = format,
                Options = new EncodingOptions { Width = width, Height = height, Margin = 0, PureBarcode = twoD },
                Renderer = new BitmapRenderer { Foreground = ForeColor, Background = BackColor, TextFont = Font }
            };
            if (twoD || format == BarcodeFormat.PDF_417)
                writer.Options.Hints[EncodeHintType.CHARACTER_SET] = "UTF-8";
            try
            {
                return writer.Write(text);
            }
            catch (Exception)
            {
                // Text this symbology cannot hold (e.g. letters in an EAN-13): nothing is drawn.
                return null;
            }
        }
    }
}
