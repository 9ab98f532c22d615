// Stand-in for the outside library Microsoft.ReportViewer.WinForms (namespace
// Microsoft.Reporting.WinForms, a report renderer), which no package registry serves. Only the
// members that part 002 uses. A plain viewer that lets the code run and shows the report's data:
// RefreshReport reads the embedded .rdlc named by LocalReport.ReportEmbeddedResource, finds the
// data source of the report's table by its data set name, and shows the fields that table lists,
// one grid row per row of the data source, under the report's title text.
using System;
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
    /// <summary>Hands a report the data of one of its data sets: Name is the data set name.</summary>
    public class ReportDataSource
    {
        public string Name { get; set; }

        public object Value { get; set; }
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource>
    {
    }

    public class LocalReport
    {
        private string _reportEmbeddedResource;
        private Assembly _callingAssembly;

        /// <summary>The manifest resource name of the .rdlc, looked up in the assembly that sets it.</summary>
        public string ReportEmbeddedResource
        {
            get => _reportEmbeddedResource;
            [MethodImpl(MethodImplOptions.NoInlining)]
            set { _reportEmbeddedResource = value; _callingAssembly = Assembly.GetCallingAssembly(); }
        }

        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();

        public string DisplayName { get; set; }

        internal XDocument LoadDefinition()
        {
            foreach (Assembly assembly in new[] { _callingAssembly, Assembly.GetEntryAssembly() }
                         .Concat(AppDomain.CurrentDomain.GetAssemblies()).Where(a => a != null && !a.IsDynamic))
            {
                using (Stream stream = assembly.GetManifestResourceStream(_reportEmbeddedResource ?? ""))
                    if (stream != null) return XDocument.Load(stream);
            }
            throw new InvalidOperationException($"The report definition '{_reportEmbeddedResource}' has not been specified or found.");
        }
    }

    public class ReportViewer : UserControl
    {
        private static readonly Regex FieldExpression = new Regex(@"^=\s*Fields!(\w+)\.Value\s*$");
        private readonly Label _title = new Label { Dock = DockStyle.Top, AutoSize = true, Padding = new Padding(4) };
        private readonly DataGridView _grid = new DataGridView
        {
            Dock = DockStyle.Fill, ReadOnly = true, AllowUserToAddRows = false, AllowUserToDeleteRows = false,
        };

        public ReportViewer()
        {
            Controls.Add(_grid);
            Controls.Add(_title);
        }

        public LocalReport LocalReport { get; } = new LocalReport();

        public void RefreshReport()
        {
            _grid.Rows.Clear();
            _grid.Columns.Clear();
            try
            {
                Render(LocalReport.LoadDefinition());
            }
            catch (Exception ex)
            {
                // As the viewer does, a report that cannot be processed shows why in its place.
                _title.Text = "An error occurred during local report processing. " + ex.Message;
            }
        }

        private void Render(XDocument report)
        {
            // A report that lists one table per data set shows the one whose data it was handed.
            var tables = Named(report.Root, "Table").Concat(Named(report.Root, "Tablix")).ToList();
            XElement table = tables.FirstOrDefault(t => Named(t, "DataSetName").Any(n => LocalReport.DataSources.Any(d => d.Name == n.Value)))
                             ?? tables.FirstOrDefault() ?? throw new InvalidOperationException("The report has no table.");
            string dataSetName = Named(table, "DataSetName").Select(e => e.Value).FirstOrDefault()
                                 ?? Named(report.Root, "DataSet").Select(e => (string)e.Attribute("Name")).First();
            XElement dataSet = Named(report.Root, "DataSet").First(e => (string)e.Attribute("Name") == dataSetName);
            ReportDataSource source = LocalReport.DataSources.FirstOrDefault(d => d.Name == dataSetName)
                ?? throw new InvalidOperationException($"A data source instance has not been supplied for the data source '{dataSetName}'.");
            var data = source.Value as DataTable
                ?? throw new InvalidOperationException($"The data source '{dataSetName}' is not a DataTable.");

            // The text of the boxes outside the table is the report's title.
            _title.Text = string.Join(Environment.NewLine, Named(report.Root, "Textbox")
                .Where(box => !box.Ancestors().Any(tables.Contains)).SelectMany(box => Named(box, "Value"))
                .Select(v => v.Value).Where(v => !v.StartsWith("=")));

            // The table's header cells name its columns and its detail cells the fields they show.
            var cells = Named(table, "Textbox").SelectMany(box => Named(box, "Value")).Select(v => v.Value.Trim()).ToList();
            var fields = cells.Select(v => FieldExpression.Match(v)).Where(m => m.Success).Select(m => m.Groups[1].Value).ToList();
            var headers = cells.Where(v => !v.StartsWith("=")).ToList();
            var dataFields = Named(dataSet, "Field").ToDictionary(f => (string)f.Attribute("Name"),
                f => Named(f, "DataField").Select(d => d.Value).FirstOrDefault() ?? (string)f.Attribute("Name"));

            for (int i = 0; i < fields.Count; i++)
                _grid.Columns.Add(fields[i], headers.Count == fields.Count ? headers[i] : fields[i]);
            foreach (DataRow row in data.Rows)
            {
                if (row.RowState == DataRowState.Deleted) continue;
                _grid.Rows.Add(fields.Select(f => dataFields.TryGetValue(f, out string column) && data.Columns.Contains(column)
                    ? row[column] : null).ToArray());
            }
        }

        private static System.Collections.Generic.IEnumerable<XElement> Named(XElement parent, string localName) =>
            parent.Descendants().Where(e => e.Name.LocalName == localName);
    }
}
