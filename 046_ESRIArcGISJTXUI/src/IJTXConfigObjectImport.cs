namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigObjectImport.
    /// </summary>
    internal interface IJTXConfigObjectImport
    {
        /// <summary>
        /// Check CanImport before calling Import; the result tells whether the import succeeded.
        /// </summary>
        bool CanImport { get; }
        bool Import(string xmlRep);
    }
}
