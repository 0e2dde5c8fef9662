/*
 * Re-publishes the shared values of CommonUtilities.Constants under the ESRI.ArcGIS.JTX.Utilities
 * namespace, so code there can reach them as Constants.Name. Two string literals declared const
 * come first. Every other member is a public static field whose initializer reads the member of
 * the same name from CommonUtilities.Constants, once, when this type is initialized. There are no
 * methods, constructors or shared logic. Reading any field here first runs this class's
 * initializers, which read CommonUtilities.Constants and so make that type initialize as well.
 */
using System;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Carto;

using ESRI.ArcGIS.Framework;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Being static, the class can't be instantiated or inherited. It has no static constructor, so
    /// the runtime may run all the field initializers below at any point before the first field is
    /// read, and runs them in textual order. If reading any CommonUtilities.Constants member throws
    /// during that pass, this type fails to initialize, and every later access to it throws
    /// TypeInitializationException.
    /// </summary>
    public static class Constants
    {
        // Registry key where license is stored
        public const string JTXRegLicense = @"SOFTWARE\ESRI\License10.8";
        /// <summary>
        /// This field and the one above are true const members. The compiler copies their text into
        /// every assembly that uses them, so an edit reaches callers only after those callers are
        /// rebuilt. The @ prefix keeps each backslash literal. This path begins with a backslash,
        /// so a base folder joined to it by plain concatenation must lack a trailing separator, or
        /// the result holds a doubled backslash. Each literal carries its own version segment, and
        /// changing one leaves the other as it is.
        /// </summary>
        public const string ARCCATALOG_TEMP_PATH = @"\ESRI\Desktop10.8\ArcCatalog";

        // Table name constants
        public static string JTX_TABLE_JTX_USERS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_USERS_TABLE;
        /// <summary>
        /// The CommonUtilities qualifier on each right-hand side is required. Inside this class the
        /// bare name Constants binds to this class itself. An initializer written as
        /// Constants.JTX_TABLE_JTX_USER_GROUPS_TABLE would therefore read its own field before it
        /// is set, and the field would silently stay null.
        /// </summary>
        public static string JTX_TABLE_JTX_USER_GROUPS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_USER_GROUPS_TABLE;
        public static string JTX_TABLE_JTX_USER_GROUP_XREF_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_USER_GROUP_XREF_TABLE;
        public static string JTX_TABLE_JTX_PRIVILEGES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_PRIVILEGES_TABLE;
        public static string JTX_TABLE_JTX_PRIV_XREF_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_PRIV_XREF_TABLE;
        public static string JTX_TABLE_JTX_ACTIVITY_TYPES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_ACTIVITY_TYPES_TABLE;
        public static string JTX_TABLE_JTX_JOB_ATTACHMENTS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_ATTACHMENTS_TABLE;
        public static string JTX_TABLE_JTX_HOLD_TYPES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_HOLD_TYPES_TABLE;
        public static string JTX_TABLE_JTX_STATUSES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_STATUSES_TABLE;
        public static string JTX_TABLE_JTX_JOB_TYPES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_TYPES_TABLE;
        /// <summary>
        /// These fields are static but not readonly, so any code can reassign one at run time. The
        /// new value is seen by every later reader of this class. It never flows back to
        /// CommonUtilities.Constants, and code that reads the source member directly keeps the old
        /// text.
        /// </summary>
        public static string JTX_TABLE_JTX_JOBS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOBS_TABLE;
        public static string JTX_TABLE_JTX_JOBS_AOI_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOBS_AOI_TABLE;
        public static string JTX_TABLE_JTX_PRIORITIES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_PRIORITIES_TABLE;
        public static string JTX_TABLE_JTX_JOB_DATA_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_DATA_TABLE;
        public static string JTX_TABLE_JTX_JOB_HOLDS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_HOLDS_TABLE;
        public static string JTX_TABLE_JTX_HISTORY_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_HISTORY_TABLE;
        public static string JTX_TABLE_JTX_STEP_TYPES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_STEP_TYPES_TABLE;
        public static string JTX_TABLE_JTX_JOB_STEP_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_STEP_TABLE;
        public static string JTX_TABLE_JTX_JOB_TYPE_STEP_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_TYPE_STEP_TABLE;
        public static string JTX_TABLE_JTX_STEP_STATUS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_STEP_STATUS_TABLE;
        /// <summary>
        /// Because these are fields rather than const, none of them can serve as a switch case
        /// label, an attribute argument or an optional-parameter default. Code that branches on one
        /// of these names has to compare with == or string.Equals inside if/else instead.
        /// </summary>
        public static string JTX_TABLE_JTX_JOB_STEP_XREF_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_STEP_XREF_TABLE;
        public static string JTX_TABLE_JTX_JOB_TYPE_STEP_XREF_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_TYPE_STEP_XREF_TABLE;
        public static string JTX_TABLE_JTX_JOB_QUERIES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_QUERIES_TABLE;
        public static string JTX_TABLE_JTX_QUERY_OWNERS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_QUERY_OWNERS_TABLE;
        public static string JTX_TABLE_JTX_QUERY_CONTAINERS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_QUERY_CONTAINERS_TABLE;
        public static string JTX_TABLE_JTX_AUX_PROPS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_AUX_PROPS_TABLE;
        public static string JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE;
        /// <summary>
        /// Each initializer runs once per application domain. If any code later assigns a new value
        /// to a source member in CommonUtilities.Constants, this class does not see it, because the
        /// value was read only during initialization.
        /// </summary>
        public static string JTX_TABLE_JTX_STATUS_HIST = CommonUtilities.Constants.JTX_TABLE_JTX_STATUS_HIST;
        public static string JTX_TABLE_JTX_PROPERTIES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_PROPERTIES_TABLE;
        public static string JTX_TABLE_JTX_NOTIFICATIONS = CommonUtilities.Constants.JTX_TABLE_JTX_NOTIFICATIONS;
        public static string JTX_TABLE_JTX_NOTIFICATION_SUBSCRIBERS = CommonUtilities.Constants.JTX_TABLE_JTX_NOTIFICATION_SUBSCRIBERS;
        public static string JTX_TABLE_JTX_TOKEN_PARSERS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_TOKEN_PARSERS_TABLE;
        public static string JTX_TABLE_JTX_JOB_TYPE_REL_CLASSES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_TYPE_REL_CLASSES_TABLE;
        public static string JTX_TABLE_JTX_PROP_RELATIONSHIPS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_PROP_RELATIONSHIPS_TABLE;
        public static string JTX_TABLE_JTX_JOB_TYPE_BLOB_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_TYPE_BLOB_TABLE;
        public static string JTX_TABLE_JTX_JOB_BLOB_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_BLOB_TABLE;
        public static string JTX_TABLE_JTX_JOBS_DB_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOBS_DB_TABLE;
        public static string JTX_TABLE_JTX_REPORTS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_REPORTS_TABLE;
        public static string JTX_TABLE_JTX_REPORT_QUERIES_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_REPORT_QUERIES_TABLE;
        public static string JTX_TABLE_JTX_JOB_FILTERS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_FILTERS_TABLE;
        public static string JTX_TABLE_JTX_JOB_FILTER_XREF_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_FILTER_XREF_TABLE;
        public static string JTX_TABLE_JTX_USER_GROUP_JOB_FILTERS_TABLE = CommonUtilities.Constants.JTX_TABLE_JTX_USER_GROUP_JOB_FILTERS_TABLE;
        /// <summary>
        /// Strings are immutable. Holding the same string reference as the source member therefore
        /// lets no caller change the text through this field; only reassigning the field changes
        /// what this class yields.
        /// </summary>
        public static string JTX_TABLE_JTX_DATABASE_SCHEMA = CommonUtilities.Constants.JTX_TABLE_JTX_DATABASE_SCHEMA;
        public static string JTX_TABLE_JTX_TABLE_TASK_ASSISTANT_WORKFLOWS = CommonUtilities.Constants.JTX_TABLE_JTX_TABLE_TASK_ASSISTANT_WORKFLOWS;
        public static string JTX_TABLE_JTX_JOB_TYPE_PROPERTIES = CommonUtilities.Constants.JTX_TABLE_JTX_JOB_TYPE_PROPERTIES;
        public static string JTX_TABLE_JTX_DATABASES = CommonUtilities.Constants.JTX_TABLE_JTX_DATABASES;

        /// <summary>
        /// Each right-hand side must name a member of CommonUtilities.Constants whose type is
        /// assignable to the declared type here. Renaming or removing a member there stops this
        /// file from compiling, so the break shows up at build time rather than at run time.
        /// </summary>
        public static string JTX_TABLE_JTX_LOGIN_INFO = CommonUtilities.Constants.JTX_TABLE_JTX_LOGIN_INFO;
        public static string JTX_SPAT_NOTIF_RULES = CommonUtilities.Constants.JTX_SPAT_NOTIF_RULES;
        public static string JTX_SPAT_NOTIF_RULE_CONDITION = CommonUtilities.Constants.JTX_SPAT_NOTIF_RULE_CONDITION;
        public static string JTX_SPAT_NOTIF_LAYERS = CommonUtilities.Constants.JTX_SPAT_NOTIF_LAYERS;
        public static string JTX_SPAT_NOTIF_MATCHES = CommonUtilities.Constants.JTX_SPAT_NOTIF_MATCHES;
        public static string JTX_HISTORY_SESSIONS = CommonUtilities.Constants.JTX_HISTORY_SESSIONS;
        public static string JTX_HISTORY_DATASETS = CommonUtilities.Constants.JTX_HISTORY_DATASETS;
        public static string JTX_DELETED_OBJECTS_TABLE = CommonUtilities.Constants.JTX_DELETED_OBJECTS_TABLE;
        public static string JTX_REPLICATION_INFO_TABLE = CommonUtilities.Constants.JTX_REPLICATION_INFO_TABLE;
        /// <summary>
        /// Nothing enumerates the source class. A member added only to CommonUtilities.Constants
        /// can't be reached through this class until a matching field is declared here.
        /// </summary>
        public static string JTX_MAP_STORE_TABLE = CommonUtilities.Constants.JTX_MAP_STORE_TABLE;
        public static string JTX_WORKFLOW_STORE_TABLE = CommonUtilities.Constants.JTX_WORKFLOW_STORE_TABLE;
        public static string JTX_OBJECT_PERMISSIONS_TABLE = CommonUtilities.Constants.JTX_OBJECT_PERMISSIONS_TABLE;
        public static string JTX_REV_SESSION_XREF = CommonUtilities.Constants.JTX_REV_SESSION_XREF;

        /// <summary>
        /// Unlike the string fields, this one holds an array object, and this class makes no copy.
        /// It refers to the array the source member returned at initialization. Writing an element
        /// through either name changes what every holder of that object sees, while reassigning
        /// this field changes only this class.
        /// </summary>
        public static string[] JTX_SYSTEM_TABLES = CommonUtilities.Constants.JTX_SYSTEM_TABLES;

        /// <summary>
        /// These entries read separate source members from the similarly named JTX_TABLE_JTX_
        /// fields above. This class does not relate them, so whether any pair holds equal text is
        /// settled only in CommonUtilities.Constants.
        /// </summary>
        public static string FEATCLASS_AOI = CommonUtilities.Constants.FEATCLASS_AOI;
        public static string JTX_JOBS_TABLE = CommonUtilities.Constants.JTX_JOBS_TABLE;
        public static string JTX_TABLE_JOB_BLOB = CommonUtilities.Constants.JTX_TABLE_JOB_BLOB;
        public static string JTX_TABLE_JOB_TYPE_BLOB = CommonUtilities.Constants.JTX_TABLE_JOB_TYPE_BLOB;
        public static string JTX_TABLE_TRANSACTIONS = CommonUtilities.Constants.JTX_TABLE_TRANSACTIONS;
        public static string JTX_TABLE_PROP_RELATIONSHIPS = CommonUtilities.Constants.JTX_TABLE_PROP_RELATIONSHIPS;
        public static string JTX_TABLE_JOB_TYPES = CommonUtilities.Constants.JTX_TABLE_JOB_TYPES;

        // General constants
        public static string FIELD_JOBID = CommonUtilities.Constants.FIELD_JOBID;
        /// <summary>
        /// The field-name entries follow the same one-time copy. Any text a caller builds from them
        /// uses whatever the source held when this type initialized, or a later reassignment made
        /// through this class.
        /// </summary>
        public static string FIELD_JOBNAME = CommonUtilities.Constants.FIELD_JOBNAME;
        public static string FIELD_JOBDESC = CommonUtilities.Constants.FIELD_JOBDESC;
        public static string FIELD_STAGE = CommonUtilities.Constants.FIELD_STAGE;
        public static string FIELD_JOBTYPEID = CommonUtilities.Constants.FIELD_JOBTYPEID;
        public static string FIELD_CATEGORY = CommonUtilities.Constants.FIELD_CATEGORY;
        public static string FIELD_GENERAL_GUID = CommonUtilities.Constants.FIELD_GENERAL_GUID;
        public static string FIELD_GENERAL_MODIFIED = CommonUtilities.Constants.FIELD_GENERAL_MODIFIED;

        /// <summary>
        /// Nothing here checks the copied text. A null or empty source member passes through
        /// unchanged, so a caller that needs a non-empty value gets only whatever guarantee the
        /// source gives.
        /// </summary>
        public static string FIELD_JTX_STATUS_NAME = CommonUtilities.Constants.FIELD_JTX_STATUS_NAME;
        public static string FIELD_JTX_STATUS_CAPTION = CommonUtilities.Constants.FIELD_JTX_STATUS_CAPTION;
        public static string FIELD_JTX_PROP_RELATIONSHIPS_NAME = CommonUtilities.Constants.FIELD_JTX_PROP_RELATIONSHIPS_NAME;
        public static string FIELD_JTX_PROP_RELATIONSHIPS_TABLE_NAME = CommonUtilities.Constants.FIELD_JTX_PROP_RELATIONSHIPS_TABLE_NAME;
        public static string FIELD_JTX_ACTIVITY_TYPES_ID = CommonUtilities.Constants.FIELD_JTX_ACTIVITY_TYPES_ID;
        public static string FIELD_JTX_ACTIVITY_TYPES_NAME = CommonUtilities.Constants.FIELD_JTX_ACTIVITY_TYPES_NAME;
        public static string FIELD_JTX_ACTIVITY_TYPES_DESCRIPTION = CommonUtilities.Constants.FIELD_JTX_ACTIVITY_TYPES_DESCRIPTION;
        public static string FIELD_JTX_ACTIVITY_TYPES_MESSAGE = CommonUtilities.Constants.FIELD_JTX_ACTIVITY_TYPES_MESSAGE;
        public static string FIELD_JTX_PRIVILEGES_PRIV_ID = CommonUtilities.Constants.FIELD_JTX_PRIVILEGES_PRIV_ID;

        public static string FIELD_JTX_PRIVILEGES_PRIV_NAME = CommonUtilities.Constants.FIELD_JTX_PRIVILEGES_PRIV_NAME;
        public static string FIELD_JTX_PRIVILEGES_PRIV_DESC = CommonUtilities.Constants.FIELD_JTX_PRIVILEGES_PRIV_DESC;
        public static string FIELD_JTX_PRIV_XREF_PRIV_ID = CommonUtilities.Constants.FIELD_JTX_PRIV_XREF_PRIV_ID;
        public static string FIELD_JTX_PRIV_XREF_GROUP_ID = CommonUtilities.Constants.FIELD_JTX_PRIV_XREF_GROUP_ID;
        public static string FIELD_JTX_PRIV_XREF_PRIV_UID = CommonUtilities.Constants.FIELD_JTX_PRIV_XREF_PRIV_UID;
        public static string FIELD_JTX_PRIV_XREF_GROUP_UID = CommonUtilities.Constants.FIELD_JTX_PRIV_XREF_GROUP_UID;
        public static string FIELD_JTX_USER_GROUPS_GROUP_ID = CommonUtilities.Constants.FIELD_JTX_USER_GROUPS_GROUP_ID;
        public static string FIELD_JTX_STEP_TYPE_PLATFORM = CommonUtilities.Constants.FIELD_JTX_STEP_TYPE_PLATFORM;
        public static string FIELD_JTX_JOB_TYPES_DEFAULT_DATA_WS_ID = CommonUtilities.Constants.FIELD_JTX_JOB_TYPES_DEFAULT_DATA_WS_ID;
        public static string FIELD_JTX_JOB_TYPES_CAN_CHANGE_DATA_WS = CommonUtilities.Constants.FIELD_JTX_JOB_TYPES_CAN_CHANGE_DATA_WS;
        public static string FIELD_JTX_JOB_TYPES_STATE = CommonUtilities.Constants.FIELD_JTX_JOB_TYPES_STATE;
        public static string FIELD_JTX_JOB_TYPES_CATEGORY = CommonUtilities.Constants.FIELD_JTX_JOB_TYPES_CATEGORY;
        public static string FIELD_JTX_JOB_TYPES_ID = CommonUtilities.Constants.FIELD_JTX_JOB_TYPES_ID;
        public static string FIELD_JTX_PROPERTIES_PROP_NAME = CommonUtilities.Constants.FIELD_JTX_PROPERTIES_PROP_NAME;
        public static string FIELD_JTX_PROPERTIES_VALUE = CommonUtilities.Constants.FIELD_JTX_PROPERTIES_VALUE;
        public static string FIELD_JTX_DATABASE_SCHEMA_DB_UID = CommonUtilities.Constants.FIELD_JTX_DATABASE_SCHEMA_DB_UID;
        /// <summary>
        /// Although named for versions, these entries are declared string like the rest of the
        /// group. They hold text, and this class converts none of them to numbers.
        /// </summary>
        public static string FIELD_JTX_DATABASE_SCHEMA_MAJOR_VERSION = CommonUtilities.Constants.FIELD_JTX_DATABASE_SCHEMA_MAJOR_VERSION;
        public static string FIELD_JTX_DATABASE_SCHEMA_MINOR_VERSION = CommonUtilities.Constants.FIELD_JTX_DATABASE_SCHEMA_MINOR_VERSION;
        public static string FIELD_JTX_DATABASE_SCHEMA_NAME = CommonUtilities.Constants.FIELD_JTX_DATABASE_SCHEMA_NAME;
        public static string FIELD_JTX_QUERY_EDIT_MODE = CommonUtilities.Constants.FIELD_JTX_QUERY_EDIT_MODE;
        public static string FIELD_JTX_DEP_JOB_ID = CommonUtilities.Constants.FIELD_JTX_DEP_JOB_ID;
        public static string FIELD_JOB_BLOB = CommonUtilities.Constants.FIELD_JOB_BLOB;
        public static string FIELD_JOBTYPE_BLOB = CommonUtilities.Constants.FIELD_JOBTYPE_BLOB;
        public static string FIELD_WORKFLOW_CATEGORY = CommonUtilities.Constants.FIELD_WORKFLOW_CATEGORY;
        /// <summary>
        /// The property-key block starts here. Each key is read once from its source member.
        /// Because the field is not readonly, a reassignment anywhere in the process changes the
        /// key that every later lookup through this class uses.
        /// </summary>
        public static string JTX_PROPERTY_AOI_OVERLAP = CommonUtilities.Constants.JTX_PROPERTY_AOI_OVERLAP;
        public static string JTX_PROPERTY_SMTP_SERVER = CommonUtilities.Constants.JTX_PROPERTY_SMTP_SERVER;
        public static string JTX_PROPERTY_DEFAULT_SENDER_EMAIL = CommonUtilities.Constants.JTX_PROPERTY_DEFAULT_SENDER_EMAIL;
        public static string JTX_PROPERTY_DEFAULT_SENDER_NAME = CommonUtilities.Constants.JTX_PROPERTY_DEFAULT_SENDER_NAME;
        public static string JTX_PROPERTY_AUTO_STATUS_ASSIGN = CommonUtilities.Constants.JTX_PROPERTY_AUTO_STATUS_ASSIGN;
        public static string JTX_PROPERTY_USE_STEP_STATUS = CommonUtilities.Constants.JTX_PROPERTY_USE_STEP_STATUS;
        public static string JTX_PROPERTY_PROMPT_SDE_PASSWORD = CommonUtilities.Constants.JTX_PROPERTY_PROMPT_SDE_PASSWORD;
        public static string JTX_PROPERTY_AUTO_ASSIGN_JOB = CommonUtilities.Constants.JTX_PROPERTY_AUTO_ASSIGN_JOB;
        public static string JTX_PROPERTY_SHOW_AOI_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_AOI_TAB;
        public static string JTX_PROPERTY_TRANSACTION_SNAPSHOT = CommonUtilities.Constants.JTX_PROPERTY_TRANSACTION_SNAPSHOT;
        public static string JTX_PROPERTY_AUTO_COMMIT_WORKFLOW = CommonUtilities.Constants.JTX_PROPERTY_AUTO_COMMIT_WORKFLOW;
        public static string JTX_PROPERTY_ABORT_POST_UNREG_LAYERS = CommonUtilities.Constants.JTX_PROPERTY_ABORT_POST_UNREG_LAYERS;
        public static string JTX_PROPERTY_JOB_ID_START = CommonUtilities.Constants.JTX_PROPERTY_JOB_ID_START;
        public static string JTX_PROPERTY_HTML_SUPPORT = CommonUtilities.Constants.JTX_PROPERTY_HTML_SUPPORT;
        public static string JTX_PROPERTY_SHOW_WORKFLOW_STEP_IDS = CommonUtilities.Constants.JTX_PROPERTY_SHOW_WORKFLOW_STEP_IDS;
        public static string JTX_PROPERTY_SHOW_EXTPROP_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_EXTPROP_TAB;
        public static string JTX_PROPERTY_SHOW_LINKPROP_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_LINKPROP_TAB;
        public static string JTX_PROPERTY_SHOW_ATTACH_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_ATTACH_TAB;
        public static string JTX_PROPERTY_SHOW_HOLDS_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_HOLDS_TAB;
        public static string JTX_PROPERTY_SHOW_DEPENDS_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_DEPENDS_TAB;
        public static string JTX_PROPERTY_SHOW_NOTES_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_NOTES_TAB;
        public static string JTX_PROPERTY_SHOW_HISTORY_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_HISTORY_TAB;
        public static string JTX_PROPERTY_SHOW_MAPVIEW_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_MAPVIEW_TAB;
        public static string JTX_PROPERTY_SHOW_STEPDESC_TAB = CommonUtilities.Constants.JTX_PROPERTY_SHOW_STEPDESC_TAB;
        public static string JTX_PROPERTY_EXTPROP_TABNAME = CommonUtilities.Constants.JTX_PROPERTY_EXTPROP_TABNAME;
        public static string JTX_PROPERTY_LINKPROP_TABNAME = CommonUtilities.Constants.JTX_PROPERTY_LINKPROP_TABNAME;
        public static string JTX_PROPERTY_CONFIRM_PROCEDURAL_CHECK = CommonUtilities.Constants.JTX_PROPERTY_CONFIRM_PROCEDURAL_CHECK;
        public static string JTX_PROPERTY_AUTO_CLOSE_JOB = CommonUtilities.Constants.JTX_PROPERTY_AUTO_CLOSE_JOB;
        /// <summary>
        /// Like the rest of this block, these color and width entries are strings. The int fields
        /// named Workflow_Default and AOI_Default further down are separate source members, and
        /// this class links no key to any of those values.
        /// </summary>
        public static string JTX_PROPERTY_AOI_SELECTION_COLOR = CommonUtilities.Constants.JTX_PROPERTY_AOI_SELECTION_COLOR;
        public static string JTX_PROPERTY_ZOOM_TO_AOI = CommonUtilities.Constants.JTX_PROPERTY_ZOOM_TO_AOI;
        public static string JTX_PROPERTY_REQUIRE_PROCEDURAL_CHECK_START = CommonUtilities.Constants.JTX_PROPERTY_REQUIRE_PROCEDURAL_CHECK_START;
        public static string JTX_PROPERTY_USE_USER_DOMAIN = CommonUtilities.Constants.JTX_PROPERTY_USE_USER_DOMAIN;
        public static string JTX_PROPERTY_MAPVIEW_MAP_GUID = CommonUtilities.Constants.JTX_PROPERTY_MAPVIEW_MAP_GUID;
        public static string JTX_PROPERTY_SELECTED_STEP_OUTLINE_COLOR = CommonUtilities.Constants.JTX_PROPERTY_SELECTED_STEP_OUTLINE_COLOR;
        public static string JTX_PROPERTY_SELECTED_STEP_OUTLINE_WIDTH = CommonUtilities.Constants.JTX_PROPERTY_SELECTED_STEP_OUTLINE_WIDTH;
        public static string JTX_PROPERTY_SELECTED_STEP_FILL_COLOR = CommonUtilities.Constants.JTX_PROPERTY_SELECTED_STEP_FILL_COLOR;
        public static string JTX_PROPERTY_SELECTED_STEP_TEXT_COLOR = CommonUtilities.Constants.JTX_PROPERTY_SELECTED_STEP_TEXT_COLOR;
        public static string JTX_PROPERTY_DATA_WORKSPACE_SELECTOR = CommonUtilities.Constants.JTX_PROPERTY_DATA_WORKSPACE_SELECTOR;
        public static string JTX_PROPERTY_SEND_SPAT_NOTIF_CUSTOM_POST = CommonUtilities.Constants.JTX_PROPERTY_SEND_SPAT_NOTIF_CUSTOM_POST;
        public static string JTX_PROPERTY_SHOW_STEP_PERCENT = CommonUtilities.Constants.JTX_PROPERTY_SHOW_STEP_PERCENT;
        public static string JTX_PROPERTY_RESTRICT_AOI_OPTION = CommonUtilities.Constants.JTX_PROPERTY_RESTRICT_AOI_OPTION;
        public static string JTX_PROPERTY_RESTRICT_AOI_OPERATOR = CommonUtilities.Constants.JTX_PROPERTY_RESTRICT_AOI_OPERATOR;
        public static string JTX_PROPERTY_SMTP_USERNAME = CommonUtilities.Constants.JTX_PROPERTY_SMTP_USERNAME;
        public static string JTX_PROPERTY_SMTP_PASSWORD = CommonUtilities.Constants.JTX_PROPERTY_SMTP_PASSWORD;
        public static string JTX_PROPERTY_SMTP_PORT = CommonUtilities.Constants.JTX_PROPERTY_SMTP_PORT;
        public static string JTX_PROPERTY_SMTP_PROTOCOL = CommonUtilities.Constants.JTX_PROPERTY_SMTP_PROTOCOL;
        public static string JTX_PROPERTY_SHOW_PENDING_DAYS = CommonUtilities.Constants.JTX_PROPERTY_SHOW_PENDING_DAYS;
        public static string JTX_PROPERTY_PENDING_DAYS_USE_HOLDS = CommonUtilities.Constants.JTX_PROPERTY_PENDING_DAYS_USE_HOLDS;
        /// <summary>
        /// The two USER_PROPERTY entries sit in the same block as the JTX_PROPERTY keys but carry a
        /// different prefix, taken as it stands from the source. Each is copied on its own, and
        /// they share no storage with their neighbours.
        /// </summary>
        public static string USER_PROPERTY_AUTO_FIT_WORKFLOW = CommonUtilities.Constants.USER_PROPERTY_AUTO_FIT_WORKFLOW;
        public static string USER_PROPERTY_AUTO_SELECT_STEP = CommonUtilities.Constants.USER_PROPERTY_AUTO_SELECT_STEP;

        // Registry key for stored properties
        public static string CURRENT_USER_JTX_KEY = CommonUtilities.Constants.CURRENT_USER_JTX_KEY;
        /// <summary>
        /// Unlike JTXRegLicense at the top, these registry entries are static fields, so each read
        /// returns the field's current value. After a reassignment, later readers get the new text,
        /// while copies a caller stored earlier keep the old one.
        /// </summary>
        public static string LOCALMACHINE_JTX_KEY = CommonUtilities.Constants.LOCALMACHINE_JTX_KEY;
        public static string INSTALLDIR_KEY = CommonUtilities.Constants.INSTALLDIR_KEY;
        public static string CONNPATH_KEY = CommonUtilities.Constants.CONNPATH_KEY;
        public static string JOBSPATH_KEY = CommonUtilities.Constants.JOBSPATH_KEY;
        public static string PACKAGESPATH_KEY = CommonUtilities.Constants.PACKAGESPATH_KEY;
        public static string LOGLEVEL_KEY = CommonUtilities.Constants.LOGLEVEL_KEY;
        public static string APPDATA_FOLDER = CommonUtilities.Constants.APPDATA_FOLDER;
        public static string EnvESRISoftwareClass = CommonUtilities.Constants.EnvESRISoftwareClass;
        public static string SOFTWARE_ARCGIS_KEY = CommonUtilities.Constants.SOFTWARE_ARCGIS_KEY;
        public static string ARCMAP_USER_SETTINGS = CommonUtilities.Constants.ARCMAP_USER_SETTINGS;
        public static string ARCGIS_INSTALLDIR_KEY = CommonUtilities.Constants.ARCGIS_INSTALLDIR_KEY;
        public static string ARCMAP_LAYERVIS_KEY = CommonUtilities.Constants.ARCMAP_LAYERVIS_KEY;
        public static string ARCMAP_USER_SETTINGS_OLD = CommonUtilities.Constants.ARCMAP_USER_SETTINGS_OLD;
        public static string REPLICATION_TIMEOUT_KEY = CommonUtilities.Constants.REPLICATION_TIMEOUT_KEY;
        public static string SHOW_INFRACUSTOMIZE_KEY = CommonUtilities.Constants.SHOW_INFRACUSTOMIZE_KEY;
        public static string WMX_CONN_FACTORY_KEY = CommonUtilities.Constants.WMX_CONN_FACTORY_KEY;
        /// <summary>
        /// The toolbox and tool entries are independent strings. This class builds no path from the
        /// folder entries and the names next to them, so any joining happens in the caller.
        /// </summary>
        public static string ARCGIS_TOOLBOXES_FOLDER = CommonUtilities.Constants.ARCGIS_TOOLBOXES_FOLDER;
        public static string JTX_TOOLBOX = CommonUtilities.Constants.JTX_TOOLBOX;
        public static string JTX_CREATEJOBDATAREAPLICA = CommonUtilities.Constants.JTX_CREATEJOBDATAREAPLICA;
        public static string JTX_SYNCHRONIZEJOBDATA = CommonUtilities.Constants.JTX_SYNCHRONIZEJOBDATA;
        public static string JTX_CLEARREPLICATIONINFO = CommonUtilities.Constants.JTX_CLEARREPLICATIONINFO;
        public static string WMX_TOOLBOXES_FOLDER = CommonUtilities.Constants.WMX_TOOLBOXES_FOLDER;

        // Jobtracker privileges
        public static string PRIV_CAN_CHANGE_JOB_OWNER = CommonUtilities.Constants.PRIV_CAN_CHANGE_JOB_OWNER;
        /// <summary>
        /// None of these privilege entries is readonly. An assignment such as
        /// Constants.PRIV_MANAGE_QUERY = other would redirect every later reader of that field for
        /// the rest of the process, while CommonUtilities.Constants.PRIV_MANAGE_QUERY keeps its own
        /// value.
        /// </summary>
        public static string PRIV_MANAGE_QUERY = CommonUtilities.Constants.PRIV_MANAGE_QUERY;
        public static string PRIV_MANAGE_VERSION = CommonUtilities.Constants.PRIV_MANAGE_VERSION;
        public static string PRIV_MANAGE_AOI = CommonUtilities.Constants.PRIV_MANAGE_AOI;
        public static string PRIV_CREATE_VERSION = CommonUtilities.Constants.PRIV_CREATE_VERSION;
        public static string PRIV_MANAGE_HOLDS = CommonUtilities.Constants.PRIV_MANAGE_HOLDS;
        public static string PRIV_MANAGE_DEPENDENCIES = CommonUtilities.Constants.PRIV_MANAGE_DEPENDENCIES;
        public static string PRIV_INDIVIDUAL_JOB_ASSIGN = CommonUtilities.Constants.PRIV_INDIVIDUAL_JOB_ASSIGN;
        public static string PRIV_GROUP_JOB_ASSIGN = CommonUtilities.Constants.PRIV_GROUP_JOB_ASSIGN;
        public static string PRIV_ASSIGN_ANY_JOB = CommonUtilities.Constants.PRIV_ASSIGN_ANY_JOB;
        public static string PRIV_MANAGE_WORKFLOW = CommonUtilities.Constants.PRIV_MANAGE_WORKFLOW;
        public static string PRIV_CAN_SET_STEP = CommonUtilities.Constants.PRIV_CAN_SET_STEP;
        public static string PRIV_ASSIGN_ANY_STEP = CommonUtilities.Constants.PRIV_ASSIGN_ANY_STEP;
        public static string PRIV_GROUP_STEP_ASSIGN = CommonUtilities.Constants.PRIV_GROUP_STEP_ASSIGN;
        public static string PRIV_INDIVIDUAL_STEP_ASSIGN = CommonUtilities.Constants.PRIV_INDIVIDUAL_STEP_ASSIGN;
        public static string PRIV_UPDATE_PROPS = CommonUtilities.Constants.PRIV_UPDATE_PROPS;
        public static string PRIV_MANAGE_ATTACHMENTS = CommonUtilities.Constants.PRIV_MANAGE_ATTACHMENTS;
        public static string PRIV_MANAGE_LINKED_PROPS = CommonUtilities.Constants.PRIV_MANAGE_LINKED_PROPS;
        public static string PRIV_MANAGE_EXT_PROPS = CommonUtilities.Constants.PRIV_MANAGE_EXT_PROPS;
        public static string PRIV_MANAGE_DATA_WORKSPACE = CommonUtilities.Constants.PRIV_MANAGE_DATA_WORKSPACE;
        public static string PRIV_CAN_MANAGE_ATTACHMENTS = CommonUtilities.Constants.PRIV_CAN_MANAGE_ATTACHMENTS;
        public static string PRIV_CAN_UPDATE_PROPS_FOR_HELD_JOBS = CommonUtilities.Constants.PRIV_CAN_UPDATE_PROPS_FOR_HELD_JOBS;
        public static string PRIV_CAN_ADD_COMMENTS_FOR_HELD_JOBS = CommonUtilities.Constants.PRIV_CAN_ADD_COMMENTS_FOR_HELD_JOBS;
        public static string PRIV_CAN_ADD_ATTACHES_FOR_HELD_JOBS = CommonUtilities.Constants.PRIV_CAN_ADD_ATTACHES_FOR_HELD_JOBS;
        public static string PRIV_CREATE_JOB = CommonUtilities.Constants.PRIV_CREATE_JOB;
        public static string PRIV_CLOSE_JOB = CommonUtilities.Constants.PRIV_CLOSE_JOB;
        public static string PRIV_DELETE_JOBS = CommonUtilities.Constants.PRIV_DELETE_JOBS;
        public static string PRIV_CAN_SET_DB_LOGIN = CommonUtilities.Constants.PRIV_CAN_SET_DB_LOGIN;
        public static string PRIV_CAN_EXPORT_TRANSACTIONS = CommonUtilities.Constants.PRIV_CAN_EXPORT_TRANSACTIONS;
        public static string PRIV_DELETE_VERSION = CommonUtilities.Constants.PRIV_DELETE_VERSION;
        public static string PRIV_DELETE_MXD = CommonUtilities.Constants.PRIV_DELETE_MXD;
        public static string PRIV_AOI_OVERLAP_OVERRIDE = CommonUtilities.Constants.PRIV_AOI_OVERLAP_OVERRIDE;
        public static string PRIV_MANAGE_REPLICATION = CommonUtilities.Constants.PRIV_MANAGE_REPLICATION;
        public static string PRIV_CAN_UPDATE_USER_PROFILE = CommonUtilities.Constants.PRIV_CAN_UPDATE_USER_PROFILE;
        public static string PRIV_CAN_SUBSCRIBE_NOTIFICATIONS = CommonUtilities.Constants.PRIV_CAN_SUBSCRIBE_NOTIFICATIONS;
        public static string PRIV_CAN_RECREATE_WORKFLOW = CommonUtilities.Constants.PRIV_CAN_RECREATE_WORKFLOW;
        public static string PRIV_EXPORT_JOBS = CommonUtilities.Constants.PRIV_EXPORT_JOBS;
        public static string PRIV_REOPEN_CLOSED_JOBS = CommonUtilities.Constants.PRIV_REOPEN_CLOSED_JOBS;

        // Jobtracker activity types
        public static string ACTTYPE_CREATE_VERSION = CommonUtilities.Constants.ACTTYPE_CREATE_VERSION;
        /// <summary>
        /// For example, suppose code sets Constants.ACTTYPE_COMMENT to a new string. A later read
        /// of Constants.ACTTYPE_COMMENT returns that string, but
        /// CommonUtilities.Constants.ACTTYPE_COMMENT still returns its own value. Comparing text
        /// taken from one against text taken from the other then gives false.
        /// </summary>
        public static string ACTTYPE_ADD_ATTACHMENT = CommonUtilities.Constants.ACTTYPE_ADD_ATTACHMENT;
        public static string ACTTYPE_DEL_ATTACHMENT = CommonUtilities.Constants.ACTTYPE_DEL_ATTACHMENT;
        public static string ACTTYPE_COMMENT = CommonUtilities.Constants.ACTTYPE_COMMENT;
        public static string ACTTYPE_UPDATE_AOI = CommonUtilities.Constants.ACTTYPE_UPDATE_AOI;
        public static string ACTTYPE_ADD_HOLD = CommonUtilities.Constants.ACTTYPE_ADD_HOLD;
        public static string ACTTYPE_RELEASE_HOLD = CommonUtilities.Constants.ACTTYPE_RELEASE_HOLD;
        public static string ACTTYPE_ADD_DEPENDENCY = CommonUtilities.Constants.ACTTYPE_ADD_DEPENDENCY;
        public static string ACTTYPE_DEL_DEPENDENCY = CommonUtilities.Constants.ACTTYPE_DEL_DEPENDENCY;
        public static string ACTTYPE_CREATE_JOB = CommonUtilities.Constants.ACTTYPE_CREATE_JOB;
        public static string ACTTYPE_CLONE_JOB = CommonUtilities.Constants.ACTTYPE_CLONE_JOB;
        public static string ACTTYPE_CLOSE_JOB = CommonUtilities.Constants.ACTTYPE_CLOSE_JOB;
        public static string ACTTYPE_ASSIGN_JOB = CommonUtilities.Constants.ACTTYPE_ASSIGN_JOB;
        public static string ACTTYPE_ASSIGN_STEP = CommonUtilities.Constants.ACTTYPE_ASSIGN_STEP;
        public static string ACTTYPE_COMMIT_WORKFLOW = CommonUtilities.Constants.ACTTYPE_COMMIT_WORKFLOW;
        public static string ACTTYPE_STEP_COMPLETED = CommonUtilities.Constants.ACTTYPE_STEP_COMPLETED;
        public static string ACTTYPE_UPDATE_WORKFLOW = CommonUtilities.Constants.ACTTYPE_UPDATE_WORKFLOW;
        public static string ACTTYPE_STEP_SET = CommonUtilities.Constants.ACTTYPE_STEP_SET;
        public static string ACTTYPE_START_STEP_EXEC = CommonUtilities.Constants.ACTTYPE_START_STEP_EXEC;
        public static string ACTTYPE_STOP_STEP_EXEC = CommonUtilities.Constants.ACTTYPE_STOP_STEP_EXEC;
        public static string ACTTYPE_UPDATE_PROPS = CommonUtilities.Constants.ACTTYPE_UPDATE_PROPS;
        public static string ACTTYPE_UPDATE_EXT_PROPS = CommonUtilities.Constants.ACTTYPE_UPDATE_EXT_PROPS;
        public static string ACTTYPE_ADD_LINK_PROP = CommonUtilities.Constants.ACTTYPE_ADD_LINK_PROP;
        public static string ACTTYPE_DELETE_LINK_PROP = CommonUtilities.Constants.ACTTYPE_DELETE_LINK_PROP;
        public static string ACTTYPE_UPDATE_LINK_PROP = CommonUtilities.Constants.ACTTYPE_UPDATE_LINK_PROP;
        public static string ACTTYPE_STEP_STARTED = CommonUtilities.Constants.ACTTYPE_STEP_STARTED;
        public static string ACTTYPE_CLOSEDJOB_REOPEN = CommonUtilities.Constants.ACTTYPE_CLOSEDJOB_REOPEN;
        public static string ACTTYPE_UPDATE_VERSION = CommonUtilities.Constants.ACTTYPE_UPDATE_VERSION;
        /// <summary>
        /// The three OVERRIDE_ASSIGNED_MODE entries sit under the activity-type heading but are
        /// independent strings. Nothing in this class checks that any value equals one of them.
        /// </summary>
        public static string OVERRIDE_ASSIGNED_MODE = CommonUtilities.Constants.OVERRIDE_ASSIGNED_MODE;
        public static string OVERRIDE_ASSIGNED_MODE_AUTO = CommonUtilities.Constants.OVERRIDE_ASSIGNED_MODE_AUTO;
        public static string OVERRIDE_ASSIGNED_MODE_MANU = CommonUtilities.Constants.OVERRIDE_ASSIGNED_MODE_MANU;

        // Spatial Notification Event Names
        public static string NOTIF_AOI_UPDATED = CommonUtilities.Constants.NOTIF_AOI_UPDATED;
        /// <summary>
        /// These event names, like every string field here, compare by content through == or
        /// string.Equals. A caller holding equal text from anywhere else matches even when it is a
        /// different string object.
        /// </summary>
        public static string NOTIF_VERSION_CREATED = CommonUtilities.Constants.NOTIF_VERSION_CREATED;
        public static string NOTIF_HOLD_ADDED = CommonUtilities.Constants.NOTIF_HOLD_ADDED;
        public static string NOTIF_HOLD_RELEASED = CommonUtilities.Constants.NOTIF_HOLD_RELEASED;
        public static string NOTIF_JOB_CREATED = CommonUtilities.Constants.NOTIF_JOB_CREATED;
        public static string NOTIF_JOB_CLONED = CommonUtilities.Constants.NOTIF_JOB_CLONED;
        public static string NOTIF_JOB_CLOSED = CommonUtilities.Constants.NOTIF_JOB_CLOSED;
        public static string NOTIF_JOB_ASSIGNED = CommonUtilities.Constants.NOTIF_JOB_ASSIGNED;
        public static string NOTIF_STEP_ASSIGNED = CommonUtilities.Constants.NOTIF_STEP_ASSIGNED;
        public static string NOTIF_WORKFLOW_UPDATED = CommonUtilities.Constants.NOTIF_WORKFLOW_UPDATED;
        public static string NOTIF_WORKFLOW_COMMITTED = CommonUtilities.Constants.NOTIF_WORKFLOW_COMMITTED;
        public static string NOTIF_STEP_COMPLETED = CommonUtilities.Constants.NOTIF_STEP_COMPLETED;
        public static string NOTIF_STEP_STARTED = CommonUtilities.Constants.NOTIF_STEP_STARTED;
        /// <summary>
        /// Every initializer in this class reads only CommonUtilities.Constants and never another
        /// field of this class. The textual order of these lines therefore affects no value, and
        /// moving a declaration changes nothing a caller sees.
        /// </summary>
        public static string NOTIF_STEP_EXECUTION_FINISHED = CommonUtilities.Constants.NOTIF_STEP_EXECUTION_FINISHED;
        public static string NOTIF_STEP_SET = CommonUtilities.Constants.NOTIF_STEP_SET;
        public static string NOTIF_PROPS_UPDATED = CommonUtilities.Constants.NOTIF_PROPS_UPDATED;
        public static string NOTIF_EX_PROPS_UPDATED = CommonUtilities.Constants.NOTIF_EX_PROPS_UPDATED;
        public static string NOTIF_LINK_PROP_ADDED = CommonUtilities.Constants.NOTIF_LINK_PROP_ADDED;
        public static string NOTIF_LINK_PROP_DELETED = CommonUtilities.Constants.NOTIF_LINK_PROP_DELETED;
        public static string NOTIF_LINK_PROP_UPDATED = CommonUtilities.Constants.NOTIF_LINK_PROP_UPDATED;
        public static string NOTIF_DEP_ADD = CommonUtilities.Constants.NOTIF_DEP_ADD;
        public static string NOTIF_DEP_DELETED = CommonUtilities.Constants.NOTIF_DEP_DELETED;
        public static string NOTIF_ATTACHMENT_ADDED = CommonUtilities.Constants.NOTIF_ATTACHMENT_ADDED;
        public static string NOTIF_ATTACHMENT_DELETED = CommonUtilities.Constants.NOTIF_ATTACHMENT_DELETED;
        public static string NOTIF_NOTES_UPDATED = CommonUtilities.Constants.NOTIF_NOTES_UPDATED;
        public static string NOTIF_CLOSEDJOB_REOPENED = CommonUtilities.Constants.NOTIF_CLOSEDJOB_REOPENED;
        public static string NOTIF_VERSION_UPDATED = CommonUtilities.Constants.NOTIF_VERSION_UPDATED;

        // Generic types
        public static string JTX_OBJTYPE_REPORT = CommonUtilities.Constants.JTX_OBJTYPE_REPORT;
        public static string JTX_OBJTYPE_JOBPANEL = CommonUtilities.Constants.JTX_OBJTYPE_JOBPANEL;
        public static string JTX_OBJTYPE_RESULTSPANEL = CommonUtilities.Constants.JTX_OBJTYPE_RESULTSPANEL;

        // Hold statuses
        public static string HOLD_STATUS_ACTIVE_YES = CommonUtilities.Constants.HOLD_STATUS_ACTIVE_YES;
        public static string HOLD_STATUS_ACTIVE_NO = CommonUtilities.Constants.HOLD_STATUS_ACTIVE_NO;
        /// <summary>
        /// DateTime is a value type, so this field holds its own copy, taken at initialization.
        /// Changing this field never alters the source member, and a change to the source member
        /// never reaches this field.
        /// </summary>
        public static DateTime NullDate = CommonUtilities.Constants.NullDate;

        /// <summary>
        /// Like JTX_SYSTEM_TABLES, this array is not copied here. An element write through this
        /// field is visible to any other holder of the same array object.
        /// </summary>
        public static string[] STAGES = CommonUtilities.Constants.STAGES;

        /// <summary>
        /// These int fields copy their values at initialization. As value types they share nothing
        /// with the source afterwards, so reassigning one here affects only readers of this class.
        /// </summary>
        public static int Workflow_DefaultSelectedStepFillColor = CommonUtilities.Constants.Workflow_DefaultSelectedStepFillColor;
        public static int Workflow_DefaultSelectedStepOutlineColor = CommonUtilities.Constants.Workflow_DefaultSelectedStepOutlineColor;
        public static int Workflow_DefaultSelectedStepOutlineWidth = CommonUtilities.Constants.Workflow_DefaultSelectedStepOutlineWidth;
        public static int Workflow_DefaultSelectedStepTextColor = CommonUtilities.Constants.Workflow_DefaultSelectedStepTextColor;

        public static int AOI_DefaultSelectionFillColor = CommonUtilities.Constants.AOI_DefaultSelectionFillColor;

        /// <summary>
        /// The format strings are copied unchanged. This class applies none of them; any formatting
        /// or parsing that uses them happens in callers.
        /// </summary>
        public static string OracleDateFormatString = CommonUtilities.Constants.OracleDateFormatString;
        public static string QUERY_SHORT_DATE_FORMAT = CommonUtilities.Constants.QUERY_SHORT_DATE_FORMAT;
        public static string QUERY_SHORT_TIME_FORMAT = CommonUtilities.Constants.QUERY_SHORT_TIME_FORMAT;

        // Variables
        public static string STORE_MAPS_KEY = CommonUtilities.Constants.STORE_MAPS_KEY;
        /// <summary>
        /// Each of these entries is a static string like every other field here: it is set once
        /// during initialization and can still be written afterwards.
        /// </summary>
        public static string SHARED_FOLDER_KEY = CommonUtilities.Constants.SHARED_FOLDER_KEY;
        public static string STORE_TA_HISTORY_KEY = CommonUtilities.Constants.STORE_TA_HISTORY_KEY;
        public static string REPOINT_KEY = CommonUtilities.Constants.REPOINT_KEY;
        public static string CHANGE_VERSION_KEY = CommonUtilities.Constants.CHANGE_VERSION_KEY;
        public static string CHANGE_USER_KEY = CommonUtilities.Constants.CHANGE_USER_KEY;
        public static string ZOOM_TO_AOI_KEY = CommonUtilities.Constants.ZOOM_TO_AOI_KEY;
        public static string CLIP_TO_AOI_KEY = CommonUtilities.Constants.CLIP_TO_AOI_KEY;
        public static string AOI_FACTOR_KEY = CommonUtilities.Constants.AOI_FACTOR_KEY;
        public static string EXECUTE_GUID_KEY = CommonUtilities.Constants.EXECUTE_GUID_KEY;
        public static string TA_WORKFLOWS_KEY = CommonUtilities.Constants.TA_WORKFLOWS_KEY;
        public static string JOB_ID_KEY = CommonUtilities.Constants.JOB_ID_KEY;
        public static string FIRE_EVENTS_KEY = CommonUtilities.Constants.FIRE_EVENTS_KEY;
        public static string SHOW_AOI_KEY = CommonUtilities.Constants.SHOW_AOI_KEY;
        public static string ENABLED_WMX_EXT_KEY = CommonUtilities.Constants.ENABLED_WMX_EXT_KEY;

        /// <summary>
        /// TabNames and TabPropertyKeys are two separate arrays taken from two source members. This
        /// class keeps no link between them, so any agreement in their length or order comes only
        /// from the source.
        /// </summary>
        public static string[] TabNames = CommonUtilities.Constants.TabNames;
        public static string[] TabPropertyKeys = CommonUtilities.Constants.TabPropertyKeys;

        // Others
        public static string WORKFLOW_MGR_PKG_EXT = CommonUtilities.Constants.WORKFLOW_MGR_PKG_EXT;
        /// <summary>
        /// The job-type state strings are independent copies of their source members. Nothing in
        /// this class limits a state value to these three.
        /// </summary>
        public static string JOBTYPE_STATE_ACTIVE = CommonUtilities.Constants.JOBTYPE_STATE_ACTIVE;
        public static string JOBTYPE_STATE_DRAFT = CommonUtilities.Constants.JOBTYPE_STATE_DRAFT;
        public static string JOBTYPE_STATE_RETIRED = CommonUtilities.Constants.JOBTYPE_STATE_RETIRED;

        // Publish Job Service as a SOE constants
        public static string JTXSO_TYPE_NAME = CommonUtilities.Constants.JTXSO_TYPE_NAME;
        /// <summary>
        /// The service-publishing entries are strings too, including those whose names mention
        /// intervals, instance counts and timeouts. They hold whatever text the source defines, and
        /// this class converts none of them to numbers.
        /// </summary>
        public static string JTXSO_SERVICE_NAME = CommonUtilities.Constants.JTXSO_SERVICE_NAME;
        public static string JTXSO_SERVICE_FOLDER = CommonUtilities.Constants.JTXSO_SERVICE_FOLDER;
        public static string JTXSO_SERVICE_RECYCLE_INT = CommonUtilities.Constants.JTXSO_SERVICE_RECYCLE_INT;
        public static string JTXSO_SERVICE_RECYCLE_START = CommonUtilities.Constants.JTXSO_SERVICE_RECYCLE_START;
        public static string JTXSO_SERVICE_CLUSTER = CommonUtilities.Constants.JTXSO_SERVICE_CLUSTER;
        public static string JTXSO_AOI_SERVICE_NAME = CommonUtilities.Constants.JTXSO_AOI_SERVICE_NAME;
        public static string JTXSO_SERVICE_CONNECTIONSTR = CommonUtilities.Constants.JTXSO_SERVICE_CONNECTIONSTR;
        public static string JTXSO_SERVICE_MANUALTXN = CommonUtilities.Constants.JTXSO_SERVICE_MANUALTXN;
        public static string JTXSO_SERVICE_OUTDIR = CommonUtilities.Constants.JTXSO_SERVICE_OUTDIR;
        public static string JTXSO_SERVICE_OUTLINK = CommonUtilities.Constants.JTXSO_SERVICE_OUTLINK;
        public static string JTXSO_SERVICE_REPONAME = CommonUtilities.Constants.JTXSO_SERVICE_REPONAME;
        public static string JTXSO_SERVICE_REPODESC = CommonUtilities.Constants.JTXSO_SERVICE_REPODESC;
        public static string JTXSO_SERVICE_MININSTANCES = CommonUtilities.Constants.JTXSO_SERVICE_MININSTANCES;
        public static string JTXSO_SERVICE_MAXINSTANCES = CommonUtilities.Constants.JTXSO_SERVICE_MAXINSTANCES;
        public static string JTXSO_SERVICE_INSTANCES_PER_CONTAINER = CommonUtilities.Constants.JTXSO_SERVICE_INSTANCES_PER_CONTAINER;
        public static string JTXSO_SERVICE_WAITTIMEOUT = CommonUtilities.Constants.JTXSO_SERVICE_WAITTIMEOUT;
        public static string JTXSO_SERVICE_IDLETIMEOUT = CommonUtilities.Constants.JTXSO_SERVICE_IDLETIMEOUT;
        public static string JTXSO_SERVICE_USAGETIMEOUT = CommonUtilities.Constants.JTXSO_SERVICE_USAGETIMEOUT;
        public static string JTXSO_SERVICE_CLEANUPTIMEOUT = CommonUtilities.Constants.JTXSO_SERVICE_CLEANUPTIMEOUT;
        public static string JTXSO_SERVICE_KEEPALIVE = CommonUtilities.Constants.JTXSO_SERVICE_KEEPALIVE;
        public static string JTXSO_SERVICE_STARTUPTIMEOUT = CommonUtilities.Constants.JTXSO_SERVICE_STARTUPTIMEOUT;
        public static string JTXSO_SERVICE_ISOLATION = CommonUtilities.Constants.JTXSO_SERVICE_ISOLATION;
        public static string JTXSO_SERVICE_STARTUPTYPE = CommonUtilities.Constants.JTXSO_SERVICE_STARTUPTYPE;
        public static string JTXSO_SERVICE_STARTAFTERCREATE = CommonUtilities.Constants.JTXSO_SERVICE_STARTAFTERCREATE;
        public static string JTXSO_SERVICE_OVERWRITE = CommonUtilities.Constants.JTXSO_SERVICE_OVERWRITE;

        // Publish Job Service & TA Workflow constants
        public static string PUBLISH_SERVICE_DEF_TYPE = CommonUtilities.Constants.PUBLISH_SERVICE_DEF_TYPE;
        /// <summary>
        /// These publishing entries come from source members distinct from the JTXSO_ entries
        /// above. Where the names look alike, this class makes no tie between them.
        /// </summary>
        public static string PUBLISH_SERVICE_NAME = CommonUtilities.Constants.PUBLISH_SERVICE_NAME;
        public static string PUBLISH_SERVICE_FOLDER = CommonUtilities.Constants.PUBLISH_SERVICE_FOLDER;
        public static string PUBLISH_SERVICE_CONN_NAME = CommonUtilities.Constants.PUBLISH_SERVICE_CONN_NAME;
        public static string PUBLISH_SERVICE_SD_LOCATION = CommonUtilities.Constants.PUBLISH_SERVICE_SD_LOCATION;

        /// <summary>
        /// The connection-property entries are copied one by one. PROPERTY_STORED_PROPS below is
        /// read from its own source member and is not built from these fields, so adding a field
        /// here does not add it to that array.
        /// </summary>
        public static string PROPERTY_USER = CommonUtilities.Constants.PROPERTY_USER;
        public static string PROPERTY_PASSWORD = CommonUtilities.Constants.PROPERTY_PASSWORD;
        public static string PROPERTY_SERVER = CommonUtilities.Constants.PROPERTY_SERVER;
        public static string PROPERTY_INSTANCE = CommonUtilities.Constants.PROPERTY_INSTANCE;
        public static string PROPERTY_DATABASE = CommonUtilities.Constants.PROPERTY_DATABASE;
        public static string PROPERTY_VERSION = CommonUtilities.Constants.PROPERTY_VERSION;
        public static string PROPERTY_DBCLIENT = CommonUtilities.Constants.PROPERTY_DBCLIENT;
        public static string PROPERTY_DBCONN = CommonUtilities.Constants.PROPERTY_DBCONN;
        public static string PROPERTY_PROJ_INSTANCE = CommonUtilities.Constants.PROPERTY_PROJ_INSTANCE;
        public static string PROPERTY_AUTHMODE = CommonUtilities.Constants.PROPERTY_AUTHMODE;

        public static string PROPERTY_HISTORICAL_TIMESTAMP = CommonUtilities.Constants.PROPERTY_HISTORICAL_TIMESTAMP;
        public static string PROPERTY_HISTORICAL_NAME = CommonUtilities.Constants.PROPERTY_HISTORICAL_NAME;

        /// <summary>
        /// As with the other arrays here, no copy is taken. Element writes through this field reach
        /// every holder of the same array object, while reassigning the field affects only this
        /// class.
        /// </summary>
        public static string[] PROPERTY_STORED_PROPS = CommonUtilities.Constants.PROPERTY_STORED_PROPS;

        /// <summary>
        /// The final two entries are copied like the rest. Nothing in this class combines them into
        /// one path or checks that either exists on disk.
        /// </summary>
        public static string PATH_TO_HELP = CommonUtilities.Constants.PATH_TO_HELP;
        public static string HELPCHM_NAME = CommonUtilities.Constants.HELPCHM_NAME;
    }
}
