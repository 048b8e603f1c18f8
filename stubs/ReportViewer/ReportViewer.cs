// Stand-in for Microsoft.Reporting.WinForms.ReportViewer, LocalReport and ReportDataSource. The
// report renderer can't be had, so the viewer shows the rows of the report's data source in a
// grid: the columns and headers come from the first table (Tablix) of the embedded report
// definition (.rdlc), its header row giving the titles and its detail row the =Fields!x.Value
// expressions; without a definition every column of the data is shown.
using System.Collections.Generic;
using System.Collections.ObjectModel;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using System.Xml.Linq;

namespace Microsoft.Reporting.WinForms
{
    public class ReportDataSource
    {
        public ReportDataSource(string name, DataTable value)
        {
            Name = name;
            Value = value;
        }

        public string Name { get; set; }
        public DataTable Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }

    public class LocalReport
    {
        private string _resource;
        private Assembly _assembly;
        private readonly ReportDataSourceCollection _dataSources = new ReportDataSourceCollection();

        /// <summary>Name of the .rdlc resource, looked up in the assembly that sets it.</summary>
        public string ReportEmbeddedResource
        {
            get { return _resource; }
            [MethodImpl(MethodImplOptions.NoInlining)]
            set
            {
                _resource = value;
                _assembly = Assembly.GetCallingAssembly();
            }
        }

        public ReportDataSourceCollection DataSources
        {
            get { return _dataSources; }
        }

        internal XDocument LoadDefinition()
        {
            if (string.IsNullOrEmpty(_resource) || _assembly == null)
                return null;
            using (Stream s = _assembly.GetManifestResourceStream(_resource))
                return s == null ? null : XDocument.Load(s);
        }
    }

    public class ReportViewer : UserControl
    {
        private readonly LocalReport _localReport = new LocalReport();
        private readonly DataGridView _grid = new DataGridView();

        public ReportViewer()
        {
            _grid.Dock = DockStyle.Fill;
            _grid.ReadOnly = true;
            _grid.AllowUserToAddRows = false;
            _grid.AutoGenerateColumns = false;
            _grid.RowHeadersVisible = false;
            Controls.Add(_grid);
        }

        public LocalReport LocalReport
        {
            get { return _localReport; }
        }

        /// <summary>Shows the rows of the data source that the report's table names.</summary>
        public void RefreshReport()
        {
            _grid.DataSource = null;
            _grid.Columns.Clear();
            XDocument rdl = _localReport.LoadDefinition();
            XElement tablix = rdl == null ? null : rdl.Descendants().FirstOrDefault(e => e.Name.LocalName == "Tablix");
            string dataSetName = tablix == null ? null : Value(tablix, "DataSetName");
            ReportDataSource source = _localReport.DataSources.FirstOrDefault(d => d.Name == dataSetName)
                ?? _localReport.DataSources.FirstOrDefault();
            if (source == null || source.Value == null)
                return;
            foreach (KeyValuePair<string, string> column in Columns(rdl, tablix, source.Value))
                _grid.Columns.Add(new DataGridViewTextBoxColumn { HeaderText = column.Key, DataPropertyName = column.Value });
            _grid.DataSource = source.Value;
        }

        // (header, data column) pairs: from the table's header and detail rows, else every column.
        private static List<KeyValuePair<string, string>> Columns(XDocument rdl, XElement tablix, DataTable table)
        {
            var columns = new List<KeyValuePair<string, string>>();
            List<XElement> rows = tablix == null ? new List<XElement>()
                : tablix.Descendants().Where(e => e.Name.LocalName == "TablixRow").ToList();
            if (rows.Count >= 2)
            {
                Dictionary<string, string> fields = rdl.Descendants().Where(e => e.Name.LocalName == "Field")
                    .ToDictionary(f => (string)f.Attribute("Name"), f => Value(f, "DataField"));
                List<string> headers = rows[0].Descendants().Where(e => e.Name.LocalName == "Value").Select(e => e.Value).ToList();
                List<string> cells = rows[1].Descendants().Where(e => e.Name.LocalName == "Value").Select(e => e.Value).ToList();
                for (int i = 0; i < cells.Count; i++)
                {
                    Match m = Regex.Match(cells[i], @"Fields!(\w+)\.Value");
                    string field;
                    if (m.Success && fields.TryGetValue(m.Groups[1].Value, out field))
                        columns.Add(new KeyValuePair<string, string>(i < headers.Count ? headers[i] : field, field));
                }
            }
            if (columns.Count == 0)
                foreach (DataColumn c in table.Columns)
                    columns.Add(new KeyValuePair<string, string>(c.ColumnName, c.ColumnName));
            return columns;
        }

        private static string Value(XElement parent, string name)
        {
            XElement e = parent.Elements().FirstOrDefault(x => x.Name.LocalName == name);
            return e == null ? null : e.Value;
        }
    }
}
