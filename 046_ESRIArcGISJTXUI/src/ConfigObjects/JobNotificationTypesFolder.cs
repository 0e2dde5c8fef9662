/*
 * Folder node that lists every notification type in the configuration as a
 * JobNotificationTypeObject child and declares the child export tag and columns. It reads the set
 * from the configuration manager, reached through g.Database, and rebuilds the whole list on each
 * Refresh.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class JobNotificationTypesFolder : BaseFolder
    {
        public JobNotificationTypesFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = JobNotificationTypeObject.EXPORT_TYPE;
            m_childFieldNames = JobNotificationTypeObject.FIELD_NAMES;

            LoadNotificationTypes();

            m_text = Properties.Resources.JobNotificationsFolder;
            m_icon = Properties.Resources.JobNotificationsFolder16;
        }

        private void LoadNotificationTypes()
        {
            // Clearing first makes each Refresh a full rebuild, so repeated calls do not append
            // duplicate nodes.
            ClearChildren();

            IJTXNotificationConfiguration notificationTypeConfiguration = g.Database.ConfigurationManager as IJTXNotificationConfiguration;

            IJTXNotificationTypeSet notificationTypeSet = notificationTypeConfiguration.NotificationTypes;

            // An index loop over the COM set; an empty set leaves the folder with no children.
            for (int i = 0; i < notificationTypeSet.Count; i++)
            {
                IJTXNotificationType notiType = notificationTypeSet[i];
                m_children.Add(new JobNotificationTypeObject(g, notiType));
            }
        }

        public override void Refresh()
        {
            LoadNotificationTypes();
        }
    }
}
