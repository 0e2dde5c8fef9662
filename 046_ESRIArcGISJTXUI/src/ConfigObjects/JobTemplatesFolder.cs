/*
 * Fixed parent node that holds, in this order, the job type, step type and TAM folders, all built
 * once in the constructor from the same database.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class JobTemplatesFolder : BaseObject
    {
        private IJTXConfigManagerDatabase m_db;

        public JobTemplatesFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;

            m_children.Add(new JobTypesFolder(m_db));
            m_children.Add(new StepTypesFolder(m_db));
            m_children.Add(new TAMsFolder(m_db));
            m_text = Properties.Resources.JobTemplatesFolder;
            m_icon = Properties.Resources.Folder16;
        }
    }
}
