/*
 * Shows each user group of a configuration database as a tree node and collects these nodes in a
 * folder loaded from the configuration's user group set. A node displays the group's name, lists
 * its name and description as attributes, and can be copied or deleted by name. Double-clicking
 * fetches the group again by name, reads three flags from the configuration and opens the group
 * form; an OK result replaces the wrapped group and refreshes the node. Disposing releases the
 * wrapped COM group.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.Framework;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Commands;

using ESRI.ArcGIS.JTX.Forms;
using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX.Utilities;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// A class to represent a Group that can be used in the Config Manager.
    /// </summary>
    class GroupObject : BaseObject
    {
        /// <summary>
        /// Attribute column headers, in the same order as the Attributes list; GroupsFolder uses
        /// them as its child field names.
        /// </summary>
        internal static string[] FIELD_NAMES = 
			{
				JTXResource.NameColumn,
				JTXResource.DescriptionColumn
			};
        internal static string EXPORT_TYPE = "JTXUserGroup";
        /// <summary>
        /// The Group object that is wrapped by this class.
        /// </summary>
        private IJTXUserGroup m_Group = null;
        private IJTXConfigManagerDatabase m_db = null;

        /// <summary>
        /// Creates an instance of the GroupObject
        /// </summary>
        public GroupObject(IJTXConfigManagerDatabase configManDB, IJTXUserGroup Group)
        {
            m_Group = Group;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_icon = JTXResource.Groups16;
            // The wrapped group is the object handed over for copying, and it is set again after a
            // successful edit.
            m_copyObject = m_Group;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
        }

        public override String Text
        {
            get
            {
                return m_Group.Name;
            }
        }

        /// <summary>
        /// Allows the user to remove this item.
        /// </summary>
        public override void Delete()
        {
            IJTXConfigurationEdit configEdit = m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletion is keyed by the group name, the same value shown as the node's Text.
            configEdit.DeleteUserGroup(m_Group.Name);
        }

        /// <summary>
        /// Invokes the action on double click.
        /// </summary>
        public override void Invoke()
        {
            IJTXConfiguration config = m_db.Database.ConfigurationManager;

            // The group is fetched again by name and cast to IJTXUserGroup2 for the form; if it is
            // missing, an error is shown and the method stops.
            IJTXUserGroup2 group = (IJTXUserGroup2)config.GetUserGroup(m_Group.Name);

            if (group == null)
            {
                MessageBox.Show(String.Format(JTXResource.ItemNotFound, Text), JTXResource.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Always true here, and passed as the first argument of ViewEditGroup.
            bool viewEdit = true;

            // The configuration's three CanManage...XREF flags are passed straight to the form in
            // this order; the casts throw if the configuration is not IJTXConfiguration2.
            bool manageGroupPrivilegeXREF = ((IJTXConfiguration2)config).CanManageGroupPrivilegeXREF;
            bool manageUserGroupXREF = ((IJTXConfiguration2)config).CanManageUserGroupXREF;
            bool manageGroupFilterXREF = ((IJTXConfiguration2)config).CanManageGroupFilterXREF;
            frmGroup form = new frmGroup(m_db.Database);

            form.Group = group;
            form.ViewEditGroup(viewEdit, manageGroupPrivilegeXREF, manageUserGroupXREF, manageGroupFilterXREF);
            // The outcome is read from form.DialogResult after ViewEditGroup returns; only OK
            // replaces the wrapped group with the re-fetched one and refreshes the node.
            if (form.DialogResult == DialogResult.OK)
            {
                m_Group = group;
                m_copyObject = m_Group;

                m_configApp.RefreshObject(this);
            }
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(
                    new IJTXConfigAttribute[]
			            {
				            new JTXConfigAttribute(FIELD_NAMES[0], m_Group.Name),             
				            new JTXConfigAttribute(FIELD_NAMES[1], m_Group.Description)
			            });
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Releases the COM reference to the wrapped group; the disposing flag is not checked.
            if (m_Group != null)
                Marshal.ReleaseComObject(m_Group);
        }
    }

    /// <summary>
    /// Container class to hold all the GroupObject objects.
    /// </summary>
    class GroupsFolder : BaseFolder
    {
        public GroupsFolder(IJTXConfigManagerDatabase database): base(database)
        {
            m_childObjectType = GroupObject.EXPORT_TYPE;
            m_childFieldNames = GroupObject.FIELD_NAMES;

            m_text = JTXResource.GroupsFolder;
            LoadGroups();
            m_icon = JTXResource.GroupsFolder16;
        }

        private void LoadGroups()
        {
            // The group set is read before the children are cleared, and then one GroupObject is
            // added for each index, each given g; an empty set leaves the folder empty.
            IJTXConfiguration config = g.Database.ConfigurationManager;
            IJTXUserGroupSet groupSet = config.UserGroups;

            ClearChildren();

            for (int i = 0; i < groupSet.Count; i++)
            {
                IJTXUserGroup group = groupSet[i];
                m_children.Add(new GroupObject(g, group));
            }
        }

        public override void Refresh()
        {
            LoadGroups();
        }
    }
}
