/*
 * Wraps one activity type from the configuration database as a node in the configuration tree,
 * with copy and delete enabled and a standard toolbar as its context menu. Opening the node looks
 * the type up again by name in the current configuration and edits that fresh copy in a dialog. On
 * OK the fresh copy replaces both the held object and the copy object, and the config app is asked
 * to redraw the node.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class ActivityTypeObject : BaseObject
    {
        IJTXActivityType m_ActivityType;
        IJTXConfigManagerDatabase m_db;

        /// <summary>
        /// Column headings for Attributes. Index 0 goes with Name and index 1 with Description, so
        /// the two lists must keep the same order.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] {Resources.NameColumn,
                                                      Resources.DescriptionColumn};
        internal static string EXPORT_TYPE = "JTXActivityType";


        public ActivityTypeObject(IJTXConfigManagerDatabase configManDB, IJTXActivityType ActivityType)
        {
            m_ActivityType = ActivityType;
            m_db = configManDB;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_copyObject = m_ActivityType;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
            m_icon = Properties.Resources.ActivityType16;
        }

        public override string Text
        {
            get { return m_ActivityType.Name; }
        }

        public override void Invoke()
        {
            //make sure the activity type is still there   
            IJTXConfiguration tmp = m_db.Database.ConfigurationManager;
            // The type is looked up by name instead of reusing the held reference, so one removed
            // elsewhere is caught here. A null result shows an error naming the node and opens no
            // dialog.
            IJTXActivityType at = tmp.GetActivityType(m_ActivityType.Name);
            if (at == null)
            {
                MessageBox.Show(string.Format(Resources.ItemNotFound,Text), Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            frmActivityType activityTypeDisplay = new frmActivityType(m_db.Database);
            activityTypeDisplay.ActivityType = at;
            activityTypeDisplay.EditActivityType();
            if (activityTypeDisplay.DialogResult == DialogResult.OK)
            {
                m_ActivityType = at;
                m_copyObject = m_ActivityType;
                m_configApp.RefreshObject(this);
            }

           
        }


        public override void Delete()
        {
            IJTXConfigurationEdit newConfigEdit = (m_db.Database.ConfigurationManager as IJTXConfigurationEdit);
            // Deletes by ID rather than by name, through the editable view of the configuration
            // manager.
            newConfigEdit.DeleteActivityType(m_ActivityType.ID);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] {
                new JTXConfigAttribute(FIELD_NAMES[0], m_ActivityType.Name),
                new JTXConfigAttribute(FIELD_NAMES[1], m_ActivityType.Description),
            });
            }
        }

        protected override void Dispose(bool disposing)
        {
            //release our reference handlers
            if (m_ActivityType != null)
            {
                // Drops this wrapper's COM reference to the activity type. The field itself is not
                // set to null.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_ActivityType);
            }
        }

      

    }
}
