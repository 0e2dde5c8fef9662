using ESRI.ArcGIS.JTX;
using System;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Object that represents the configuration folder in JTX enabled geodatabase
    /// </summary>
    internal class TAMsFolder : BaseFolder
    {
        #region constructor
        /// <summary>
        /// Child type and columns come from TAMObject so the folder and its items agree on export
        /// type and column layout.
        /// </summary>
        public TAMsFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = TAMObject.EXPORT_TYPE;
            m_childFieldNames = TAMObject.FIELD_NAMES;
            LoadTAMs();
            m_text = Properties.Resources.TaskAssistantWorkflowFolder;
            m_icon = Properties.Resources.TaskAssistantWorkflowFolder16;
        }

        /// <summary>
        /// Load and add TAMs from the database
        /// </summary>
        private void LoadTAMs()
        {
            // empty any existing children
            ClearChildren();

            // obtain a reference to the configuration component
            IJTXConfiguration2 config = g.Database.ConfigurationManager as IJTXConfiguration2;

            // Records are read as a cursor: Next returns null after the last one, and each record
            // becomes one child in the order returned.
            IJTXTaskAssistantWorkflowRecordSet pTAMSet = config.TaskAssistantWorkflowRecords;
            IJTXTaskAssistantWorkflowRecord pTAM;
            while ((pTAM = pTAMSet.Next()) != null)
            {
                m_children.Add(new TAMObject(g, pTAM));
            }
        }
        #endregion

        #region IJTXConfigObject Members

        /// <summary>
        /// Refresh clears the children and reads every record again from the configuration.
        /// </summary>
        public override void Refresh()
        {
            LoadTAMs();
        }
        #endregion
    }
}
