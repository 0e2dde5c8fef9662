/*
 * Toolbar button that adds a new database connection through the connection form and then has the
 * host reload its database list. It is always enabled and visible, and it never reads the
 * selection.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.esriSystem;
using Drawing = System.Drawing;

using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal class AddConnectionCommand : IJTXToolbarButton
    {

        /// <summary>
        /// Image prepared by the constructor; the Icon property returns a separate resource image.
        /// </summary>
        private Drawing.Image m_icon;
        private IJTXConfigManagerApplication m_configApp;

        /// <summary>
        /// Loads the connection image and, when it is a bitmap, makes every pixel with the top-left
        /// pixel's colour transparent.
        /// </summary>
        public AddConnectionCommand()
        {
            m_icon = Resources.add_connection;
            if (m_icon != null && m_icon is Drawing.Bitmap)
                ((Drawing.Bitmap)m_icon).MakeTransparent(((Drawing.Bitmap)m_icon).GetPixel(0, 0));
        }
        #region IJTXToolbarItem Implementation
        /// <summary>
        /// Must run before OnClick, which uses m_configApp to reload the database list.
        /// </summary>
        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "AddConnectionCommand"; }
        }
        public string Caption
        {
            get { return Resources.AddConnectionCaption; }
        }
        public string ToolTip
        {
            get { return Resources.AddConnectionTooltip; }
        }
        public bool Enabled
        {
            get { return true; }
        }
        public bool Visible
        {
            get { return true; }
        }

        public Drawing.Image Icon
        {
            get { return Resources.DatabaseServerAdd16; }
        }
        #endregion
        /// <summary>
        /// The form's AddDatabase returns true once a connection is added and passes out the tested
        /// connection and its property set. Only then does the host reload its database list. When
        /// AddDatabase returns false, nothing else happens.
        /// </summary>
        public void OnClick()
        {
            frmJTXConnection frm = new frmJTXConnection();
            IJTXDatabaseConnection testConn;
            IPropertySet cStringProps;
            if (frm.AddDatabase(out testConn, out cStringProps))
            {
                IJTXDatabaseConnectionManager cmgr = new JTXDatabaseConnectionManagerClass();
                string active = cmgr.ActiveDatabaseName;
                if (active != "")
                {
                    string[] names = cmgr.DatabaseNames;
                }

                m_configApp.RefreshDatabaseList();
            }
        }

    }
}
