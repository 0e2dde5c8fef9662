namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Marks a control that edits one part of a database's configuration.
    /// </summary>
    internal interface IJTXConfigurationPanel
    {
    }
}
