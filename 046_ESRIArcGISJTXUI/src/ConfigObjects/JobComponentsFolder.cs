/*
 * A fixed tree node that groups seven component folders (status types, hold types, priorities, job
 * types, step types, TAMs and workflows), built in that order from the same database in the
 * constructor.
 */
using ESRI.ArcGIS.JTX;
using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// A container class to hold WMX Component Folder objects.
    /// </summary>
    class JobComponentsFolder : BaseObject
    {
        private IJTXConfigManagerDatabase m_db;

        /// <summary>
        /// Creates an instance of the JobComponentsFolder.class
        /// </summary>
        public JobComponentsFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;

            m_children.Add(new StatusTypesFolder(m_db));
            m_children.Add(new HoldTypesFolder(m_db));
            m_children.Add(new PriorityFolder(m_db));
            m_children.Add(new JobTypesFolder(m_db));
            m_children.Add(new StepTypesFolder(m_db));
            m_children.Add(new TAMsFolder(m_db));
            m_children.Add(new WorkflowsFolder(m_db));

            m_text = JTXResource.JobComponentsFolder;
            m_icon = JTXResource.RepresentationGlobalEffectsFolder16;
        }
    }
}
