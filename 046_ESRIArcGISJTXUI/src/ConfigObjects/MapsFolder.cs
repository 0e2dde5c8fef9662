/*
 * Folder node that loads every JTX map from the configuration into MapObject children and declares
 * their export tag and columns. It keeps its own four-command menu, built in the constructor and
 * returned as is by the ContextMenu override. Loading is skipped when g is null, and Refresh
 * repeats the load.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class MapsFolder : BaseFolder
    {
        public MapsFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = MapObject.EXPORT_TYPE;
            m_childFieldNames = MapObject.FIELD_NAMES;

            LoadJTXMaps();

            m_text = Properties.Resources.MapsFolder;
            m_icon = Properties.Resources.FolderWithGISData16;
            // One flag per command, in order: false for add and link maps, true for import and
            // refresh.
            m_contextMenu = new BasicToolbar("", new IJTXToolbarItem[] { 
                    new AddCommand(),
                    new LinkMapsCommand(), 
                    new ImportObjectCommand(),
                    new RefreshCommand()
                },
                new bool[] { false, false, true, true });
        }

        private void LoadJTXMaps()
        {
            // The guard runs before ClearChildren, so when g is null any existing children are
            // kept rather than cleared.
            if (g == null)
            {
                return;
            }
            ClearChildren();

            IJTXConfiguration configurationQuery = g.Database.ConfigurationManager;
            // A direct cast, because the map set is only on IJTXConfiguration3.
            IJTXConfiguration3 configuration = (IJTXConfiguration3)configurationQuery;
            IJTXMapSet set = configuration.JTXMaps;
            for (int i = 0; i < set.Count; i++)
            {
                IJTXMap map = set[i];
                MapObject childNode = new MapObject(g, map);
                this.m_children.Add(childNode);
            }
        }

        public override IJTXToolbarGroup ContextMenu
        {
            get
            {
                // Returns the menu built in the constructor instead of building a new one on each
                // read.
                return m_contextMenu;
            }
        }

        public override void Refresh()
        {
            LoadJTXMaps();
        }
    }
}
