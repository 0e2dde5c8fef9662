namespace ESRI.ArcGIS.JTXUI.Properties
{
    /// <summary>
    /// The image of the Scheduling view, from Properties/Resources.resx.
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

        internal static global::System.Drawing.Bitmap view_scheduling { get { return (global::System.Drawing.Bitmap)ResourceManager.GetObject("view_scheduling"); } }
    }
}
