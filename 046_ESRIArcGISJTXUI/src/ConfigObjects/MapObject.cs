/*
 * Wraps one map stored in the JTX configuration as a tree node that can be edited, copied and
 * deleted. Lookup and deletion go through IJTXConfiguration3, reached by casting the configuration
 * manager. Editing reads the map again by name and opens frmJTXMap on that fresh object. Only on
 * OK does it swap that object into the cache and copy payload and refresh this node. Attributes
 * shows name, category, description, and a Yes or No text for whether the map is in use.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

using ESRI.ArcGIS.JTXUI.Commands;
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class MapObject : BaseObject
    {
        /// <summary>
        /// Column order matches the list built in Attributes.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] {
            Properties.Resources.NameColumn,
            Properties.Resources.CategoryColumn,
            Properties.Resources.DescriptionColumn,
            Properties.Resources.InUseColumn
            };
        internal static string EXPORT_TYPE = "JTXMap";

        private IJTXMap m_ipMap;
        private IJTXConfigManagerDatabase m_db;

        private string m_lastCategory = "";

        public MapObject(IJTXConfigManagerDatabase configManDB, IJTXMap ipMap)
        {
            m_ipMap = ipMap;
            m_db = configManDB;
            m_copyObject = m_ipMap;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_icon = Properties.Resources.Map16;
        }

        #region IJTXConfigObject Members

        public override string Text
        {
            get { return m_ipMap.Name; }
        }

        public override void Invoke()
        {
            IJTXConfiguration config = m_db.Database.ConfigurationManager;
            // A direct cast rather than as, so a manager without IJTXConfiguration3 throws
            // InvalidCastException here instead of giving null.
            IJTXConfiguration3 configurationEdit = (IJTXConfiguration3)config;
            IJTXMap jtxMap = configurationEdit.GetJTXMap(m_ipMap.Name);
            // Null means no map with the cached name exists now; the user sees an error box and
            // the form is never created.
            if (jtxMap == null)
            {
                MessageBox.Show(String.Format(Properties.Resources.ItemNotFound, this.Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            frmJTXMap childForm = new frmJTXMap(m_db.Database);

            childForm.EditJTXMap(jtxMap);

            // A cancelled edit leaves the old cached map and copy payload in place.
            if (childForm.DialogResult == DialogResult.OK)
            {
                m_ipMap = jtxMap;
                m_copyObject = m_ipMap;
                m_configApp.RefreshObject(this);
            }
        }

        public override void Delete()
        {
            IJTXConfiguration3 configurationEdit = (IJTXConfiguration3)m_db.Database.ConfigurationManager;
            // Deletes by map ID, while Invoke looks the map up by name.
            configurationEdit.DeleteJTXMap(m_ipMap.ID);
        }

        public override System.Collections.Generic.List<IJTXConfigAttribute> Attributes
        {
            get
            {
                List<IJTXConfigAttribute> atts = new List<IJTXConfigAttribute>(new IJTXConfigAttribute[]{
                    new JTXConfigAttribute(FIELD_NAMES[0], m_ipMap.Name),
                    new JTXConfigAttribute(FIELD_NAMES[1], m_ipMap.Category),
                    new JTXConfigAttribute(FIELD_NAMES[2], m_ipMap.Description),
                    new JTXConfigAttribute(FIELD_NAMES[3], m_ipMap.InUse?Properties.Resources.Yes:Properties.Resources.No)
                });
                return atts;
            }
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            // Releases this node's reference to the COM map, which is the same object held in
            // m_copyObject.
            if (m_ipMap != null)
                Marshal.ReleaseComObject(m_ipMap);
        }
    }
}
