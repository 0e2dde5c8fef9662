/*
 * Fixed parent node whose only child is a QueriesFolder, built in the constructor from the same
 * database; it overrides nothing itself.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class MainQueriesFolder : BaseObject
    {
        private IJTXConfigManagerDatabase m_db;

        public MainQueriesFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;
            m_text = Properties.Resources.MainQueriesFolder;

            m_children.Add(new QueriesFolder(m_db));

            m_icon = Properties.Resources.QueriesFolder16;
        }
    }
}
