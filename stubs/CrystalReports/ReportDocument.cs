// Stand-in for the Crystal Reports engine's ReportDocument: holds the named .rpt file, the data table and the parameter values; no layout is rendered.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;

namespace CrystalDecisions.CrystalReports.Engine
{
    /// <summary>A report: the .rpt file it was loaded from, the table it shows and its parameter values.</summary>
    public class ReportDocument
    {
        private readonly List<KeyValuePair<string, object>> _parameters = new List<KeyValuePair<string, object>>();

        /// <summary>Opens the report file; a missing file throws FileNotFoundException.</summary>
        public void Load(string filename)
        {
            if (!File.Exists(filename))
                throw new FileNotFoundException("Load report failed: the report file was not found.", filename);
            FileName = filename;
        }

        /// <summary>The rows the report shows.</summary>
        public void SetDataSource(DataTable dataSet)
        {
            DataTable = dataSet;
        }

        /// <summary>Sets (or replaces) the value of the named parameter.</summary>
        public void SetParameterValue(string name, object val)
        {
            int index = _parameters.FindIndex(p => string.Equals(p.Key, name, StringComparison.OrdinalIgnoreCase));
            var entry = new KeyValuePair<string, object>(name, val);
            if (index < 0)
                _parameters.Add(entry);
            else
                _parameters[index] = entry;
        }

        internal string FileName { get; private set; }

        internal DataTable DataTable { get; private set; }

        internal IList<KeyValuePair<string, object>> Parameters
        {
            get { return _parameters; }
        }

        /// <summary>The report's title: its file name without folder and extension.</summary>
        internal string Title
        {
            get { return FileName == null ? "" : Path.GetFileNameWithoutExtension(FileName.Replace('\\', '/')); }
        }
    }
}
