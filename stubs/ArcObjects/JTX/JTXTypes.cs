// Stand-in for the workflow core (ESRI.ArcGIS.JTX): its enums and interfaces, as the program's code calls them.
using System;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTX
{
    /// <summary>
    /// Only enums and interfaces are declared here, so the behaviour behind each member depends on
    /// the class that implements it. Three of the enums give extra names to existing values, so a
    /// switch cannot list both names as separate cases. In jtxFileStorageType, jtxStoreInDB is 0,
    /// jtxFileLink is 1 and jtxURL is set to 3, so no member has the value 2. In jtxAssignmentType,
    /// jtxATNone and jtxAssignTypeNone are both 0, the same as jtxAssignmentTypeUnassigned.
    /// </summary>
    public enum jtxFileStorageType { jtxStoreInDB, jtxFileLink, jtxURL = 3, jtxFileStorageTypeBlob = jtxStoreInDB, jtxFileStorageTypeLink = jtxFileLink, jtxFileStorageTypeURL = jtxURL }
    public enum jtxJobTypeState { jtxJobTypeStateDraft, jtxJobTypeStateActive, jtxJobTypeStateRetired }
    public enum jtxExecutionType { jtxExecProgram, jtxExecCustomStep, jtxExecLaunchURL, jtxExecProcedure, jtxExecAskQuestion, jtxEmbeddedFile, jtxExecutionTypeExecutable = jtxExecProgram }
    public enum jtxStepTypePlatform { jtxPlatformDesktop, jtxPlatformServer, jtxPlatformDesktopAndServer }
    public enum jtxAssignmentType { jtxAssignmentTypeUnassigned, jtxAssignmentTypeUser, jtxAssignmentTypeGroup, jtxATNone = jtxAssignmentTypeUnassigned, jtxATUser = jtxAssignmentTypeUser, jtxATGroup = jtxAssignmentTypeGroup, jtxAssignTypeNone = jtxAssignmentTypeUnassigned, jtxAssignTypeUser = jtxAssignmentTypeUser }

    public interface IJTXDatabase
    {
        string Alias { get; }
        string Name { get; }
        IJTXConfiguration ConfigurationManager { get; }
        IJTXJobManager JobManager { get; }
        IJTXNotificationManager NotificationManager { get; }
        Geodatabase.IWorkspace JTXWorkspace { get; }
        IJTXTransactionManager TransactionManager { get; }
        string QualifyDatasetName(string name);
        void LogMessage(int level, int category, string message);
        IJTXQuery CreateQuery();
        Geodatabase.IWorkspace DataWorkspace { get; }
    }
    public partial interface IJTXDatabase2 : IJTXDatabase
    {
        Geodatabase.IWorkspace GetDataWorkspace(string databaseID, string version);
        bool SupportsMultipleDatabases { get; }
        IJTXDataWorkspaceNameSet GetDataWorkspaceNames(IPropertySet filter);
        IJTXDataWorkspaceName GetDataWorkspaceName(string databaseID);
    }

    public interface IJTXDatabaseManager
    {
        IJTXDatabase GetActiveDatabase(bool bForceNew);
        IJTXDatabase GetDatabase(string alias);
        string ActiveDatabaseName { get; }
    }

    public partial interface IJTXDatabaseConnectionManager
    {
        string[] DatabaseNames { get; }
        string ActiveDatabaseName { get; }
        void SetActiveDatabase(string alias);
        void RemoveConnection(string alias);
        IJTXDatabaseConnection GetConnection(string alias);
    }
    public partial interface IJTXDatabaseConnection
    {
        int DataWorkspaceCount { get; }
        IJTXWorkspaceConfiguration get_DataWorkspace(int index);
    }
    public partial interface IJTXWorkspaceConfiguration
    {
        IJTXWorkspaceLogin AddLogin(string jtxUserName, string userName, string password, bool encrypted);
        void UpdateLogin(string jtxUserName, string userName, string password, bool encrypted);
        void TestConnection(string userName, string password, bool encrypted);
        string DatabaseID { get; }
        string Name { get; set; }
    }
    public partial interface IJTXWorkspaceConfiguration2 : IJTXWorkspaceConfiguration
    {
        IPropertySet BasicConnectionProperties { get; }
    }

    public partial interface IJTXConfiguration : IJTXConfigurationManager
    {
        IJTXUserSet Users { get; }
        IJTXUserGroupSet UserGroups { get; }
        IJTXPrivilegeSet Privileges { get; }
        IJTXStatusSet Statuses { get; }
        IJTXPrioritySet Priorities { get; }
        IJTXUser GetUser(string userName);
        IJTXUserGroup GetUserGroup(string groupName);
        IJTXActivityType GetActivityType(string name);
        IJTXJobQueryContainer GetPublicQueryContainer();
        IJTXJobQueryContainer GetUserQueryContainer(string userName);
        IJTXStatus GetStatusByID(int statusID);
        IJTXStepType2 GetStepTypeByID(int stepTypeID);
        Carto.IMap BaseMap { get; }
        IJTXHoldTypeSet HoldTypes { get; }
        IJTXJobTypeSet JobTypes { get; }
    }
    public partial interface IJTXConfiguration2 : IJTXConfiguration
    {
        IJTXTableRelationshipSet TableRelationships { get; }
        IJTXTaskAssistantWorkflowRecordSet TaskAssistantWorkflowRecords { get; }
        IJTXTaskAssistantWorkflowRecord GetTaskAssistantWorkflowRecord(string alias);
        void AddTaskAssistantWorkflowRecord(string alias, string xmlFileName, string styleFileName);
    }
    public partial interface IJTXConfigurationEdit : IJTXConfiguration
    {
        IJTXActivityTypeSet ActivityTypes { get; }
        IJTXStepTypeEdit CreateStepType();
    }
    public interface IJTXConfigurationProperties
    {
        bool PropertyExists(string name);
        string GetProperty(string name);
        void SetProperty(string name, string value);
    }
    public partial interface IJTXNotificationConfiguration
    {
        IJTXNotificationTypeSet NotificationTypes { get; }
        IJTXNotificationType GetNotificationType(string type);
    }

    public interface IJTXUser
    {
        string UserName { get; }
        string FullName { get; }
        string Email { get; }
    }
    public interface IJTXUser3 : IJTXUser
    {
        bool IsAdministrator { get; set; }
    }
    public interface IJTXUserGroup
    {
        string Name { get; }
        string Description { get; }
        IJTXUserSet Users { get; }
    }
    public interface IJTXPrivilege
    {
        string Name { get; }
        string Description { get; }
    }
    public partial interface IJTXPrivilege2 : IJTXPrivilege
    {
        IJTXUserGroupSet UserGroups { get; }
    }
    public interface IJTXActivityType
    {
        int ID { get; }
        string Name { get; }
        string Description { get; }
        string Message { get; }
    }
    public interface IJTXStatus
    {
        int ID { get; }
        string Name { get; }
        string Description { get; }
    }
    public interface IJTXPriority
    {
        int Value { get; }
        string Name { get; }
        string Description { get; }
    }
    public interface IJTXNotificationType
    {
        string Type { get; }
        string GUID { get; }
        string SubjectTemplate { get; }
        string[] Subscribers { get; }
        void Subscribe(string email);
        void UnSubscribe(string email);
        void Store();
    }

    // The sets of configuration objects: Count, an index and a Reset/Next cursor.
    public interface IJTXUserSet { int Count { get; } IJTXUser this[int index] { get; } void Reset(); IJTXUser Next(); }
    public interface IJTXUserGroupSet { int Count { get; } IJTXUserGroup this[int index] { get; } void Reset(); IJTXUserGroup Next(); }
    public interface IJTXPrivilegeSet { int Count { get; } IJTXPrivilege this[int index] { get; } void Reset(); IJTXPrivilege Next(); }
    public interface IJTXActivityTypeSet { int Count { get; } IJTXActivityType this[int index] { get; } void Reset(); IJTXActivityType Next(); }
    public interface IJTXStatusSet { int Count { get; } IJTXStatus this[int index] { get; } void Reset(); IJTXStatus Next(); }
    public interface IJTXPrioritySet { int Count { get; } IJTXPriority this[int index] { get; } void Reset(); IJTXPriority Next(); }
    public interface IJTXNotificationTypeSet { int Count { get; } IJTXNotificationType this[int index] { get; } void Reset(); IJTXNotificationType Next(); }

    public interface IJTXJobManager
    {
        IJTXJob GetJob(int jobID);
        IJTXJobSet GetJobs(ref int[] jobIDs);
        IJTXJobSet GetJobs(int[] jobIDs);
        IJTXJobSet CloneJob(IJTXJob2 job, int copies, bool autoCommitWorkflow);
        void DeleteJob(int jobID, bool deleteHistory);
    }
    public interface IJTXJob
    {
        int ID { get; }
        string Name { get; set; }
        IJTXJobType JobType { get; }
        jtxAssignmentType AssignedType { get; set; }
        string AssignedTo { get; set; }
        int AddAttachment(string fileName, jtxFileStorageType storageType, string description);
        void LogJobAction(IJTXActivityType activityType, IPropertySet overrides, string comment);
        void RetrieveJobMXD(string fileName);
        string Description { get; set; }
        string OwnedBy { get; set; }
        string CreatedBy { get; }
        int ParentJob { get; set; }
        string VersionName { get; set; }
        string ParentVersion { get; set; }
        DateTime StartDate { get; set; }
        DateTime DueDate { get; set; }
        DateTime StartedDate { get; }
        DateTime EndDate { get; }
        IJTXPriority Priority { get; set; }
        IJTXStatus Status { get; set; }
        jtxJobStage Stage { get; }
        int[] ChildJobs { get; }
        IJTXAttachmentSet Attachments { get; }
        void DeleteAttachment(int attachmentID);
        bool VersionExists();
        Geodatabase.IVersion CreateVersion(Geodatabase.esriVersionAccess access);
        void Store();
        bool CanClose();
        void Close();
    }
    public interface IJTXJobSet { int Count { get; } IJTXJob this[int index] { get; } }
    public partial interface IJTXJobType
    {
        int ID { get; }
        string Name { get; }
        Carto.IMap AOIBaseMap { get; }
        IJTXMap JobMap { get; }
        string DefaultDescription { get; }
        string DefaultParentVersionName { get; }
        IJTXPriority DefaultPriority { get; }
        DateTime DefaultStartDate { get; }
        DateTime DefaultDueDate { get; }
        double DefaultJobDuration { get; }
    }
    /// <summary>A workflow (a job type's, or a job's own copy): its steps, the paths between them and its diagram.</summary>
    public interface IJTXWorkflowConfiguration
    {
        int ID { get; }
        string Name { get; }
        IJTXStep GetStep(int stepID);
        int[] GetAllSteps();
        IJTXPath[] GetPaths();
        IJTXPath AddPath(int fromStepID, int toStepID);
        void DeletePath(IJTXPath path);
        void DeleteStep(int stepID);
        /// <summary>The diagram's layout, as the diagram control writes it.</summary>
        string Layout { get; set; }
        void SaveModel();
    }
    /// <summary>A path from one step to the next, taken when the step's return code matches (none: the default path).</summary>
    public interface IJTXPath
    {
        int FromStepID { get; }
        int ToStepID { get; }
        int[] ReturnCodes { get; set; }
        string Operator { get; set; }
        string Name { get; set; }
        jtxAssignmentType AssignedType { get; set; }
        string AssignedTo { get; set; }
        int StatusID { get; set; }
        void Store();
    }

    public interface IJTXNotificationManager
    {
        IJTXNotification GetNotification(string type, IJTXJob job, IPropertySet overrides);
        void Send(IJTXNotification notification, IPropertySet overrides);
    }
    public interface IJTXNotification { }

    public interface IJTXDataWorkspaceName
    {
        string DatabaseID { get; }
        string Name { get; }
        string Version { get; }
    }
    public interface IJTXDatabaseSelector
    {
        bool DoModal(IJTXDatabase database, IJTXJob job, out IJTXDataWorkspaceName selectedWorkspace);
    }
}
