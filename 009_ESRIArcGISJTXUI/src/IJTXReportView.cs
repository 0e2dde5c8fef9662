using JTX = ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// A view panel that opens reports: the Reports view hands it each report chosen in its contents panel.
    /// </summary>
    public interface IJTXReportView
    {
        void OpenReport(JTX.IJTXReport ipReport);
    }
}
