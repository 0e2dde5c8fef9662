/*
 * Fixed Security node whose children are the users, groups, privileges and job filter folders,
 * created in that order.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using ESRI.ArcGIS.JTX;

    #endregion

    internal class SecurityFolder : BaseObject
    {
        #region Private members...
        private IJTXConfigManagerDatabase m_db = null;
        #endregion

        #region Constructors...

        /// <summary>
        /// The four children are built once here; this class defines no refresh of its own.
        /// </summary>
        public SecurityFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;
            m_text = Properties.Resources.SecurityFolder;

            //Load all of the child nodes
            m_children.Add(new UsersFolder(m_db));
            m_children.Add(new GroupsFolder(m_db));
            m_children.Add(new PrivilegesFolder(m_db));
            m_children.Add(new JobFiltersFolder(m_db));
            m_icon = Properties.Resources.SecurityFolder16;
            
        }
        #endregion
   }
}
