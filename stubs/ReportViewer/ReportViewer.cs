// Stands in for the ReportViewer control of the ReportViewer WinForms library
// (Microsoft.Reporting.WinForms). It renders no report layout: RefreshReport shows the report's name
// and, per bound data source, its name and its rows in a read-only grid. The toolbar settings the
// forms make (Show*, PromptAreaCollapsed, IsDocumentMapWidthFixed) are kept; there is no toolbar.
using System.Collections;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public class ReportViewer : UserControl
    {
        private readonly Label title = new Label { Dock = DockStyle.Top, Height = 24, TextAlign = ContentAlignment.MiddleLeft };
        private readonly TableLayoutPanel body = new TableLayoutPanel { Dock = DockStyle.Fill, ColumnCount = 1 };

        public ReportViewer()
        {
            title.Font = new Font(Font, FontStyle.Bold);
            body.ColumnStyles.Add(new ColumnStyle(SizeType.Percent, 100));
            Controls.Add(body);
            Controls.Add(title);
        }

        public LocalReport LocalReport { get; } = new LocalReport();

        public bool IsDocumentMapWidthFixed { get; set; }
        public bool PromptAreaCollapsed { get; set; }
        public bool ShowBackButton { get; set; } = true;
        public bool ShowContextMenu { get; set; } = true;
        public bool ShowCredentialPrompts { get; set; } = true;
        public bool ShowDocumentMapButton { get; set; } = true;
        public bool ShowFindControls { get; set; } = true;
        public bool ShowParameterPrompts { get; set; } = true;
        public bool ShowPromptAreaButton { get; set; } = true;
        public bool ShowRefreshButton { get; set; } = true;
        public bool ShowStopButton { get; set; } = true;

        // Shows the report's name and one table per data source name (a report looks a data set up by
        // name, so where a name was added twice the first one is shown).
        public void RefreshReport()
        {
            SuspendLayout();
            body.SuspendLayout();
            while (body.Controls.Count > 0) body.Controls[0].Dispose();
            body.RowStyles.Clear();
            title.Text = LocalReport.ReportEmbeddedResource ?? "";

            var sources = new List<ReportDataSource>();
            var names = new HashSet<string>();
            foreach (ReportDataSource ds in LocalReport.DataSources)
                if (names.Add(ds.Name ?? "")) sources.Add(ds);

            body.RowCount = sources.Count * 2;
            foreach (ReportDataSource ds in sources)
            {
                body.RowStyles.Add(new RowStyle(SizeType.AutoSize));
                body.Controls.Add(new Label { Text = ds.Name, AutoSize = true, Margin = new Padding(3, 6, 3, 0) });
                body.RowStyles.Add(new RowStyle(SizeType.Percent, 100f / sources.Count));
                body.Controls.Add(new DataGridView
                {
                    Name = ds.Name,
                    Dock = DockStyle.Fill,
                    ReadOnly = true,
                    AllowUserToAddRows = false,
                    AllowUserToDeleteRows = false,
                    DataSource = Rows(ds.Value)
                });
            }
            body.ResumeLayout();
            ResumeLayout();
        }

        // DataTable/DataSet (IListSource), DataView and BindingSource (IList) bind as they are; any other
        // sequence is copied into a list so that the grid can show it.
        private static object Rows(object value)
        {
            if (value == null || value is IList || value is IListSource || !(value is IEnumerable items)) return value;
            var list = new ArrayList();
            foreach (object item in items) list.Add(item);
            return list;
        }
    }
}
