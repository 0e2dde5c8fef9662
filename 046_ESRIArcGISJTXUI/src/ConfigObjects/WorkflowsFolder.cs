using ESRI.ArcGIS.JTX;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Object that represents the configuration folder in JTX enabled geodatabase
    /// </summary>
    internal class WorkflowsFolder : BaseFolder
    {
        #region constructor
        /// <summary>
        /// Text is set before loading here, unlike the other folders; loading does not read it.
        /// </summary>
        public WorkflowsFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = WorkflowObject.EXPORT_TYPE;
            m_childFieldNames = WorkflowObject.FIELD_NAMES;
            m_text = Properties.Resources.WorkflowFolder;
            LoadWorkflows();
            m_icon = Properties.Resources.WorkflowFolder16;
        }

        #region Methods
        /// <summary>
        /// Load and add Workflows from the database
        /// </summary>
        private void LoadWorkflows()
        {
            // empty any existing children
            ClearChildren();

            // obtain a reference to the configuration component
            IJTXConfiguration3 config = g.Database.ConfigurationManager as IJTXConfiguration3;

            // get workflows
            IJTXWorkflowSet pWorkflowSet = config.Workflows;
            // Each entry is cast with "as", so an entry that is not an IJTXWorkflow reaches
            // WorkflowObject as null.
            for (int i = 0; i < pWorkflowSet.Count; i++)
            {
                IJTXWorkflow pWorkflow = pWorkflowSet[i] as IJTXWorkflow;
                m_children.Add(new WorkflowObject(g, pWorkflow));
            }
        }

        #endregion

        #endregion

        #region IJTXConfigObject Members

        /// <summary>
        /// Refresh clears and reloads every workflow from the configuration.
        /// </summary>
        public override void Refresh()
        {
            LoadWorkflows();
        }
        #endregion
    }
}
