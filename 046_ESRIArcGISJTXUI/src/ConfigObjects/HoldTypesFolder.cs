/*
 * Lists each hold type in the configuration as a child node of one folder. The constructor takes
 * the child export type and field names from HoldTypeObject, loads the children and then sets the
 * folder's text and icon. Refresh reloads the list from the configuration.
 */
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Commands;

using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.JTXShared;
using ESRI.ArcGIS.JTX.CommonUtilities;
using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;

using ESRI.ArcGIS.JTX.Utilities;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    class HoldTypesFolder : BaseFolder
    {
        public HoldTypesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = HoldTypeObject.EXPORT_TYPE;
            m_childFieldNames = HoldTypeObject.FIELD_NAMES;

            LoadHoldTypes();

            m_text = JTXResource.HoldTypesFolder;
            m_icon = JTXResource.HoldTypesFolder16;
        }

        private void LoadHoldTypes()
        {
            // Clearing first means that repeated refreshes replace the nodes instead of adding
            // duplicates.
            ClearChildren();

            IJTXConfiguration config = g.Database.ConfigurationManager;
            IJTXHoldTypeSet holdTypeSet = config.HoldTypes;

            // One HoldTypeObject is added for each index from 0 to Count - 1, each given g; an
            // empty set leaves the folder empty.
            for (int i = 0; i < holdTypeSet.Count; i++)
            {
                IJTXHoldType holdType = holdTypeSet[i];
                m_children.Add(new HoldTypeObject(g, holdType));
            }
        }

        public override void Refresh()
        {
            LoadHoldTypes();
        }
    }
}
