// Stand-in for the workflow core (ESRI.ArcGIS.JTX): the interfaces and enums that the UI core (008, 011, 012, 014) names.
using System;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.JTX
{
    public interface IJTXJob2 : IJTXJob
    {
        DateTime CreatedDate { get; }
        IJTXDataWorkspaceName ActiveDatabase { get; }
        double PercentageComplete { get; }
        void SetActiveDatabase(string databaseID);
        void DeleteVersionEx(IWorkspace workspace, string databaseID, string versionName);
    }
    public interface IJTXJob3 : IJTXJob2 { }
    public interface IJTXJob4 : IJTXJob3
    {
        int GetPendingDays(bool bUseHolds);
        void AddAttachmentWithData(string fileName, IMemoryBlobStream data, string fileType, out int attachmentID);
        void Reopen();
        void RecreateWorkflow(bool autoCommitWorkflow);
    }
    public interface IJTXJob5 : IJTXJob4 { string UnavailableBy { get; } }
    public interface IJTXJob6 : IJTXJob5 { }
    public interface IJTXJob7 : IJTXJob6 { IGeometry LOIExtent { get; set; } }
    public partial interface IJTXJobType2 : IJTXJobType { bool CanDataWorkspaceChange { get; } }
    public interface IJTXJobType3 : IJTXJobType2 { string Category { get; } }
    public interface IJTXJobTypeAuxProperties { string GetProperty(string name); }
    public interface IJTXJobTypeShutdown { void ShutdownAOIBaseMap(); }
    public partial interface IJTXDatabase4 : IJTXDatabase2 { string RepositoryName { get; } }
    public interface IJTXDatabaseShutdown { void Shutdown(); }
    public interface IJTXDataWorkspaceNameSet { int Count { get; } IJTXDataWorkspaceName this[int index] { get; } }
    /// <summary>
    /// This stub declares no members, unlike the library's IJTXConfigurationManager, which gives
    /// access to configuration objects such as job types and users.
    /// </summary>
    public interface IJTXConfigurationManager { }
    public interface IJTXAttachment
    {
        int ID { get; }
        string FileName { get; }
        string Folder { get; }
        string Type { get; }
        jtxFileStorageType StoreType { get; }
        void Extract(string fileName);
    }
    public interface IJTXAttachment2 : IJTXAttachment { new IMemoryBlobStream Extract(); }
    public interface IJTXAttachmentSet { int Count { get; } IJTXAttachment this[int index] { get; } void Reset(); IJTXAttachment Next(); }
    public interface IJTXAuxProperties
    {
        string[] ContainerNames { get; }
        IJTXAuxRecordContainer GetRecordContainer(string name);
    }
    public interface IJTXAuxPropertiesConfig { IJTXAuxContainerConfigSet GetRelatedContainers(IJTXJobType jobType); }
    public partial interface IJTXAuxContainerConfig2
    {
        string TableName { get; }
        esriRelCardinality Cardinality { get; }
        string ForeignKeyField { get; }
        int Count { get; }
        string get_FieldName(int index);
        esriFieldType get_DataType(int index);
    }
    public interface IJTXAuxContainerConfigSet { int Count { get; } void Reset(); IJTXAuxContainerConfig2 Next(); }
    public interface IJTXAuxRecord
    {
        int Count { get; }
        object get_Data(int index);
        void set_Data(int index, object value);
        bool get_CanUpdate(int index);
        bool get_Required(int index);
        string get_PropName(int index);
        string get_PropAlias(int index);
        string get_Domain(int index);
        esriFieldType get_DataType(int index);
        int get_Length(int index);
        void Store();
    }
    public interface IJTXAuxRecord2 : IJTXAuxRecord
    {
        string get_TableListClass(int index);
        string get_TableListDisplayField(int index);
        string get_TableListStoreField(int index);
        jtxExtendedPropertiesDisplayType get_DisplayType(int index);
        string get_Filter(int index);
        int get_DisplayOrder(int index);
        object DisplayProperty { get; }
    }
    public interface IJTXAuxRecord3 : IJTXAuxRecord2 { bool get_UserVisible(int index); }
    public interface IJTXAuxRecordSet { int Count { get; } IJTXAuxRecord this[int index] { get; } }
    public interface IJTXAuxRecordContainer
    {
        string TableName { get; }
        string TableAlias { get; }
        esriRelCardinality RelationshipType { get; }
        IJTXAuxRecordSet GetRecords();
        IJTXAuxRecord CreateRecord();
        void DeleteRecord(IJTXAuxRecord record);
    }
    public interface IJTXAuxRecordContainerSchema
    {
        int Count { get; }
        int get_DisplayOrder(int index);
        jtxExtendedPropertiesDisplayType get_DisplayType(int index);
        string get_PropAlias(int index);
        bool get_Required(int index);
        int get_Length(int index);
        esriFieldType get_DataType(int index);
        string get_Domain(int index);
        string get_TableListClass(int index);
        string get_TableListDisplayField(int index);
        string get_TableListStoreField(int index);
        bool get_CanUpdate(int index);
    }
    public interface IJTXAuxRecordContainerSchema2 : IJTXAuxRecordContainerSchema { bool get_UserVisible(int index); }
    public interface IJTXJobDependencies
    {
        IJTXJobDependencySet GetAllDependencies(int jobID);
        IJTXJobDependencySet GetJobDependencies(int jobID);
        IJTXJobDependencySet GetDependenciesHeldOnJob(int jobID);
        void DeleteDependency(int dependencyID);
        IJTXJobDependency AddDependency(int jobID, jtxDependencyType heldOnType, int heldOnValue, int depJobID, jtxDependencyType depOnType, int depOnValue);
    }
    public interface IJTXJobDependency
    {
        int ID { get; }
        int JobID { get; }
        jtxDependencyType HeldOnType { get; }
        int HeldOnValue { get; }
        int DepJobID { get; }
        jtxDependencyType DepOnType { get; }
        int DepOnValue { get; }
    }
    public interface IJTXJobDependencySet { int Count { get; } IJTXJobDependency this[int index] { get; } }
    public interface IJTXJobHold
    {
        int ID { get; }
        IJTXHoldType Type { get; }
        DateTime HoldDate { get; }
        string HoldComments { get; }
        string ReleasedBy { get; }
        string ReleaseComments { get; set; }
        void Store();
    }
    public interface IJTXJobHolds
    {
        IJTXJobHoldSet Holds { get; }
        IJTXJobHoldSet InactiveHolds { get; }
        void ReleaseHold(IJTXJobHold hold);
        IJTXJobHold AddHold(IJTXHoldType holdType, string comments);
    }
    public interface IJTXHoldType { int ID { get; } string Name { get; } }
    public interface IJTXHoldTypeSet { int Count { get; } IJTXHoldType this[int index] { get; } }
    public interface IJTXJobHoldSet { int Count { get; } IJTXJobHold this[int index] { get; } }
    public interface IJTXQuery
    {
        string Tables { get; set; }
        string FieldNames { get; set; }
        string FieldDescriptions { get; set; }
        string WhereClause { get; set; }
        string OrderBy { get; set; }
        string EvaluateXML();
    }
    public interface IJTXQueryClauses { string SysWhereClause { get; set; } string UserWhereClause { get; set; } }
    public interface IJTXJobQuery : IJTXQuery
    {
        int ID { get; }
        string Name { get; set; }
        void Store();
    }
    public interface IJTXJobQuery2 : IJTXJobQuery { jtxQueryEditMode QueryEditMode { get; } }
    public interface IJTXJobQueryConfig
    {
        string Name { set; }
        string Tables { set; }
        string FieldNames { set; }
        string FieldDescriptions { set; }
        string OrderBy { set; }
        void Store();
    }
    public interface IJTXJobQueryConfig2 : IJTXJobQueryConfig { jtxQueryEditMode QueryEditMode { set; } }
    public interface IJTXJobQueryContainer
    {
        int ID { get; }
        string Name { get; set; }
        IJTXJobQueryContainer Parent { get; }
        IJTXJobQueryContainerSet SubContainers { get; }
        IJTXJobQuerySet Queries { get; }
        IJTXJobQueryContainer CreateSubContainer();
        void DeleteSubContainer(IJTXJobQueryContainer container);
        IJTXJobQuery CreateJobQuery();
        void DeleteJobQuery(IJTXJobQuery query);
        void Store();
    }
    public interface IJTXJobQueryContainerSet { int Count { get; } IJTXJobQueryContainer this[int index] { get; } }
    public interface IJTXJobQuerySet { int Count { get; } IJTXJobQuery this[int index] { get; } }
    public interface IJTXQueryTokenSettings { bool TokenParse { get; set; } }
    public partial interface IJTXReport { string Name { get; } string Title { get; } string GenerateFormattedReport(); }
    /// <summary>The variables a report asks for before it runs, and the values given to them.</summary>
    public interface IJTXReportVariables { IPropertySet ReportVariables { get; } IPropertySet ReportVariableValues { set; } }
    public interface IJTXReportQuery { string SysWhereClause { get; } string FieldNames { get; } }
    /// <summary>A step of a workflow: its options and assignment, kept by Store.</summary>
    public interface IJTXStep
    {
        int ID { get; }
        int StepID { get; }
        int StepTypeID { get; }
        bool Async { get; set; }
        bool AutoRun { get; set; }
        bool CanSpawnConcurrency { get; set; }
        bool CanSkip { get; set; }
        bool SelfCheck { get; set; }
        jtxAssignmentType AssignedType { get; set; }
        string AssignedTo { get; set; }
        void Store();
    }
    public interface IJTXStep2 : IJTXStep { int StepPercComplete { get; set; } }
    public interface IJTXStep3 : IJTXStep2 { string StepName { get; set; } }
    public interface IJTXStep4 : IJTXStep3
    {
        int StatusID { get; set; }
        double DefaultPercComplete { get; set; }
        string NotificationType { get; set; }
    }
    public partial interface IJTXStepType { int ID { get; } string Name { get; } bool Visible { get; } object[] Arguments { get; } }
    public interface IJTXStepType2 : IJTXStepType
    {
        string Description { get; }
        bool Visible { get; }
        jtxExecutionType ExecutionType { get; }
        string ProgramCalled { get; }
        object[] Arguments { get; }
        jtxStepDescriptionType StepDescriptionType { get; }
        string StepDescriptionHTML { get; }
        string StepDescriptionLink { get; }
        jtxStepTypeIndicator IndicatorShape { get; }
        jtxStepTypePlatform SupportedPlatform { get; }
    }
    public interface IJTXStepTypeEdit : IJTXStepType2
    {
        new string Name { get; set; }
        new string Description { get; set; }
        new bool Visible { get; set; }
        new jtxExecutionType ExecutionType { get; set; }
        new string ProgramCalled { get; set; }
        new object[] Arguments { get; set; }
        void Store();
    }
    public interface IJTXStepTypeEdit2 : IJTXStepTypeEdit
    {
        new jtxStepTypeIndicator IndicatorShape { get; set; }
        new jtxStepDescriptionType StepDescriptionType { get; set; }
        new string StepDescriptionHTML { get; set; }
        new string StepDescriptionLink { get; set; }
        new jtxStepTypePlatform SupportedPlatform { get; set; }
        void StoreFile(string fileName);
    }
    public interface IJTXCustomStep
    {
        void OnCreate(IJTXDatabase database);
        bool ValidateArguments(ref object[] args);
        string ArgumentDescriptions { get; }
        object[] InvokeEditor(int hWndParent, object[] args);
        int Execute(int jobID, int stepID, ref object[] argv, ref IJTXCustomStepFeedback ipFeedback);
    }
    public interface IJTXCustomStepSafe
    {
        void OnCreate(IJTXDatabase database);
        bool ValidateArguments(string[] args);
        string ArgumentDescriptions { get; }
        string[] InvokeEditor(int hWndParent, string[] args);
    }
    /// <summary>The progress of a job along its workflow: its current steps, which move on along the paths.</summary>
    public interface IJTXWorkflowExecution
    {
        int[] GetCurrentSteps();
        bool IsWorkflowCommitted { get; }
        void CommitWorkflow();
        bool IsStepStarted(int stepID);
        void MarkStepAsStarted(int stepID);
        IJTXExecuteInfo RunStep(int stepID);
        int[] MarkStepAsDone(int stepID);
    }
    public interface IJTXExecuteInfo { int ReturnCode { get; } }
    public partial interface IJTXTableRelationship { string TableName { get; } string LinkField { get; } }
    public interface IJTXTableRelationshipSet { int Count { get; } IJTXTableRelationship this[int index] { get; } }
    public interface IJTXTokenManager
    {
        IJTXDatabase Database { get; set; }
        IJTXJob Job { get; set; }
        string SourceText { get; set; }
        IJTXTokenParserSet Parsers { get; }
        string Parse();
    }
    public interface IJTXTokenParser2
    {
        string Caption { get; }
        void GetSupportedTokens2(IJTXDatabase database, out string[] tokens, out string[] descriptions);
    }
    public interface IJTXTokenParserSet { int Count { get; } IJTXTokenParser2 this[int index] { get; } }
    public interface IJTXWorkspaceLogin { string JTXUserName { get; } string UserName { get; } string Password { get; } }
    public interface IJTXLOIUtilities { bool DoesLOIOverlap(IJTXDatabase database, IGeometry loi, int jobTypeID, int jobID, out string overlappingJobs); }
    public interface IJTXRuntimeUtilities { object CoCreateObject(string clsid); }
    public interface IJTXSystemUtilities3 { string GetToolboxPath(); }
    public enum jtxJobStage { jtxJobStageDefining, jtxJobStageConfiguring, jtxJobStageWorking, jtxJobStageReviewing, jtxJobStageClosed, jtxJobStageSuspended, jtxJobStageArchived, jtxJobStageCompleted, jtxJSComplete = jtxJobStageClosed }
    public enum jtxStepDescriptionType { jtxStepDescriptionNone, jtxStepDescriptionHTML, jtxStepDescriptionURL, jtxStepDescriptionNoneLegacy, esriStepDescTypeError, esriStepDescNone = jtxStepDescriptionNone, esriStepDescEmbeddedHTML = jtxStepDescriptionHTML, esriStepDescURL = jtxStepDescriptionURL }
    public enum jtxStepTypeIndicator { jtxStepIndicatorRoundedRectangle, jtxStepIndicatorRectangle, jtxStepIndicatorOval, jtxStepIndicatorDiamond, jtxStepIndicatorParallelogram }
    public enum jtxExtendedPropertiesDisplayType
    {
        jtxExtendedPropTypeAuto, jtxExtendedPropTypeText, jtxExtendedPropTypeDate, jtxExtendedPropTypeDomain, jtxExtendedPropTypeFile, jtxExtendedPropTypeFolder,
        jtxExtendedPropTypeGxFile, jtxExtendedPropTypeTableList, jtxExtendedPropTypeMultipleTableList, jtxInteger,
        jtxString = jtxExtendedPropTypeText, jtxDate = jtxExtendedPropTypeDate, jtxCVDDomain = jtxExtendedPropTypeDomain, jtxFileEntry = jtxExtendedPropTypeFile,
        jtxFolderEntry = jtxExtendedPropTypeFolder, jtxGeoFileEntry = jtxExtendedPropTypeGxFile, jtxTableList = jtxExtendedPropTypeTableList, jtxMultilevelTableList = jtxExtendedPropTypeMultipleTableList
    }
    public enum jtxDependencyType { jtxDepTypeStep, jtxDepTypeStage, jtxDepTypeStatus }
    public enum jtxQueryEditMode { jtxQueryEditModeBasic, jtxQueryEditModeSQL }
    public enum esriJTXServiceDefinitionType { esriJTXUpload, esriJTXLocalFile, esriJTXOverwriteService }
    /// <summary>The message levels of the database log, as the first argument of IJTXDatabase.LogMessage.</summary>
    public static class esriJTXMessageClass { public const int esriJTXMessageClassError = 1, esriJTXMessageClassTrace = 5; }
}

namespace ESRI.ArcGIS.JTX
{
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("4B7C56C1-5C1B-4A1B-8C0E-0D6C5E3A1F01"), System.Runtime.InteropServices.CoClass(typeof(JTXTokenManagerClass))]
    public interface JTXTokenManager : IJTXTokenManager { }
    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("4B7C56C1-5C1B-4A1B-8C0E-0D6C5E3A1F02"), System.Runtime.InteropServices.CoClass(typeof(JTXUtilityClass))]
    public interface JTXUtility : IJTXRuntimeUtilities { }
}
