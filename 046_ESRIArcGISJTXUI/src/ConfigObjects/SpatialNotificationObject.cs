/*
 * Represents one spatial notification rule as a tree node with edit and delete commands. m_canCopy
 * stays false, so Serializable is false. Invoke opens the rule dialog and refreshes this node on
 * OK, and Attributes shows the rule's name and description.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Configuration-tree node for one spatial notification rule. Invoke edits it; it can be deleted.
    /// </summary>
    internal class SpatialNotificationObject : BaseObject
    {
        internal static string[] FIELD_NAMES = new string[] { Resources.NameColumn, Resources.DescriptionColumn };

        private IJTXChangeRule m_Rule;
        private IJTXConfigManagerDatabase m_db;

        public SpatialNotificationObject(IJTXConfigManagerDatabase configManDB, IJTXChangeRule rule)
        {
            m_Rule = rule;
            m_db = configManDB;
            m_contextMenu = new BasicToolbar("", new IJTXToolbarItem[] { new EditCommand(), new DeleteCommand() });
            m_canDelete = true;
            m_icon = Resources.SpatialNotification16;
        }

        public override string Text
        {
            get { return m_Rule.Name; }
        }

        public override void Invoke()
        {
            // The dialog stores the rule itself before it returns OK, so only the view needs
            // refreshing here.
            if (new Dialogs.frmSpatialNotifRule(m_db.Database).EditSpatialNotifRule(m_Rule) == System.Windows.Forms.DialogResult.OK)
            {
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            ((IJTXDatabase2)m_db.Database).SpatialNotificationManager.DeleteChangeRule(m_Rule.ID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                    new JTXConfigAttribute(FIELD_NAMES[0], m_Rule.Name),
                    new JTXConfigAttribute(FIELD_NAMES[1], m_Rule.Description) });
            }
        }
    }
}
