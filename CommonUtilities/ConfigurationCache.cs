using System;
using System.Collections.Generic;
using System.Linq;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Microsoft.Win32;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>Whether a job's area of interest may overlap another job's.</summary>
    public enum aoiOverlapType
    {
        aoiOverlapAllowed,
        aoiOverlapNotAllowed
    }

    /// <summary>
    /// What the program keeps of the current workflow database: the current user, their privileges and groups, the
    /// users, groups, activity types, statuses, priorities and notification types, and the database's settings.
    /// InitializeCache fills it; InvalidateCache empties it when the database changes.
    /// </summary>
    public static class ConfigurationCache
    {
        private static IJTXDatabase s_database;
        private static string s_systemUser;
        private static IJTXUser s_currentUser;
        private static List<string> s_privileges;
        private static List<IJTXUserGroup> s_groups;
        private static Dictionary<string, IJTXUser> s_users;
        private static Dictionary<string, IJTXActivityType> s_activityTypes;
        private static Dictionary<string, IJTXStatus> s_statuses;
        private static SortedList<int, IJTXPriority> s_priorities;
        private static Dictionary<string, IJTXNotificationType> s_notificationTypes;
        private static IJTXDatabaseSelector s_selector;

        /// <summary>The user signed in to the database's portal, when its users are portal users.</summary>
        internal static string PortalUser { get; set; }

        public static bool IsInitialized => s_database != null;

        /// <summary>Fills the cache from the database; nothing is read again while it holds that database.</summary>
        public static void InitializeCache(IJTXDatabase database)
        {
            if (ReferenceEquals(database, s_database))
                return;
            InvalidateCache();
            IJTXConfiguration config = database.ConfigurationManager;
            s_database = database;
            s_users = Enumerate(config.Users.Count, i => config.Users[i]).ToDictionary(u => u.UserName, StringComparer.OrdinalIgnoreCase);
            s_groups = Enumerate(config.UserGroups.Count, i => config.UserGroups[i]).ToList();
            IJTXActivityTypeSet activityTypes = (config as IJTXConfigurationEdit)?.ActivityTypes;
            s_activityTypes = Enumerate(activityTypes?.Count ?? 0, i => activityTypes[i]).ToDictionary(a => a.Name);
            s_statuses = Enumerate(config.Statuses.Count, i => config.Statuses[i]).ToDictionary(s => s.Name);
            s_priorities = new SortedList<int, IJTXPriority>(Enumerate(config.Priorities.Count, i => config.Priorities[i]).ToDictionary(p => p.Value));
            IJTXNotificationTypeSet notifications = (config as IJTXNotificationConfiguration)?.NotificationTypes;
            s_notificationTypes = Enumerate(notifications?.Count ?? 0, i => notifications[i]).ToDictionary(n => n.Type);
            LoadCurrentUser();
        }

        private static IEnumerable<T> Enumerate<T>(int count, Func<int, T> item)
        {
            return Enumerable.Range(0, count).Select(item);
        }

        /// <summary>The current user's record and the privileges of the groups they belong to.</summary>
        private static void LoadCurrentUser()
        {
            string user = GetCurrentSystemUser(true);
            s_currentUser = s_database.ConfigurationManager.GetUser(user);
            IJTXPrivilegeSet privileges = s_database.ConfigurationManager.Privileges;
            List<string> myGroups = GetMyGroups();
            s_privileges = Enumerate(privileges.Count, i => privileges[i] as IJTXPrivilege2)
                .Where(p => p != null && Enumerate(p.UserGroups.Count, i => p.UserGroups[i].Name).Any(myGroups.Contains))
                .Select(p => p.Name).ToList();
        }

        public static void InvalidateCache()
        {
            s_database = null;
            s_systemUser = null;
            s_currentUser = null;
            s_selector = null;
        }

        /// <summary>
        /// The name the current user has in the database: the portal user when signed in to the portal, else the
        /// system user, prefixed with the domain when the database's USE_USER_DOMAIN setting is TRUE. bRefresh reads
        /// it again.
        /// </summary>
        public static string GetCurrentSystemUser(bool bRefresh)
        {
            if (s_systemUser == null || bRefresh)
            {
                if (!string.IsNullOrEmpty(PortalUser))
                    s_systemUser = PortalUser;
                else if (GetBooleanProperty(Constants.JTX_PROPERTY_USE_USER_DOMAIN, false))
                    s_systemUser = Environment.UserDomainName + "\\" + Environment.UserName;
                else
                    s_systemUser = Environment.UserName;
            }
            return s_systemUser;
        }

        /// <summary>The current user's record; null when they are not a user of the database.</summary>
        public static IJTXUser GetCurrentJTXUser()
        {
            return s_currentUser;
        }

        public static bool CurrentUserIsAdministrator => (s_currentUser as IJTXUser3)?.IsAdministrator ?? false;

        public static List<string> GetPrivileges()
        {
            return s_privileges;
        }

        public static bool HasPrivilege(string strPrivilege)
        {
            return s_privileges.Contains(strPrivilege);
        }

        public static bool CurrentUserHasPrivilege(string strPrivilege)
        {
            return HasPrivilege(strPrivilege);
        }

        /// <summary>True when the job is assigned to the current user or to one of their groups.</summary>
        public static bool IsValidEditorOfJob(IJTXJob pJob)
        {
            switch (pJob.AssignedType)
            {
                case jtxAssignmentType.jtxAssignmentTypeUser:
                    return string.Equals(pJob.AssignedTo, GetCurrentSystemUser(false), StringComparison.OrdinalIgnoreCase);
                case jtxAssignmentType.jtxAssignmentTypeGroup:
                    return GetMyGroups().Contains(pJob.AssignedTo);
                default:
                    return false;
            }
        }

        public static Dictionary<string, IJTXUser> GetUsers()
        {
            return s_users;
        }

        /// <summary>User name to full name, for every user.</summary>
        public static Dictionary<string, string> GetUserList()
        {
            return s_users.Values.ToDictionary(u => u.UserName, u => u.FullName);
        }

        public static List<IJTXUserGroup> GetGroups()
        {
            return s_groups;
        }

        public static List<string> GetUserGroupList()
        {
            return s_groups.Select(g => g.Name).ToList();
        }

        private static IEnumerable<IJTXUserGroup> MyGroups()
        {
            string user = GetCurrentSystemUser(false);
            return s_groups.Where(g => Enumerate(g.Users.Count, i => g.Users[i].UserName).Contains(user, StringComparer.OrdinalIgnoreCase));
        }

        /// <summary>The names of the groups the current user belongs to.</summary>
        public static List<string> GetMyGroups()
        {
            return MyGroups().Select(g => g.Name).ToList();
        }

        /// <summary>The users who share a group with the current user.</summary>
        public static Dictionary<string, IJTXUser> GetUsersInUsersGroups()
        {
            Dictionary<string, IJTXUser> users = new Dictionary<string, IJTXUser>(StringComparer.OrdinalIgnoreCase);
            foreach (IJTXUserGroup group in MyGroups())
                for (int i = 0; i < group.Users.Count; i++)
                    users[group.Users[i].UserName] = group.Users[i];
            return users;
        }

        /// <summary>User name to full name, for the users who share a group with the current user.</summary>
        public static Dictionary<string, string> GetUsersInMyGroups()
        {
            return GetUsersInUsersGroups().Values.ToDictionary(u => u.UserName, u => u.FullName);
        }

        /// <summary>The user's full name; the user name itself when there is no such user.</summary>
        public static string GetFullnameFromUsername(string strUserName)
        {
            IJTXUser user;
            return strUserName != null && s_users.TryGetValue(strUserName, out user) ? user.FullName : strUserName;
        }

        /// <summary>The user name of the user with that full name; the text itself when there is none.</summary>
        public static string GetUsernameFromFullName(string strFullName)
        {
            IJTXUser user = s_users.Values.FirstOrDefault(u => u.FullName == strFullName);
            return user != null ? user.UserName : strFullName;
        }

        /// <summary>Activity types by name.</summary>
        public static Dictionary<string, IJTXActivityType> GetActivityTypeNames()
        {
            return s_activityTypes;
        }

        /// <summary>The activity type of that name; null when there is none.</summary>
        public static IJTXActivityType GetActivityType(string strName)
        {
            IJTXActivityType type;
            return s_activityTypes.TryGetValue(strName, out type) ? type : null;
        }

        /// <summary>Statuses by name.</summary>
        public static Dictionary<string, IJTXStatus> GetStatuses()
        {
            return s_statuses;
        }

        /// <summary>Statuses by ID.</summary>
        public static SortedList<int, IJTXStatus> GetDatabaseStatuses()
        {
            return new SortedList<int, IJTXStatus>(s_statuses.Values.ToDictionary(s => s.ID));
        }

        /// <summary>Priorities by value.</summary>
        public static SortedList<int, IJTXPriority> GetPrioritiesSortedByPriority()
        {
            return s_priorities;
        }

        /// <summary>Notification types by type name.</summary>
        public static Dictionary<string, IJTXNotificationType> GetNotificationTypes()
        {
            return s_notificationTypes;
        }

        /// <summary>
        /// The data workspace selector that the database's DATA_WORKSPACE_SELECTOR setting names (a ProgID or CLSID);
        /// null when none is set. bRefresh creates it again.
        /// </summary>
        public static IJTXDatabaseSelector GetDataWorkspaceSelector(bool bRefresh)
        {
            if (s_selector == null || bRefresh)
            {
                // The setting names a selector of the site's own; without one, the workflow core's selector is used.
                string strClass = GetProperty(Constants.JTX_PROPERTY_DATA_WORKSPACE_SELECTOR);
                Guid clsid;
                if (string.IsNullOrEmpty(strClass))
                    s_selector = new JTXDataWorkspaceSelectorClass();
                else
                {
                    Type type = Guid.TryParse(strClass, out clsid) ? Type.GetTypeFromCLSID(clsid) : Type.GetTypeFromProgID(strClass);
                    s_selector = Activator.CreateInstance(type) as IJTXDatabaseSelector;
                }
            }
            return s_selector;
        }

        private static string GetProperty(string strName)
        {
            IJTXConfigurationProperties props = s_database?.ConfigurationManager as IJTXConfigurationProperties;
            return props != null && props.PropertyExists(strName) ? props.GetProperty(strName) : null;
        }

        private static bool GetBooleanProperty(string strName, bool bDefault)
        {
            string value = GetProperty(strName);
            return value == null ? bDefault : value.Equals("TRUE", StringComparison.OrdinalIgnoreCase);
        }

        public static bool AutoStatusAssign => GetBooleanProperty(Constants.JTX_PROPERTY_AUTO_STATUS_ASSIGN, false);
        public static bool AutoCommitWorkflow => GetBooleanProperty(Constants.JTX_PROPERTY_AUTO_COMMIT_WORKFLOW, false);
        public static bool ZoomToAOI => GetBooleanProperty(Constants.JTX_PROPERTY_ZOOM_TO_AOI, false);
        public static bool ShowStepPercent => GetBooleanProperty(Constants.JTX_PROPERTY_SHOW_STEP_PERCENT, false);

        /// <summary>The fill colour (IColor.RGB) of a selected area of interest.</summary>
        public static int AOISelectedFillColor
        {
            get
            {
                int color;
                return int.TryParse(GetProperty(Constants.JTX_PROPERTY_AOI_SELECTION_COLOR), out color) ? color : Constants.AOI_DefaultSelectionFillColor;
            }
        }

        /// <summary>The AOI_OVERLAP setting (an aoiOverlapType name); overlaps are allowed when it is not set.</summary>
        public static aoiOverlapType AOIOverlapType
        {
            get
            {
                aoiOverlapType type;
                return Enum.TryParse(GetProperty(Constants.JTX_PROPERTY_AOI_OVERLAP), true, out type) ? type : aoiOverlapType.aoiOverlapAllowed;
            }
        }

        // Shown state of the area-of-interest buttons, set by the AOI panel.
        public static bool ShowSelectedAOIButton { get; set; }
        public static bool ShowCurrentAOIButton { get; set; }

        // The user's own workflow-view choices, kept in HKCU\CURRENT_USER_JTX_KEY.
        public static bool AutoFitWorkflow
        {
            get { return GetUserSetting(Constants.USER_PROPERTY_AUTO_FIT_WORKFLOW); }
            set { SetUserSetting(Constants.USER_PROPERTY_AUTO_FIT_WORKFLOW, value); }
        }

        public static bool AutoSelectCurrentStep
        {
            get { return GetUserSetting(Constants.USER_PROPERTY_AUTO_SELECT_STEP); }
            set { SetUserSetting(Constants.USER_PROPERTY_AUTO_SELECT_STEP, value); }
        }

        private static bool GetUserSetting(string strName)
        {
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY))
                return Convert.ToInt32(key?.GetValue(strName) ?? 0) == 1;
        }

        private static void SetUserSetting(string strName, bool bValue)
        {
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(Constants.CURRENT_USER_JTX_KEY))
                key.SetValue(strName, bValue ? 1 : 0);
        }
    }
}
