/*
 * Lists every status type as a StatusTypeObject child of a BaseFolder. The child type and column
 * headings are set before the first load, and Refresh clears and rebuilds the list.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using ESRI.ArcGIS.JTXUI.ConfigObjects;
    using ESRI.ArcGIS.JTX;
    using System.Windows.Forms;

    #endregion

    internal class StatusTypesFolder : BaseFolder
    {
        #region Constructors...

        public StatusTypesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = StatusTypeObject.EXPORT_TYPE;
            m_childFieldNames = StatusTypeObject.FIELD_NAMES;
            LoadStatusTypes();
            m_text = Properties.Resources.StatusTypesFolder;
            m_icon = ESRI.ArcGIS.JTXUI.Properties.Resources.StatusTypesFolder16;               
        }
       
        #endregion

        #region Private methods...

        private void LoadStatusTypes()
        {
            // Clear any existing child items
            ClearChildren();

            // Get all the defined StatusTypes
            IJTXConfiguration config = g.Database.ConfigurationManager;
            // Statuses are read from the configuration reached through g, and g is also passed to
            // each child as its configuration database argument.
            IJTXStatusSet jobs = config.Statuses;
            // Adds one child per status, in the order of the status set.
            for (int i = 0; i < jobs.Count; i++)
            {
                IJTXStatus StatusType = jobs[i];
                m_children.Add(new StatusTypeObject(g, StatusType));
            }
        }
       
        #endregion
        public override void Refresh()
        {
            LoadStatusTypes();
        }
   }
}
