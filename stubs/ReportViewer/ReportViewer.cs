// Plain stand-in for Microsoft.Reporting.WinForms (the ReportViewer control, a report renderer that
// no package registry serves). Only the members the console calls (Sys_Updates.cs). It renders no
// report: RefreshReport shows the report name and the row count of each data source as text.
using System.Collections;
using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace Microsoft.Reporting.WinForms
{
    public enum ZoomMode { FullPage, PageWidth, Percent }

    public class ReportDataSource
    {
        public string Name { get; set; }
        public object Value { get; set; }
    }

    public class LocalReport
    {
        public string ReportEmbeddedResource { get; set; }
        public Collection<ReportDataSource> DataSources { get; } = new Collection<ReportDataSource>();
    }

    public class ServerReport
    {
        public string BearerToken { get; set; }
    }

    public class ReportViewer : Label
    {
        public LocalReport LocalReport { get; } = new LocalReport();
        public ServerReport ServerReport { get; } = new ServerReport();
        public bool ShowBackButton { get; set; }
        public bool ShowFindControls { get; set; }
        public bool ShowPageNavigationControls { get; set; }
        public bool ShowStopButton { get; set; }
        public ZoomMode ZoomMode { get; set; }

        public void RefreshReport()
        {
            string text = "Report " + LocalReport.ReportEmbeddedResource;
            foreach (ReportDataSource source in LocalReport.DataSources)
            {
                text += "\r\n" + source.Name + ": " + (source.Value is IList list ? list.Count + " rows" : "no rows");
            }
            Text = text;
        }
    }
}
