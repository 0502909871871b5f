// Stands in for LocalReport, ReportDataSource and ReportDataSourceCollection of the ReportViewer
// WinForms library (Microsoft.Reporting.WinForms). No report definition (.rdlc) is read: the report
// is known by its name only, and its data sources are kept for ReportViewer to show as tables.
using System.Collections.ObjectModel;

namespace Microsoft.Reporting.WinForms
{
    public class LocalReport
    {
        public string ReportEmbeddedResource { get; set; }
        public ReportDataSourceCollection DataSources { get; } = new ReportDataSourceCollection();
    }

    public class ReportDataSourceCollection : Collection<ReportDataSource> { }

    public class ReportDataSource
    {
        // The data set name the report refers to.
        public string Name { get; set; }
        // A DataTable, DataView, BindingSource or other list/IEnumerable of rows.
        public object Value { get; set; }
    }
}
