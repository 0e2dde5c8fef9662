/*
 * Toolbar button that creates a query container under a selected Queries folder. It is enabled
 * only while exactly one object is selected, and a click on any other kind of single object does
 * nothing. The prompt form is initialised with the folder's existing container and shown modally.
 * The folder refreshes only if the form ends with a non-null QueryContainer.
 */
using System.Collections.Generic;

using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using Drawing = System.Drawing;

using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Properties;


namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal class AddQueryContainerCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "AddQueryContainerCommand"; }
        }
        public string Caption
        {
            get { return Resources.AddQueryContainerCaption; }
        }
        public string ToolTip
        {
            get { return Resources.AddQueryContainerTooltip; }
        }
        /// <summary>
        /// Reads the host selection on every query, so Attach must have run first.
        /// </summary>
        public bool Enabled
        {
            get { return (m_configApp.SelectedObjects.Count == 1); }
        }
        public bool Visible
        {
            get { return true; }
        }
        /// <summary>
        /// No icon image is supplied for this button.
        /// </summary>
        public Drawing.Image Icon
        {
            get { return null; }
        }

        public void OnClick()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;
            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            if (selectedObjects[0] is ESRI.ArcGIS.JTXUI.ConfigObjects.QueriesFolder)
            {
                ESRI.ArcGIS.JTX.IJTXJobQueryContainer container =
                    ((ESRI.ArcGIS.JTXUI.ConfigObjects.QueriesFolder)selectedObjects[0]).Container;
                // The folder's container is given to the prompt before it is shown. The ShowDialog
                // result is not checked; only a non-null QueryContainer afterwards triggers the
                // refresh.
                promptQueryContainer frm = new promptQueryContainer();
                frm.InitializeQueryContainer(container);
                frm.ShowDialog();
                if (frm.QueryContainer != null)
                {
                    m_configApp.RefreshObject(selectedObjects[0]);
                }
            }
        }
    }
}
