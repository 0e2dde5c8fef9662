/*
 * Folder node that loads every privilege from the configuration manager into PrivilegeObject
 * children, declares their export tag and columns, and reloads all of them on Refresh.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class PrivilegesFolder : BaseFolder
    {
        public PrivilegesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = PrivilegeObject.EXPORT_TYPE;
            m_childFieldNames = PrivilegeObject.FIELD_NAMES;
            m_text = Properties.Resources.PrivilegesFolder;
            LoadPrivileges();

            m_icon = Properties.Resources.PrivilegesFolder16;
        }

        public override void Refresh()
        {
            LoadPrivileges();
        }

        private void LoadPrivileges()
        {
            // Clearing first makes Refresh a full rebuild, so repeated calls do not append
            // duplicate nodes.
            ClearChildren();

            IJTXConfiguration configurationQuery = g.Database.ConfigurationManager;

            IJTXPrivilegeSet privilegeSet = configurationQuery.Privileges;

            // An index loop over the COM set; an empty set leaves the folder with no children.
            for (int i = 0; i < privilegeSet.Count; i++)
            {
                IJTXPrivilege privilege = privilegeSet[i];
                m_children.Add(new PrivilegeObject(g, privilege));
            }
        }
    }
}
