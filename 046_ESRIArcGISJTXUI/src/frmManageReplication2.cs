using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// The replication dialog as the configuration manager opens it on its current database: frmManageReplication.
    /// </summary>
    internal class frmManageReplication2 : frmManageReplication
    {
        public frmManageReplication2(IJTXDatabase database, IJTXConfigManagerApplication configApp) : base(database)
        {
        }
    }
}
