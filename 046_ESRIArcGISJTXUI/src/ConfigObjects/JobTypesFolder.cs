/*
 * Folder node that loads every job type from the configuration manager into JobTypeObject
 * children, declares their export tag and columns, and reloads all of them on Refresh.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class JobTypesFolder : BaseFolder
    {
        public JobTypesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType =JobTypeObject.EXPORT_TYPE;
            m_childFieldNames = JobTypeObject.FIELD_NAMES;

            LoadJobTypes();

            m_text = Properties.Resources.JobTypesFolder;
            m_icon = Properties.Resources.JobTypesFolder16;
        }

        private void LoadJobTypes()
        {
            // Clearing first makes Refresh a full rebuild instead of appending duplicate nodes.
            ClearChildren();

            IJTXConfiguration configurationQuery = g.Database.ConfigurationManager;

            IJTXJobTypeSet jobTypeSet = configurationQuery.JobTypes;

            for (int i = 0; i < jobTypeSet.Count; i++)
            {
                // Each set entry is cast to IJTXJobType2 before wrapping; an entry without that
                // interface throws InvalidCastException here.
                IJTXJobType2 jobType = (IJTXJobType2)jobTypeSet[i];
                m_children.Add(new JobTypeObject(g, jobType));
            }
        }

        public override void Refresh()
        {
            LoadJobTypes();
        }
    }
}
