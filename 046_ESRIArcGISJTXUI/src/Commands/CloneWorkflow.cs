/*
 * Adds a toolbar button that copies the one selected workflow through the configuration manager of
 * the current database. Attach stores the host application, and both Enabled and OnClick read the
 * selection from it. OnClick repeats the Enabled test, so a click with no selection, two
 * selections or a non-workflow selection does nothing. After a copy, the selected workflow's
 * parent is refreshed.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Copies the one selected workflow in its database, as CloneStepType copies a step type.
    /// </summary>
    class CloneWorkflow : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return Resources.CloneWorkflowName; }
        }

        public string Caption
        {
            get { return Resources.CloneWorkflowCaption; }
        }

        public string ToolTip
        {
            get { return Resources.CloneWorkflowTooltip; }
        }

        public bool Enabled
        {
            get
            {
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                return selItems.Count == 1 && selItems[0] is IWorkflowObject;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        public void OnClick()
        {
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count != 1 || !(selItems[0] is IWorkflowObject))
                return;

            IJTXDatabase database = m_configApp.GetCurrentDatabase();
            IJTXWorkflow copy = ((IJTXConfiguration3)database.ConfigurationManager).CopyWorkflow(((IWorkflowObject)selItems[0]).Workflow);
            // A null copy skips the refresh and leaves the tree as it was.
            if (copy != null)
            {
                m_configApp.RefreshObject(m_configApp.GetParent(selItems[0]));
            }
        }
    }
}
