/*
 * Builds the tree folder of activity types. The constructor sets the export type and columns of
 * the children, then loads one ActivityTypeObject for each activity type in the configuration of
 * the database. Refresh reloads the list.
 */
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// Folder listing every activity type in the configuration.
    /// </summary>
    internal class ActivityTypesFolder : BaseFolder
    {
        public ActivityTypesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = ActivityTypeObject.EXPORT_TYPE;
            m_childFieldNames = ActivityTypeObject.FIELD_NAMES;

            LoadActivityTypes();

            m_text = Properties.Resources.ActivityTypesFolder;
            m_icon = Properties.Resources.ActivityTypesFolder16;
        }

        private void LoadActivityTypes()
        {
            // Without this clear, each Refresh would append a second copy of every child.
            ClearChildren();

            IJTXActivityTypeSet activityTypes = ((IJTXConfigurationEdit)g.Database.ConfigurationManager).ActivityTypes;
            for (int i = 0; i < activityTypes.Count; i++)
            {
                m_children.Add(new ActivityTypeObject(g, activityTypes[i]));
            }
        }

        public override void Refresh()
        {
            LoadActivityTypes();
        }
    }
}
