/*
 * Folder node that loads every priority from the configuration manager into PriorityObject
 * children, declares their export tag and columns, and reloads them on each Refresh.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class PriorityFolder : BaseFolder
    {
        public PriorityFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = PriorityObject.EXPORT_TYPE;
            m_childFieldNames = PriorityObject.FIELD_NAMES;

            LoadPrioritys();

            m_text = Properties.Resources.PrioritiesFolder;
            m_icon = Properties.Resources.PrioritiesFolder16;
        }

        private void LoadPrioritys()
        {
            // Clearing first makes Refresh a full rebuild, so repeated calls do not duplicate
            // nodes.
            ClearChildren();

            IJTXConfiguration configurationQuery = g.Database.ConfigurationManager;

            IJTXPrioritySet prioritySet = configurationQuery.Priorities;

            // An index loop over the COM set; an empty set leaves the folder with no children.
            for (int i = 0; i < prioritySet.Count; i++)
            {
                IJTXPriority priority = prioritySet[i];
                m_children.Add(new PriorityObject(g, priority));
            }
        }

        public override void Refresh()
        {
            LoadPrioritys();
        }
    }
}
