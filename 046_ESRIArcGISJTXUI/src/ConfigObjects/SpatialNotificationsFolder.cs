/*
 * Lists the spatial notification change rules as SpatialNotificationObject children, read from the
 * database's spatial notification manager. Refresh clears and reloads the list, and the context
 * menu offers add and refresh.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using System.Collections.Generic;
    using ESRI.ArcGIS.JTXUI.Forms;
    using ESRI.ArcGIS.JTX;
    using ESRI.ArcGIS.JTXUI.Commands;

    #endregion

    internal class SpatialNotificationsFolder : BaseObject
    {
        #region Private members...

        private IJTXConfigManagerDatabase m_db = null;
        #endregion

        #region Constructors...

        public SpatialNotificationsFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;
            LoadSpatialNotifications();
            m_text = Properties.Resources.SpatNotifFolder;
            m_icon = Properties.Resources.SpatialNotificationFolder16;   
        }
       
        #endregion

        private void LoadSpatialNotifications()
        {
            // Clear any existing child items
            ClearChildren();

            // Get the root node
            IJTXSpatialNotificationManager pCFM = ((IJTXDatabase2)m_db.Database).SpatialNotificationManager;
            IJTXChangeRuleSet changeRuleSet = pCFM.ChangeRules;
            // Adds one child per change rule, in the order of the rule set.
            for (int i = 0; i < changeRuleSet.Count; i++)
            {
                IJTXChangeRule changeRule = changeRuleSet[i];
                m_children.Add(new SpatialNotificationObject(m_db, changeRule));
            }
        }
        public override IJTXToolbarGroup ContextMenu
        {          
            get
            {
                IJTXToolbarItem[] toolbarItems =
                    new IJTXToolbarItem[]
                {
                    new AddCommand(),                  
                    new RefreshCommand()
                };
                // One flag per item; only the refresh entry's flag is true.
                return new JTXUI.Commands.BasicToolbar("", toolbarItems, new bool[] { false,true}, null);

            }
        }

        public override List<string> ChildAttributeNames
        {
            get
            {
                // Returns a new list on each call, holding the column headings of the change rule
                // nodes.
                return new List<string>(SpatialNotificationObject.FIELD_NAMES);
            }
        }
        public override void Refresh()
        {
            LoadSpatialNotifications();
        }
        
        
   }
}
