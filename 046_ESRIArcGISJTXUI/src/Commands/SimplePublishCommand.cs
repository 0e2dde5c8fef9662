/*
 * Adds a toolbar button that opens the shared publish-as-service dialog for the database of the
 * selected tree node. The button is enabled only when exactly one node is selected, that node is a
 * database object and its database is connected. OnClick does not repeat the test and treats the
 * first selected object as a database object, so it relies on being called only while Enabled
 * holds.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Publishes the selected connected database as a service, through the publish dialog of the shared UI.
    /// </summary>
    class SimplePublishCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "SimplePublishCommand"; }
        }

        public string Caption
        {
            get { return Resources.SimplePublishCaption; }
        }

        public string ToolTip
        {
            get { return Resources.SimplePublishTooltip; }
        }

        public bool Enabled
        {
            get
            {
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                return selItems.Count == 1 && selItems[0] is IDatabaseObject && ((IDatabaseObject)selItems[0]).IsConnected;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return Resources.ServerArcGISLocalPublishTo16; }
        }

        public void OnClick()
        {
            // The host window owns the dialog when it is a Win32 window; otherwise parent is null.
            IWin32Window parent = m_configApp.ParentWindow as IWin32Window;
            PublishAsService form = new PublishAsService(((IDatabaseObject)m_configApp.SelectedObjects[0]).Database.Database, parent);
            form.ShowDialog(parent);
        }
    }
}
