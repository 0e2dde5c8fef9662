/*
 * Describes one database entry in the manager, wrapping its JTX database with connection state, a
 * settable name and its tree node.
 */
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigManagerDatabase.
    /// </summary>
    internal interface IJTXConfigManagerDatabase
    {
        IJTXDatabase Database { get; }
        bool Connected { get; }
        void Connect();
        void Disconnect();
        string Name { get; set; }
        bool IsDefault { get; }
        IJTXConfigObject DatabaseObject { get; set; }
    }
}
