using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    public static class MXDUtilities
    {
        public static bool RepointSource(IJTXDatabase2 database, IWorkspace newWS, IMap map, bool bChangeVersion, bool bSwitchDataWorkspace, bool bChangeUser)
        {
            return RepointSource(database, newWS, map, bChangeVersion, bSwitchDataWorkspace, bChangeUser, true);
        }

        /// <summary>
        /// Points the map's data layers at the new workspace: layers of the same database (server, instance and
        /// database alike) when the version or the user is to change, layers of other databases when the data
        /// workspace is to switch. True when a layer changed; the map is told when bFireEvents.
        /// </summary>
        public static bool RepointSource(IJTXDatabase2 database, IWorkspace newWS, IMap map, bool bChangeVersion, bool bSwitchDataWorkspace, bool bChangeUser, bool bFireEvents)
        {
            IPropertySet newProps = newWS.ConnectionProperties;
            IWorkspaceName newName = (IWorkspaceName)((IDataset)newWS).FullName;
            bool bChanged = false;
            for (int i = 0; i < map.LayerCount; i++)
            {
                IDataLayer2 layer = map.get_Layer(i) as IDataLayer2;
                IDatasetName dsName = layer?.DataSourceName as IDatasetName;
                if (dsName == null)
                    continue;
                IPropertySet oldProps = dsName.WorkspaceName.ConnectionProperties;
                bool bSameDatabase = true;
                foreach (string prop in new[] { Constants.PROPERTY_SERVER, Constants.PROPERTY_INSTANCE, Constants.PROPERTY_DATABASE })
                    bSameDatabase &= Equals(Property(oldProps, prop), Property(newProps, prop));
                if (bSameDatabase ? (bChangeVersion || bChangeUser) : bSwitchDataWorkspace)
                {
                    dsName.WorkspaceName = newName;
                    layer.DataSourceName = (IName)dsName;
                    bChanged = true;
                }
            }
            if (bChanged && bFireEvents)
                (map as IActiveView)?.ContentsChanged();
            return bChanged;
        }

        private static object Property(IPropertySet props, string name)
        {
            try { return props.GetProperty(name)?.ToString().ToUpperInvariant(); }
            catch (System.Exception) { return null; }
        }
    }
}
