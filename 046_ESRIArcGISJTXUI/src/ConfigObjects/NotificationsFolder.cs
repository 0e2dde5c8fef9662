/*
 * Fixed parent node that holds, in this order, the spatial notifications, job notification types
 * and activity types folders, each built in the constructor from the same database.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class NotificationsFolder : BaseObject
    {
        private IJTXConfigManagerDatabase m_db;

        public NotificationsFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;
            m_text = Properties.Resources.NotificationsFolder;
            m_children.Add(new SpatialNotificationsFolder(m_db));
            m_children.Add(new JobNotificationTypesFolder(m_db));
            m_children.Add(new ActivityTypesFolder(m_db));

            m_icon = Properties.Resources.NotificationFolder16;
        }
    }
}
