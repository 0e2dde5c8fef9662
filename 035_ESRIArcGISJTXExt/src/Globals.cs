namespace ESRI.ArcGIS.JTXExt
{
    /// <summary>
    /// Values shared by the administration commands.
    /// </summary>
    public static class Globals
    {
        /// <summary>
        /// The category the commands are listed under in ArcMap's Customize dialog.
        /// </summary>
        public static readonly string JTX_COMMANDS_CATEGORY = Properties.Resources.JobTracking;
    }
}
