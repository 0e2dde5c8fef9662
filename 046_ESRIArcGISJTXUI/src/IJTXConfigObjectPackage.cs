namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigObjectPackage.
    /// </summary>
    internal interface IJTXConfigObjectPackage
    {
        /// <summary>
        /// The flag chooses package mode or plain output for the same object.
        /// </summary>
        string Serialize(bool bPackageMode);
    }
}
