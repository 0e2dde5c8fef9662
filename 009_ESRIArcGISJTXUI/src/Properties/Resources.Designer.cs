namespace ESRI.ArcGIS.JTXUI.Properties
{
    /// <summary>
    /// The strings and images of the Reports view, from Properties/Resources.resx.
    /// </summary>
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new global::System.Resources.ResourceManager("ESRI.ArcGIS.JTXUI.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        internal static string LabelReports { get { return ResourceManager.GetString("LabelReports"); } }
        internal static string ErrorJTXReportViewNullPointer { get { return ResourceManager.GetString("ErrorJTXReportViewNullPointer"); } }
        internal static global::System.Drawing.Bitmap view_reports { get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("view_reports"); } }
        internal static global::System.Drawing.Bitmap report_icon { get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("report_icon"); } }
        internal static global::System.Drawing.Bitmap open_folder { get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("open_folder"); } }
        internal static global::System.Drawing.Bitmap closed_folder { get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("closed_folder"); } }
    }
}
