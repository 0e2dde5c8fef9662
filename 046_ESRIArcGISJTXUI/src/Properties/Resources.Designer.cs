namespace ESRI.ArcGIS.JTXUI.Properties
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "15.0.0.0")]
    [global::System.Diagnostics.DebuggerNonUserCodeAttribute()]
    internal class Resources
    {
        private static global::System.Resources.ResourceManager resourceMan;

        private static global::System.Globalization.CultureInfo resourceCulture;

        internal Resources()
        {
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    global::System.Resources.ResourceManager temp = new global::System.Resources.ResourceManager("ESRI.ArcGIS.JTXUI.Properties.Resources", typeof(Resources).Assembly);
                    resourceMan = temp;
                }
                return resourceMan;
            }
        }

        [global::System.ComponentModel.EditorBrowsableAttribute(global::System.ComponentModel.EditorBrowsableState.Advanced)]
        internal static global::System.Globalization.CultureInfo Culture
        {
            get { return resourceCulture; }
            set { resourceCulture = value; }
        }

        private static global::System.Drawing.Bitmap GetBitmap(string name)
        {
            object obj = ResourceManager.GetObject(name, resourceCulture);
            return ((global::System.Drawing.Bitmap)(obj));
        }

        internal static string AboutCaption { get { return ResourceManager.GetString("AboutCaption", resourceCulture); } }
        internal static string AboutTooltip { get { return ResourceManager.GetString("AboutTooltip", resourceCulture); } }
        internal static string ActivityType { get { return ResourceManager.GetString("ActivityType", resourceCulture); } }
        internal static global::System.Drawing.Bitmap ActivityType16 { get { return GetBitmap("ActivityType16"); } }
        internal static string ActivityTypes { get { return ResourceManager.GetString("ActivityTypes", resourceCulture); } }
        internal static string ActivityTypesFolder { get { return ResourceManager.GetString("ActivityTypesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap ActivityTypesFolder16 { get { return GetBitmap("ActivityTypesFolder16"); } }
        internal static string ActivityTypesRequired { get { return ResourceManager.GetString("ActivityTypesRequired", resourceCulture); } }
        internal static global::System.Drawing.Bitmap add_connection { get { return GetBitmap("add_connection"); } }
        internal static string AddActivityTypeCaption { get { return ResourceManager.GetString("AddActivityTypeCaption", resourceCulture); } }
        internal static string AddActivityTypeTooltip { get { return ResourceManager.GetString("AddActivityTypeTooltip", resourceCulture); } }
        internal static string AddCaption { get { return ResourceManager.GetString("AddCaption", resourceCulture); } }
        internal static string AddConnectionCaption { get { return ResourceManager.GetString("AddConnectionCaption", resourceCulture); } }
        internal static string AddConnectionTooltip { get { return ResourceManager.GetString("AddConnectionTooltip", resourceCulture); } }
        internal static string AddDataWorkspaceCaption { get { return ResourceManager.GetString("AddDataWorkspaceCaption", resourceCulture); } }
        internal static string AddDataWorkspaceTooltip { get { return ResourceManager.GetString("AddDataWorkspaceTooltip", resourceCulture); } }
        internal static string AddExtPropTableCaption { get { return ResourceManager.GetString("AddExtPropTableCaption", resourceCulture); } }
        internal static string AddExtPropTableTooltip { get { return ResourceManager.GetString("AddExtPropTableTooltip", resourceCulture); } }
        internal static string AddFeatureServiceDWCaption { get { return ResourceManager.GetString("AddFeatureServiceDWCaption", resourceCulture); } }
        internal static string AddFeatureServiceDWTooltip { get { return ResourceManager.GetString("AddFeatureServiceDWTooltip", resourceCulture); } }
        internal static string AddGroupCaption { get { return ResourceManager.GetString("AddGroupCaption", resourceCulture); } }
        internal static string AddGroupTooltip { get { return ResourceManager.GetString("AddGroupTooltip", resourceCulture); } }
        internal static string AddHoldTypeCaption { get { return ResourceManager.GetString("AddHoldTypeCaption", resourceCulture); } }
        internal static string AddHoldTypeTooltip { get { return ResourceManager.GetString("AddHoldTypeTooltip", resourceCulture); } }
        internal static string AddJobFilterCaption { get { return ResourceManager.GetString("AddJobFilterCaption", resourceCulture); } }
        internal static string AddJobFilterTooltip { get { return ResourceManager.GetString("AddJobFilterTooltip", resourceCulture); } }
        internal static string AddJobNotificationCaption { get { return ResourceManager.GetString("AddJobNotificationCaption", resourceCulture); } }
        internal static string AddJobNotificationTooltip { get { return ResourceManager.GetString("AddJobNotificationTooltip", resourceCulture); } }
        internal static string AddJobTypeCaption { get { return ResourceManager.GetString("AddJobTypeCaption", resourceCulture); } }
        internal static string AddJobTypeTooltip { get { return ResourceManager.GetString("AddJobTypeTooltip", resourceCulture); } }
        internal static string AddMapCaption { get { return ResourceManager.GetString("AddMapCaption", resourceCulture); } }
        internal static string AddMapTooltip { get { return ResourceManager.GetString("AddMapTooltip", resourceCulture); } }
        internal static string AddPriorityCaption { get { return ResourceManager.GetString("AddPriorityCaption", resourceCulture); } }
        internal static string AddPriorityTooltip { get { return ResourceManager.GetString("AddPriorityTooltip", resourceCulture); } }
        internal static string AddPrivilegeCaption { get { return ResourceManager.GetString("AddPrivilegeCaption", resourceCulture); } }
        internal static string AddPrivilegeTooltip { get { return ResourceManager.GetString("AddPrivilegeTooltip", resourceCulture); } }
        internal static string AddQueryCaption { get { return ResourceManager.GetString("AddQueryCaption", resourceCulture); } }
        internal static string AddQueryContainerCaption { get { return ResourceManager.GetString("AddQueryContainerCaption", resourceCulture); } }
        internal static string AddQueryContainerTooltip { get { return ResourceManager.GetString("AddQueryContainerTooltip", resourceCulture); } }
        internal static string AddQueryTooltip { get { return ResourceManager.GetString("AddQueryTooltip", resourceCulture); } }
        internal static string AddReportCaption { get { return ResourceManager.GetString("AddReportCaption", resourceCulture); } }
        internal static string AddReportTooltip { get { return ResourceManager.GetString("AddReportTooltip", resourceCulture); } }
        internal static string AddSpatialNotifRuleCaption { get { return ResourceManager.GetString("AddSpatialNotifRuleCaption", resourceCulture); } }
        internal static string AddSpatialNotifRuleTooltip { get { return ResourceManager.GetString("AddSpatialNotifRuleTooltip", resourceCulture); } }
        internal static string AddStatusTypeCaption { get { return ResourceManager.GetString("AddStatusTypeCaption", resourceCulture); } }
        internal static string AddStatusTypeTooltip { get { return ResourceManager.GetString("AddStatusTypeTooltip", resourceCulture); } }
        internal static string AddStepTypeCaption { get { return ResourceManager.GetString("AddStepTypeCaption", resourceCulture); } }
        internal static string AddStepTypeTooltip { get { return ResourceManager.GetString("AddStepTypeTooltip", resourceCulture); } }
        internal static string AddTAMWorkflowCaption { get { return ResourceManager.GetString("AddTAMWorkflowCaption", resourceCulture); } }
        internal static string AddTAMWorkflowTooltip { get { return ResourceManager.GetString("AddTAMWorkflowTooltip", resourceCulture); } }
        internal static string AddTooltip { get { return ResourceManager.GetString("AddTooltip", resourceCulture); } }
        internal static string AddUserCaption { get { return ResourceManager.GetString("AddUserCaption", resourceCulture); } }
        internal static string AddUserTooltip { get { return ResourceManager.GetString("AddUserTooltip", resourceCulture); } }
        internal static string AddWorkflowCaption { get { return ResourceManager.GetString("AddWorkflowCaption", resourceCulture); } }
        internal static string AddWorkflowTooltip { get { return ResourceManager.GetString("AddWorkflowTooltip", resourceCulture); } }
        internal static string AdminColumn { get { return ResourceManager.GetString("AdminColumn", resourceCulture); } }
        internal static string Administrator { get { return ResourceManager.GetString("Administrator", resourceCulture); } }
        internal static string AGOLSignin { get { return ResourceManager.GetString("AGOLSignin", resourceCulture); } }
        internal static string AGOLSignOut { get { return ResourceManager.GetString("AGOLSignOut", resourceCulture); } }
        internal static string AGOLUploadComplete { get { return ResourceManager.GetString("AGOLUploadComplete", resourceCulture); } }
        internal static string AliasColumn { get { return ResourceManager.GetString("AliasColumn", resourceCulture); } }
        internal static string AliasNotSpecified { get { return ResourceManager.GetString("AliasNotSpecified", resourceCulture); } }
        internal static string AllLicensesUsed { get { return ResourceManager.GetString("AllLicensesUsed", resourceCulture); } }
        internal static string AnotherAdminInstance { get { return ResourceManager.GetString("AnotherAdminInstance", resourceCulture); } }
        internal static string AOIAllowText { get { return ResourceManager.GetString("AOIAllowText", resourceCulture); } }
        internal static string AOINoSelectText { get { return ResourceManager.GetString("AOINoSelectText", resourceCulture); } }
        internal static string AOIWarnText { get { return ResourceManager.GetString("AOIWarnText", resourceCulture); } }
        internal static string AuthType { get { return ResourceManager.GetString("AuthType", resourceCulture); } }
        internal static string AuthTypeDB { get { return ResourceManager.GetString("AuthTypeDB", resourceCulture); } }
        internal static string AuthTypeIndiv { get { return ResourceManager.GetString("AuthTypeIndiv", resourceCulture); } }
        internal static string AuthTypeOS { get { return ResourceManager.GetString("AuthTypeOS", resourceCulture); } }
        internal static global::System.Drawing.Bitmap blank { get { return GetBitmap("blank"); } }
        internal static string CardinalityColumn { get { return ResourceManager.GetString("CardinalityColumn", resourceCulture); } }
        internal static string CardinalityLabelOneToMany { get { return ResourceManager.GetString("CardinalityLabelOneToMany", resourceCulture); } }
        internal static string CardinalityLabelOneToOne { get { return ResourceManager.GetString("CardinalityLabelOneToOne", resourceCulture); } }
        internal static string CategoryColumn { get { return ResourceManager.GetString("CategoryColumn", resourceCulture); } }
        internal static string ClearDatabase { get { return ResourceManager.GetString("ClearDatabase", resourceCulture); } }
        internal static string CloneJobQueryCaption { get { return ResourceManager.GetString("CloneJobQueryCaption", resourceCulture); } }
        internal static string CloneJobQueryName { get { return ResourceManager.GetString("CloneJobQueryName", resourceCulture); } }
        internal static string CloneJobQueryTooltip { get { return ResourceManager.GetString("CloneJobQueryTooltip", resourceCulture); } }
        internal static string CloneJobTypeCaption { get { return ResourceManager.GetString("CloneJobTypeCaption", resourceCulture); } }
        internal static string CloneJobTypeTooltip { get { return ResourceManager.GetString("CloneJobTypeTooltip", resourceCulture); } }
        internal static string CloneStepTypeCaption { get { return ResourceManager.GetString("CloneStepTypeCaption", resourceCulture); } }
        internal static string CloneStepTypeName { get { return ResourceManager.GetString("CloneStepTypeName", resourceCulture); } }
        internal static string CloneStepTypeTooltip { get { return ResourceManager.GetString("CloneStepTypeTooltip", resourceCulture); } }
        internal static string CloneWorkflowCaption { get { return ResourceManager.GetString("CloneWorkflowCaption", resourceCulture); } }
        internal static string CloneWorkflowName { get { return ResourceManager.GetString("CloneWorkflowName", resourceCulture); } }
        internal static string CloneWorkflowTooltip { get { return ResourceManager.GetString("CloneWorkflowTooltip", resourceCulture); } }
        internal static string ConfigFilter { get { return ResourceManager.GetString("ConfigFilter", resourceCulture); } }
        internal static string ConfigFilterBoth { get { return ResourceManager.GetString("ConfigFilterBoth", resourceCulture); } }
        internal static string ConfigureInArcMap { get { return ResourceManager.GetString("ConfigureInArcMap", resourceCulture); } }
        internal static string ConfirmDeleteDataWS { get { return ResourceManager.GetString("ConfirmDeleteDataWS", resourceCulture); } }
        internal static string ConfirmDeleteJobFilters { get { return ResourceManager.GetString("ConfirmDeleteJobFilters", resourceCulture); } }
        internal static string ConfirmDeleteReplicationNodes { get { return ResourceManager.GetString("ConfirmDeleteReplicationNodes", resourceCulture); } }
        internal static string ConfirmDeleteReport { get { return ResourceManager.GetString("ConfirmDeleteReport", resourceCulture); } }
        internal static string ConfirmDeleteTableRelationships { get { return ResourceManager.GetString("ConfirmDeleteTableRelationships", resourceCulture); } }
        internal static string ConfirmDeleteTAWorkflows { get { return ResourceManager.GetString("ConfirmDeleteTAWorkflows", resourceCulture); } }
        internal static string ConfirmDeletion { get { return ResourceManager.GetString("ConfirmDeletion", resourceCulture); } }
        internal static string ConfirmPackageImport { get { return ResourceManager.GetString("ConfirmPackageImport", resourceCulture); } }
        internal static string ConfirmSaveAs { get { return ResourceManager.GetString("ConfirmSaveAs", resourceCulture); } }
        internal static string ConflictMsgAOIBaseMap { get { return ResourceManager.GetString("ConflictMsgAOIBaseMap", resourceCulture); } }
        internal static string ConflictMsgJobTypeBaseMap { get { return ResourceManager.GetString("ConflictMsgJobTypeBaseMap", resourceCulture); } }
        internal static string ConflictMsgMapView { get { return ResourceManager.GetString("ConflictMsgMapView", resourceCulture); } }
        internal static string ConflictStatusConflict { get { return ResourceManager.GetString("ConflictStatusConflict", resourceCulture); } }
        internal static string ConflictStatusResolved { get { return ResourceManager.GetString("ConflictStatusResolved", resourceCulture); } }
        internal static string ConflictStatusUnresolvable { get { return ResourceManager.GetString("ConflictStatusUnresolvable", resourceCulture); } }
        internal static string ConflictTypeMapDocument { get { return ResourceManager.GetString("ConflictTypeMapDocument", resourceCulture); } }
        internal static string ConflictTypeMissingTable { get { return ResourceManager.GetString("ConflictTypeMissingTable", resourceCulture); } }
        internal static string ConflictTypeUnknown { get { return ResourceManager.GetString("ConflictTypeUnknown", resourceCulture); } }
        internal static string ConnectCaption { get { return ResourceManager.GetString("ConnectCaption", resourceCulture); } }
        internal static string Connecting { get { return ResourceManager.GetString("Connecting", resourceCulture); } }
        internal static string ConnectToDefaultCaption { get { return ResourceManager.GetString("ConnectToDefaultCaption", resourceCulture); } }
        internal static string ConnectToDefaultTooltip { get { return ResourceManager.GetString("ConnectToDefaultTooltip", resourceCulture); } }
        internal static string ConnectTooltip { get { return ResourceManager.GetString("ConnectTooltip", resourceCulture); } }
        internal static string ContinueDeleting { get { return ResourceManager.GetString("ContinueDeleting", resourceCulture); } }
        internal static string CopyOf { get { return ResourceManager.GetString("CopyOf", resourceCulture); } }
        internal static string CreatingWorkflowPackage { get { return ResourceManager.GetString("CreatingWorkflowPackage", resourceCulture); } }
        internal static string DatabaseColumn { get { return ResourceManager.GetString("DatabaseColumn", resourceCulture); } }
        internal static string DatabaseConfiguration { get { return ResourceManager.GetString("DatabaseConfiguration", resourceCulture); } }
        internal static string DatabasePrefix { get { return ResourceManager.GetString("DatabasePrefix", resourceCulture); } }
        internal static global::System.Drawing.Bitmap DatabaseServer16 { get { return GetBitmap("DatabaseServer16"); } }
        internal static global::System.Drawing.Bitmap DatabaseServerAdd16 { get { return GetBitmap("DatabaseServerAdd16"); } }
        internal static global::System.Drawing.Bitmap DatabaseServerBroken16 { get { return GetBitmap("DatabaseServerBroken16"); } }
        internal static global::System.Drawing.Bitmap DatabaseServersFolder16 { get { return GetBitmap("DatabaseServersFolder16"); } }
        internal static string DataFrames { get { return ResourceManager.GetString("DataFrames", resourceCulture); } }
        internal static global::System.Drawing.Bitmap dataworkspace_icon { get { return GetBitmap("dataworkspace_icon"); } }
        internal static string DataWorkspaceFolder { get { return ResourceManager.GetString("DataWorkspaceFolder", resourceCulture); } }
        internal static string DefaultExtPropTabName { get { return ResourceManager.GetString("DefaultExtPropTabName", resourceCulture); } }
        internal static string DefaultJobListFieldDesc { get { return ResourceManager.GetString("DefaultJobListFieldDesc", resourceCulture); } }
        internal static string DefaultLinkPropTabName { get { return ResourceManager.GetString("DefaultLinkPropTabName", resourceCulture); } }
        internal static string DefaultSuffix { get { return ResourceManager.GetString("DefaultSuffix", resourceCulture); } }
        internal static string DefaultTooLong { get { return ResourceManager.GetString("DefaultTooLong", resourceCulture); } }
        internal static string DeleteCaption { get { return ResourceManager.GetString("DeleteCaption", resourceCulture); } }
        internal static string DeleteTooltip { get { return ResourceManager.GetString("DeleteTooltip", resourceCulture); } }
        internal static string DeleteType { get { return ResourceManager.GetString("DeleteType", resourceCulture); } }
        internal static string DeleteTypes { get { return ResourceManager.GetString("DeleteTypes", resourceCulture); } }
        internal static string DelItemConfirm { get { return ResourceManager.GetString("DelItemConfirm", resourceCulture); } }
        internal static string DescriptionColumn { get { return ResourceManager.GetString("DescriptionColumn", resourceCulture); } }
        internal static string DisconnectCaption { get { return ResourceManager.GetString("DisconnectCaption", resourceCulture); } }
        internal static string DisconnectTooltip { get { return ResourceManager.GetString("DisconnectTooltip", resourceCulture); } }
        internal static string DisconnetedRepBrowseDescription { get { return ResourceManager.GetString("DisconnetedRepBrowseDescription", resourceCulture); } }
        internal static string DisjointOpCaption { get { return ResourceManager.GetString("DisjointOpCaption", resourceCulture); } }
        internal static string DisplayTypeDate { get { return ResourceManager.GetString("DisplayTypeDate", resourceCulture); } }
        internal static string DisplayTypeDomain { get { return ResourceManager.GetString("DisplayTypeDomain", resourceCulture); } }
        internal static string DisplayTypeFile { get { return ResourceManager.GetString("DisplayTypeFile", resourceCulture); } }
        internal static string DisplayTypeFolder { get { return ResourceManager.GetString("DisplayTypeFolder", resourceCulture); } }
        internal static string DisplayTypeGeographicDataset { get { return ResourceManager.GetString("DisplayTypeGeographicDataset", resourceCulture); } }
        internal static string DisplayTypeMultilevelTableList { get { return ResourceManager.GetString("DisplayTypeMultilevelTableList", resourceCulture); } }
        internal static string DisplayTypeTableList { get { return ResourceManager.GetString("DisplayTypeTableList", resourceCulture); } }
        internal static string DisplayTypeText { get { return ResourceManager.GetString("DisplayTypeText", resourceCulture); } }
        internal static string EditCaption { get { return ResourceManager.GetString("EditCaption", resourceCulture); } }
        internal static global::System.Drawing.Bitmap EditCopy16 { get { return GetBitmap("EditCopy16"); } }
        internal static global::System.Drawing.Bitmap EditPaste16 { get { return GetBitmap("EditPaste16"); } }
        internal static string EditTAWorkflow { get { return ResourceManager.GetString("EditTAWorkflow", resourceCulture); } }
        internal static string EditTooltip { get { return ResourceManager.GetString("EditTooltip", resourceCulture); } }
        internal static string EmbeddedMapDoc { get { return ResourceManager.GetString("EmbeddedMapDoc", resourceCulture); } }
        internal static string EndDateError { get { return ResourceManager.GetString("EndDateError", resourceCulture); } }
        internal static string Error { get { return ResourceManager.GetString("Error", resourceCulture); } }
        internal static string ErrorAddingUserAsAdmin { get { return ResourceManager.GetString("ErrorAddingUserAsAdmin", resourceCulture); } }
        internal static string ErrorAddToGroup { get { return ResourceManager.GetString("ErrorAddToGroup", resourceCulture); } }
        internal static string ErrorCopyObj { get { return ResourceManager.GetString("ErrorCopyObj", resourceCulture); } }
        internal static string ErrorDeleteRootContainer { get { return ResourceManager.GetString("ErrorDeleteRootContainer", resourceCulture); } }
        internal static string ErrorDeleteVersion { get { return ResourceManager.GetString("ErrorDeleteVersion", resourceCulture); } }
        internal static string ErrorDesktopBind { get { return ResourceManager.GetString("ErrorDesktopBind", resourceCulture); } }
        internal static string ErrorImportTemplate { get { return ResourceManager.GetString("ErrorImportTemplate", resourceCulture); } }
        internal static string ErrorInitializing { get { return ResourceManager.GetString("ErrorInitializing", resourceCulture); } }
        internal static string ErrorLicenseFailure { get { return ResourceManager.GetString("ErrorLicenseFailure", resourceCulture); } }
        internal static string ErrorLicenseInitialized { get { return ResourceManager.GetString("ErrorLicenseInitialized", resourceCulture); } }
        internal static string ErrorLicenseInUse { get { return ResourceManager.GetString("ErrorLicenseInUse", resourceCulture); } }
        internal static string ErrorLicenseInUseEngine { get { return ResourceManager.GetString("ErrorLicenseInUseEngine", resourceCulture); } }
        internal static string ErrorMapDocCopy { get { return ResourceManager.GetString("ErrorMapDocCopy", resourceCulture); } }
        internal static string ErrorMapDocSave { get { return ResourceManager.GetString("ErrorMapDocSave", resourceCulture); } }
        internal static string ErrorMapOpen { get { return ResourceManager.GetString("ErrorMapOpen", resourceCulture); } }
        internal static string ErrorNotLicensed { get { return ResourceManager.GetString("ErrorNotLicensed", resourceCulture); } }
        internal static string ErrorNotLicensedEngine { get { return ResourceManager.GetString("ErrorNotLicensedEngine", resourceCulture); } }
        internal static string ErrorNullNamingScheme { get { return ResourceManager.GetString("ErrorNullNamingScheme", resourceCulture); } }
        internal static string ErrorOpeningObject { get { return ResourceManager.GetString("ErrorOpeningObject", resourceCulture); } }
        internal static string ErrorOtherName { get { return ResourceManager.GetString("ErrorOtherName", resourceCulture); } }
        internal static string ErrorRelationshipExists { get { return ResourceManager.GetString("ErrorRelationshipExists", resourceCulture); } }
        internal static string ErrorRunningCommand { get { return ResourceManager.GetString("ErrorRunningCommand", resourceCulture); } }
        internal static string ErrorStoring { get { return ResourceManager.GetString("ErrorStoring", resourceCulture); } }
        internal static string ErrorStoringJobIDStart { get { return ResourceManager.GetString("ErrorStoringJobIDStart", resourceCulture); } }
        internal static string ErrorTabVisibility { get { return ResourceManager.GetString("ErrorTabVisibility", resourceCulture); } }
        internal static string ErrorUpdatingUserStore { get { return ResourceManager.GetString("ErrorUpdatingUserStore", resourceCulture); } }
        internal static string ErrorUploadingAGOLItem { get { return ResourceManager.GetString("ErrorUploadingAGOLItem", resourceCulture); } }
        internal static string ErrorWPKImport { get { return ResourceManager.GetString("ErrorWPKImport", resourceCulture); } }
        internal static string ExecutionTypeColumn { get { return ResourceManager.GetString("ExecutionTypeColumn", resourceCulture); } }
        internal static string ExitCaption { get { return ResourceManager.GetString("ExitCaption", resourceCulture); } }
        internal static string ExitTooltip { get { return ResourceManager.GetString("ExitTooltip", resourceCulture); } }
        internal static string Export { get { return ResourceManager.GetString("Export", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Export16 { get { return GetBitmap("Export16"); } }
        internal static string ExportCompleted { get { return ResourceManager.GetString("ExportCompleted", resourceCulture); } }
        internal static string ExportConfigCaption { get { return ResourceManager.GetString("ExportConfigCaption", resourceCulture); } }
        internal static string ExportConfigTooltip { get { return ResourceManager.GetString("ExportConfigTooltip", resourceCulture); } }
        internal static string ExportDatabaseCaption { get { return ResourceManager.GetString("ExportDatabaseCaption", resourceCulture); } }
        internal static string ExportDatabaseTooltip { get { return ResourceManager.GetString("ExportDatabaseTooltip", resourceCulture); } }
        internal static string ExportReadOnly { get { return ResourceManager.GetString("ExportReadOnly", resourceCulture); } }
        internal static string ExportSourceTextCannotBeEmpty { get { return ResourceManager.GetString("ExportSourceTextCannotBeEmpty", resourceCulture); } }
        internal static string ExportTooltip { get { return ResourceManager.GetString("ExportTooltip", resourceCulture); } }
        internal static string ExtendedPropertiesFolder { get { return ResourceManager.GetString("ExtendedPropertiesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap ExtendedPropertiesFolder16 { get { return GetBitmap("ExtendedPropertiesFolder16"); } }
        internal static global::System.Drawing.Bitmap FeatureService16 { get { return GetBitmap("FeatureService16"); } }
        internal static string FieldDescriptionSmall { get { return ResourceManager.GetString("FieldDescriptionSmall", resourceCulture); } }
        internal static string FieldOrder { get { return ResourceManager.GetString("FieldOrder", resourceCulture); } }
        internal static string FieldRequired { get { return ResourceManager.GetString("FieldRequired", resourceCulture); } }
        internal static string FileLabel { get { return ResourceManager.GetString("FileLabel", resourceCulture); } }
        internal static string FileNotFound { get { return ResourceManager.GetString("FileNotFound", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Filter16 { get { return GetBitmap("Filter16"); } }
        internal static global::System.Drawing.Bitmap FilterFolder16 { get { return GetBitmap("FilterFolder16"); } }
        internal static global::System.Drawing.Bitmap Folder16 { get { return GetBitmap("Folder16"); } }
        internal static global::System.Drawing.Bitmap FolderOpenState16 { get { return GetBitmap("FolderOpenState16"); } }
        internal static global::System.Drawing.Bitmap FolderWithGISData16 { get { return GetBitmap("FolderWithGISData16"); } }
        internal static string FullNameColumn { get { return ResourceManager.GetString("FullNameColumn", resourceCulture); } }
        internal static global::System.Drawing.Bitmap GenericAddGreen16 { get { return GetBitmap("GenericAddGreen16"); } }
        internal static global::System.Drawing.Bitmap GenericBlackDelete16 { get { return GetBitmap("GenericBlackDelete16"); } }
        internal static global::System.Drawing.Bitmap GenericBlueAdd16 { get { return GetBitmap("GenericBlueAdd16"); } }
        internal static global::System.Drawing.Bitmap GenericDeleteRed16 { get { return GetBitmap("GenericDeleteRed16"); } }
        internal static global::System.Drawing.Bitmap GenericOpen16 { get { return GetBitmap("GenericOpen16"); } }
        internal static global::System.Drawing.Bitmap GenericOptions16 { get { return GetBitmap("GenericOptions16"); } }
        internal static global::System.Drawing.Bitmap GenericRefresh16 { get { return GetBitmap("GenericRefresh16"); } }
        internal static global::System.Drawing.Bitmap GenericSave16 { get { return GetBitmap("GenericSave16"); } }
        internal static global::System.Drawing.Bitmap GenericWarning16 { get { return GetBitmap("GenericWarning16"); } }
        internal static global::System.Drawing.Bitmap GeodatabaseConnectionsFolder16 { get { return GetBitmap("GeodatabaseConnectionsFolder16"); } }
        internal static global::System.Drawing.Bitmap GeodatabaseConnectionSmall16 { get { return GetBitmap("GeodatabaseConnectionSmall16"); } }
        internal static string GeodatabaseFolder { get { return ResourceManager.GetString("GeodatabaseFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Groups16 { get { return GetBitmap("Groups16"); } }
        internal static string GroupsFilterDescriptionCol { get { return ResourceManager.GetString("GroupsFilterDescriptionCol", resourceCulture); } }
        internal static string GroupsFilterNameCol { get { return ResourceManager.GetString("GroupsFilterNameCol", resourceCulture); } }
        internal static string GroupsFolder { get { return ResourceManager.GetString("GroupsFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap GroupsFolder16 { get { return GetBitmap("GroupsFolder16"); } }
        internal static string HelpCaption { get { return ResourceManager.GetString("HelpCaption", resourceCulture); } }
        internal static global::System.Drawing.Bitmap HelpSystem16 { get { return GetBitmap("HelpSystem16"); } }
        internal static string HelpTooltip { get { return ResourceManager.GetString("HelpTooltip", resourceCulture); } }
        internal static string HoldType { get { return ResourceManager.GetString("HoldType", resourceCulture); } }
        internal static string HoldTypes { get { return ResourceManager.GetString("HoldTypes", resourceCulture); } }
        internal static string HoldTypesFolder { get { return ResourceManager.GetString("HoldTypesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap HoldTypesFolder16 { get { return GetBitmap("HoldTypesFolder16"); } }
        internal static string Import { get { return ResourceManager.GetString("Import", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Import16 { get { return GetBitmap("Import16"); } }
        internal static string ImportADCaption { get { return ResourceManager.GetString("ImportADCaption", resourceCulture); } }
        internal static string ImportADTooltip { get { return ResourceManager.GetString("ImportADTooltip", resourceCulture); } }
        internal static string ImportCompleted { get { return ResourceManager.GetString("ImportCompleted", resourceCulture); } }
        internal static string ImportConfigCaption { get { return ResourceManager.GetString("ImportConfigCaption", resourceCulture); } }
        internal static string ImportConfigTooltip { get { return ResourceManager.GetString("ImportConfigTooltip", resourceCulture); } }
        internal static string ImportConfigWarning { get { return ResourceManager.GetString("ImportConfigWarning", resourceCulture); } }
        internal static string ImportExportCaption { get { return ResourceManager.GetString("ImportExportCaption", resourceCulture); } }
        internal static string ImportFailed { get { return ResourceManager.GetString("ImportFailed", resourceCulture); } }
        internal static string ImportFileError { get { return ResourceManager.GetString("ImportFileError", resourceCulture); } }
        internal static string ImportNotValid { get { return ResourceManager.GetString("ImportNotValid", resourceCulture); } }
        internal static string ImportNotValid1 { get { return ResourceManager.GetString("ImportNotValid1", resourceCulture); } }
        internal static string ImportObjCaption { get { return ResourceManager.GetString("ImportObjCaption", resourceCulture); } }
        internal static string ImportObjTooltip { get { return ResourceManager.GetString("ImportObjTooltip", resourceCulture); } }
        internal static string ImportPkgCaption { get { return ResourceManager.GetString("ImportPkgCaption", resourceCulture); } }
        internal static string ImportPkgError { get { return ResourceManager.GetString("ImportPkgError", resourceCulture); } }
        internal static string ImportPkgTooltip { get { return ResourceManager.GetString("ImportPkgTooltip", resourceCulture); } }
        internal static string ImportSourceTextCannotBeEmpty { get { return ResourceManager.GetString("ImportSourceTextCannotBeEmpty", resourceCulture); } }
        internal static string InputMustBePackage { get { return ResourceManager.GetString("InputMustBePackage", resourceCulture); } }
        internal static string InstanceColumn { get { return ResourceManager.GetString("InstanceColumn", resourceCulture); } }
        internal static string InsufficientPermissionsJTX_DB { get { return ResourceManager.GetString("InsufficientPermissionsJTX_DB", resourceCulture); } }
        internal static string InUseColumn { get { return ResourceManager.GetString("InUseColumn", resourceCulture); } }
        internal static string InvalidCharactersJobType { get { return ResourceManager.GetString("InvalidCharactersJobType", resourceCulture); } }
        internal static string InvalidColumn { get { return ResourceManager.GetString("InvalidColumn", resourceCulture); } }
        internal static string InvalidConfigFile { get { return ResourceManager.GetString("InvalidConfigFile", resourceCulture); } }
        internal static string InvalidDataFormat { get { return ResourceManager.GetString("InvalidDataFormat", resourceCulture); } }
        internal static string InvalidDefault { get { return ResourceManager.GetString("InvalidDefault", resourceCulture); } }
        internal static string InvalidExtProp { get { return ResourceManager.GetString("InvalidExtProp", resourceCulture); } }
        internal static string InvalidFilePath { get { return ResourceManager.GetString("InvalidFilePath", resourceCulture); } }
        internal static string InvalidFilter { get { return ResourceManager.GetString("InvalidFilter", resourceCulture); } }
        internal static string InvalidJobID { get { return ResourceManager.GetString("InvalidJobID", resourceCulture); } }
        internal static string InvalidJobQuery { get { return ResourceManager.GetString("InvalidJobQuery", resourceCulture); } }
        internal static string InvalidMXDName { get { return ResourceManager.GetString("InvalidMXDName", resourceCulture); } }
        internal static string InvalidPortalUrl { get { return ResourceManager.GetString("InvalidPortalUrl", resourceCulture); } }
        internal static string InvalidPortalUsername { get { return ResourceManager.GetString("InvalidPortalUsername", resourceCulture); } }
        internal static string InvalidUrlFormat { get { return ResourceManager.GetString("InvalidUrlFormat", resourceCulture); } }
        internal static string InvalidUser { get { return ResourceManager.GetString("InvalidUser", resourceCulture); } }
        internal static string InvalidUsername { get { return ResourceManager.GetString("InvalidUsername", resourceCulture); } }
        internal static string ItemExists { get { return ResourceManager.GetString("ItemExists", resourceCulture); } }
        internal static string ItemExistsMessage { get { return ResourceManager.GetString("ItemExistsMessage", resourceCulture); } }
        internal static string ItemNotFound { get { return ResourceManager.GetString("ItemNotFound", resourceCulture); } }
        internal static string JobComponentsFolder { get { return ResourceManager.GetString("JobComponentsFolder", resourceCulture); } }
        internal static string JobDeletionDisabled { get { return ResourceManager.GetString("JobDeletionDisabled", resourceCulture); } }
        internal static string JobFiltersFolder { get { return ResourceManager.GetString("JobFiltersFolder", resourceCulture); } }
        internal static string JobIDMustBeNumeric { get { return ResourceManager.GetString("JobIDMustBeNumeric", resourceCulture); } }
        internal static global::System.Drawing.Bitmap JobNotification16 { get { return GetBitmap("JobNotification16"); } }
        internal static string JobNotificationsFolder { get { return ResourceManager.GetString("JobNotificationsFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap JobNotificationsFolder16 { get { return GetBitmap("JobNotificationsFolder16"); } }
        internal static string JobQuery { get { return ResourceManager.GetString("JobQuery", resourceCulture); } }
        internal static string JobTemplatesFolder { get { return ResourceManager.GetString("JobTemplatesFolder", resourceCulture); } }
        internal static string JobType { get { return ResourceManager.GetString("JobType", resourceCulture); } }
        internal static string JobTypeCaption { get { return ResourceManager.GetString("JobTypeCaption", resourceCulture); } }
        internal static string JobTypes { get { return ResourceManager.GetString("JobTypes", resourceCulture); } }
        internal static global::System.Drawing.Bitmap JobTypes16 { get { return GetBitmap("JobTypes16"); } }
        internal static string JobTypesFolder { get { return ResourceManager.GetString("JobTypesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap JobTypesFolder16 { get { return GetBitmap("JobTypesFolder16"); } }
        internal static string JobTypeTemplateMxd { get { return ResourceManager.GetString("JobTypeTemplateMxd", resourceCulture); } }

        internal static global::System.Drawing.Icon JTX_Config_Manager
        {
            get
            {
                object obj = ResourceManager.GetObject("JTX_Config_Manager", resourceCulture);
                return ((global::System.Drawing.Icon)(obj));
            }
        }

        internal static string JTXConfigMan { get { return ResourceManager.GetString("JTXConfigMan", resourceCulture); } }
        internal static string JTXConfigToolNotFound { get { return ResourceManager.GetString("JTXConfigToolNotFound", resourceCulture); } }
        internal static string JTXExtPropsFilterDesc { get { return ResourceManager.GetString("JTXExtPropsFilterDesc", resourceCulture); } }
        internal static string JTXExtPropsFilterName { get { return ResourceManager.GetString("JTXExtPropsFilterName", resourceCulture); } }
        internal static string JTXMapHidePreview { get { return ResourceManager.GetString("JTXMapHidePreview", resourceCulture); } }
        internal static string JTXMapShowPreview { get { return ResourceManager.GetString("JTXMapShowPreview", resourceCulture); } }
        internal static string LaunchAppError { get { return ResourceManager.GetString("LaunchAppError", resourceCulture); } }
        internal static string LicenseUnavailable { get { return ResourceManager.GetString("LicenseUnavailable", resourceCulture); } }
        internal static global::System.Drawing.Bitmap LinkMaps16 { get { return GetBitmap("LinkMaps16"); } }
        internal static string LinkMapsCaption { get { return ResourceManager.GetString("LinkMapsCaption", resourceCulture); } }
        internal static string LinkMapsTooltip { get { return ResourceManager.GetString("LinkMapsTooltip", resourceCulture); } }
        internal static string LoginAGOLTip { get { return ResourceManager.GetString("LoginAGOLTip", resourceCulture); } }
        internal static string MainMenuFile { get { return ResourceManager.GetString("MainMenuFile", resourceCulture); } }
        internal static string MainMenuHelp { get { return ResourceManager.GetString("MainMenuHelp", resourceCulture); } }
        internal static string MainMenuSettings { get { return ResourceManager.GetString("MainMenuSettings", resourceCulture); } }
        internal static string MainQueriesFolder { get { return ResourceManager.GetString("MainQueriesFolder", resourceCulture); } }
        internal static string ManageRepConnectedCol { get { return ResourceManager.GetString("ManageRepConnectedCol", resourceCulture); } }
        internal static string ManageRepLastSyncCol { get { return ResourceManager.GetString("ManageRepLastSyncCol", resourceCulture); } }
        internal static string ManageReplicationCaption { get { return ResourceManager.GetString("ManageReplicationCaption", resourceCulture); } }
        internal static string ManageReplicationTooltip { get { return ResourceManager.GetString("ManageReplicationTooltip", resourceCulture); } }
        internal static string ManageRepParentCol { get { return ResourceManager.GetString("ManageRepParentCol", resourceCulture); } }
        internal static string ManageRepPickFolderCol { get { return ResourceManager.GetString("ManageRepPickFolderCol", resourceCulture); } }
        internal static string ManageRepRepositoryNameCol { get { return ResourceManager.GetString("ManageRepRepositoryNameCol", resourceCulture); } }
        internal static string ManageRepServerURLCol { get { return ResourceManager.GetString("ManageRepServerURLCol", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Map16 { get { return GetBitmap("Map16"); } }
        internal static string MapDocFilter { get { return ResourceManager.GetString("MapDocFilter", resourceCulture); } }
        internal static string MapDocIsNotMapDoc { get { return ResourceManager.GetString("MapDocIsNotMapDoc", resourceCulture); } }
        internal static string MapDocNotPresent { get { return ResourceManager.GetString("MapDocNotPresent", resourceCulture); } }
        internal static string MapDocPassword { get { return ResourceManager.GetString("MapDocPassword", resourceCulture); } }
        internal static string MapDocReadonly { get { return ResourceManager.GetString("MapDocReadonly", resourceCulture); } }
        internal static string MapDocRestricted { get { return ResourceManager.GetString("MapDocRestricted", resourceCulture); } }
        internal static string MapInUse { get { return ResourceManager.GetString("MapInUse", resourceCulture); } }
        internal static string MapsFolder { get { return ResourceManager.GetString("MapsFolder", resourceCulture); } }
        internal static string MapXFilter { get { return ResourceManager.GetString("MapXFilter", resourceCulture); } }
        internal static string MethodNotImplemented { get { return ResourceManager.GetString("MethodNotImplemented", resourceCulture); } }
        internal static string MissingStatuses { get { return ResourceManager.GetString("MissingStatuses", resourceCulture); } }
        internal static string MissingTableConflictCreateError { get { return ResourceManager.GetString("MissingTableConflictCreateError", resourceCulture); } }
        internal static string MXDFileFilter { get { return ResourceManager.GetString("MXDFileFilter", resourceCulture); } }
        internal static string MXDFilter { get { return ResourceManager.GetString("MXDFilter", resourceCulture); } }
        internal static string NameColumn { get { return ResourceManager.GetString("NameColumn", resourceCulture); } }
        internal static string NeedStatuses { get { return ResourceManager.GetString("NeedStatuses", resourceCulture); } }
        internal static string No { get { return ResourceManager.GetString("No", resourceCulture); } }
        internal static string NoDataWorkspace { get { return ResourceManager.GetString("NoDataWorkspace", resourceCulture); } }
        internal static string NoDefaultDatabase { get { return ResourceManager.GetString("NoDefaultDatabase", resourceCulture); } }
        internal static string NoJTXDatabases { get { return ResourceManager.GetString("NoJTXDatabases", resourceCulture); } }
        internal static string NotContainsOpCaption { get { return ResourceManager.GetString("NotContainsOpCaption", resourceCulture); } }
        internal static global::System.Drawing.Bitmap NotificationFolder16 { get { return GetBitmap("NotificationFolder16"); } }
        internal static string NotificationsFolder { get { return ResourceManager.GetString("NotificationsFolder", resourceCulture); } }
        internal static string NotificationType { get { return ResourceManager.GetString("NotificationType", resourceCulture); } }
        internal static string NotificationTypes { get { return ResourceManager.GetString("NotificationTypes", resourceCulture); } }
        internal static string NotificationTypesRequired { get { return ResourceManager.GetString("NotificationTypesRequired", resourceCulture); } }
        internal static string NoWorkflow { get { return ResourceManager.GetString("NoWorkflow", resourceCulture); } }
        internal static string OpenMXD { get { return ResourceManager.GetString("OpenMXD", resourceCulture); } }
        internal static string OptionalDeleteSettings { get { return ResourceManager.GetString("OptionalDeleteSettings", resourceCulture); } }
        internal static string PackageNotFound { get { return ResourceManager.GetString("PackageNotFound", resourceCulture); } }
        internal static string Period { get { return ResourceManager.GetString("Period", resourceCulture); } }
        internal static string PostInstallUserFirstName { get { return ResourceManager.GetString("PostInstallUserFirstName", resourceCulture); } }
        internal static string PostInstallUserFullName { get { return ResourceManager.GetString("PostInstallUserFullName", resourceCulture); } }
        internal static string PostInstallUserLastName { get { return ResourceManager.GetString("PostInstallUserLastName", resourceCulture); } }
        internal static string Priorities { get { return ResourceManager.GetString("Priorities", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Priorities16 { get { return GetBitmap("Priorities16"); } }
        internal static string PrioritiesFolder { get { return ResourceManager.GetString("PrioritiesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap PrioritiesFolder16 { get { return GetBitmap("PrioritiesFolder16"); } }
        internal static string Priority { get { return ResourceManager.GetString("Priority", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Privilege16 { get { return GetBitmap("Privilege16"); } }
        internal static string Privileges { get { return ResourceManager.GetString("Privileges", resourceCulture); } }
        internal static string PrivilegesFolder { get { return ResourceManager.GetString("PrivilegesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap PrivilegesFolder16 { get { return GetBitmap("PrivilegesFolder16"); } }
        internal static string PrivilegesRequired { get { return ResourceManager.GetString("PrivilegesRequired", resourceCulture); } }
        internal static string ProgramColumn { get { return ResourceManager.GetString("ProgramColumn", resourceCulture); } }
        internal static string PropertiesCaption { get { return ResourceManager.GetString("PropertiesCaption", resourceCulture); } }
        internal static string PropertiesTooltip { get { return ResourceManager.GetString("PropertiesTooltip", resourceCulture); } }
        internal static string PublicQueriesFolder { get { return ResourceManager.GetString("PublicQueriesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap QueriesFolder16 { get { return GetBitmap("QueriesFolder16"); } }
        internal static string QueryFolder { get { return ResourceManager.GetString("QueryFolder", resourceCulture); } }
        internal static string QueryInvalid { get { return ResourceManager.GetString("QueryInvalid", resourceCulture); } }
        internal static string RefreshCaption { get { return ResourceManager.GetString("RefreshCaption", resourceCulture); } }
        internal static string RefreshTooltip { get { return ResourceManager.GetString("RefreshTooltip", resourceCulture); } }
        internal static global::System.Drawing.Bitmap ReplicaCreate16 { get { return GetBitmap("ReplicaCreate16"); } }
        internal static global::System.Drawing.Bitmap ReplicasManage16 { get { return GetBitmap("ReplicasManage16"); } }
        internal static global::System.Drawing.Bitmap ReplicaSynchronize16 { get { return GetBitmap("ReplicaSynchronize16"); } }
        internal static string ReplicationCreateNoParent { get { return ResourceManager.GetString("ReplicationCreateNoParent", resourceCulture); } }
        internal static string ReplicationCreateReplica { get { return ResourceManager.GetString("ReplicationCreateReplica", resourceCulture); } }
        internal static string ReplicationCreateReplicaFailure { get { return ResourceManager.GetString("ReplicationCreateReplicaFailure", resourceCulture); } }
        internal static string ReplicationCreateReplicaSuccess { get { return ResourceManager.GetString("ReplicationCreateReplicaSuccess", resourceCulture); } }
        internal static string ReplicationCreateReplicaWait { get { return ResourceManager.GetString("ReplicationCreateReplicaWait", resourceCulture); } }
        internal static string ReplicationDeleteNodeFailure { get { return ResourceManager.GetString("ReplicationDeleteNodeFailure", resourceCulture); } }
        internal static string ReplicationDeleteReplicationInfo { get { return ResourceManager.GetString("ReplicationDeleteReplicationInfo", resourceCulture); } }
        internal static string ReplicationFailedToFindTool { get { return ResourceManager.GetString("ReplicationFailedToFindTool", resourceCulture); } }
        internal static string ReplicationNoChild { get { return ResourceManager.GetString("ReplicationNoChild", resourceCulture); } }
        internal static string ReplicationNoNodes { get { return ResourceManager.GetString("ReplicationNoNodes", resourceCulture); } }
        internal static string ReplicationSyncNoParent { get { return ResourceManager.GetString("ReplicationSyncNoParent", resourceCulture); } }
        internal static string ReplicationSyncReplica { get { return ResourceManager.GetString("ReplicationSyncReplica", resourceCulture); } }
        internal static string ReplicationSyncReplicaFailure { get { return ResourceManager.GetString("ReplicationSyncReplicaFailure", resourceCulture); } }
        internal static string ReplicationSyncReplicaSuccess { get { return ResourceManager.GetString("ReplicationSyncReplicaSuccess", resourceCulture); } }
        internal static string ReplicationSyncReplicaWait { get { return ResourceManager.GetString("ReplicationSyncReplicaWait", resourceCulture); } }
        internal static string RepointedSelectionUnsupported { get { return ResourceManager.GetString("RepointedSelectionUnsupported", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Report16 { get { return GetBitmap("Report16"); } }
        internal static global::System.Drawing.Bitmap ReportFolder16 { get { return GetBitmap("ReportFolder16"); } }
        internal static string ReportsFolder { get { return ResourceManager.GetString("ReportsFolder", resourceCulture); } }
        internal static string RepositoryNameRequired { get { return ResourceManager.GetString("RepositoryNameRequired", resourceCulture); } }
        internal static global::System.Drawing.Bitmap RepresentationGlobalEffectsFolder16 { get { return GetBitmap("RepresentationGlobalEffectsFolder16"); } }
        internal static string RequireCodedValueDomain { get { return ResourceManager.GetString("RequireCodedValueDomain", resourceCulture); } }
        internal static string RetrieveAll { get { return ResourceManager.GetString("RetrieveAll", resourceCulture); } }
        internal static string RetrieveAllUniques { get { return ResourceManager.GetString("RetrieveAllUniques", resourceCulture); } }
        internal static string SavePendingChanges { get { return ResourceManager.GetString("SavePendingChanges", resourceCulture); } }
        internal static string SavePendingChangesCaption { get { return ResourceManager.GetString("SavePendingChangesCaption", resourceCulture); } }
        internal static string SecurityFolder { get { return ResourceManager.GetString("SecurityFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap SecurityFolder16 { get { return GetBitmap("SecurityFolder16"); } }
        internal static string SelectQueryFolder { get { return ResourceManager.GetString("SelectQueryFolder", resourceCulture); } }
        internal static string SendItemCaption { get { return ResourceManager.GetString("SendItemCaption", resourceCulture); } }
        internal static string SendItemCompleted { get { return ResourceManager.GetString("SendItemCompleted", resourceCulture); } }
        internal static string SendItemTooltip { get { return ResourceManager.GetString("SendItemTooltip", resourceCulture); } }
        internal static string SendTo { get { return ResourceManager.GetString("SendTo", resourceCulture); } }
        internal static string SendToExportCaption { get { return ResourceManager.GetString("SendToExportCaption", resourceCulture); } }
        internal static string SendToExportTooltip { get { return ResourceManager.GetString("SendToExportTooltip", resourceCulture); } }
        internal static string SendToSendItemTooltip { get { return ResourceManager.GetString("SendToSendItemTooltip", resourceCulture); } }
        internal static global::System.Drawing.Bitmap ServerArcGISLocalPublishTo16 { get { return GetBitmap("ServerArcGISLocalPublishTo16"); } }
        internal static string ServerColumn { get { return ResourceManager.GetString("ServerColumn", resourceCulture); } }
        internal static string ServerURLRequired { get { return ResourceManager.GetString("ServerURLRequired", resourceCulture); } }
        internal static string SetAsDefaultCaption { get { return ResourceManager.GetString("SetAsDefaultCaption", resourceCulture); } }
        internal static string SetAsDefaultTooltip { get { return ResourceManager.GetString("SetAsDefaultTooltip", resourceCulture); } }
        internal static string ShareCaption { get { return ResourceManager.GetString("ShareCaption", resourceCulture); } }
        internal static string ShareError { get { return ResourceManager.GetString("ShareError", resourceCulture); } }
        internal static string ShareTooltip { get { return ResourceManager.GetString("ShareTooltip", resourceCulture); } }
        internal static string SharingWorkflowPackage { get { return ResourceManager.GetString("SharingWorkflowPackage", resourceCulture); } }
        internal static string SimplePublishCaption { get { return ResourceManager.GetString("SimplePublishCaption", resourceCulture); } }
        internal static string SimplePublishTooltip { get { return ResourceManager.GetString("SimplePublishTooltip", resourceCulture); } }
        internal static global::System.Drawing.Bitmap SpatialNotification16 { get { return GetBitmap("SpatialNotification16"); } }
        internal static global::System.Drawing.Bitmap SpatialNotificationFolder16 { get { return GetBitmap("SpatialNotificationFolder16"); } }
        internal static string SpatNotifFolder { get { return ResourceManager.GetString("SpatNotifFolder", resourceCulture); } }
        internal static string SpecifyMapDoc { get { return ResourceManager.GetString("SpecifyMapDoc", resourceCulture); } }
        internal static string SpecifyMapUrl { get { return ResourceManager.GetString("SpecifyMapUrl", resourceCulture); } }
        internal static string SpecifyName { get { return ResourceManager.GetString("SpecifyName", resourceCulture); } }
        internal static string StateColumn { get { return ResourceManager.GetString("StateColumn", resourceCulture); } }
        internal static string Status { get { return ResourceManager.GetString("Status", resourceCulture); } }
        internal static string Statuses { get { return ResourceManager.GetString("Statuses", resourceCulture); } }
        internal static string StatusRequired { get { return ResourceManager.GetString("StatusRequired", resourceCulture); } }
        internal static global::System.Drawing.Bitmap StatusTypes16 { get { return GetBitmap("StatusTypes16"); } }
        internal static string StatusTypesFolder { get { return ResourceManager.GetString("StatusTypesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap StatusTypesFolder16 { get { return GetBitmap("StatusTypesFolder16"); } }
        internal static string StepType { get { return ResourceManager.GetString("StepType", resourceCulture); } }
        internal static string StepTypes { get { return ResourceManager.GetString("StepTypes", resourceCulture); } }
        internal static global::System.Drawing.Bitmap StepTypes16 { get { return GetBitmap("StepTypes16"); } }
        internal static string StepTypesFolder { get { return ResourceManager.GetString("StepTypesFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap StepTypesFolder16 { get { return GetBitmap("StepTypesFolder16"); } }
        internal static string SubjectColumn { get { return ResourceManager.GetString("SubjectColumn", resourceCulture); } }
        internal static string SupportedPlatformsColumn { get { return ResourceManager.GetString("SupportedPlatformsColumn", resourceCulture); } }
        internal static string SystemSettingsAddDomain { get { return ResourceManager.GetString("SystemSettingsAddDomain", resourceCulture); } }
        internal static string SystemSettingsCaution { get { return ResourceManager.GetString("SystemSettingsCaution", resourceCulture); } }
        internal static string SystemSettingsCommand { get { return ResourceManager.GetString("SystemSettingsCommand", resourceCulture); } }
        internal static string SystemSettingsRemoveDomain { get { return ResourceManager.GetString("SystemSettingsRemoveDomain", resourceCulture); } }
        internal static string SystemSettingsTitle { get { return ResourceManager.GetString("SystemSettingsTitle", resourceCulture); } }
        internal static string SystemSettingsToolTip { get { return ResourceManager.GetString("SystemSettingsToolTip", resourceCulture); } }
        internal static string SystemTablesVersioned { get { return ResourceManager.GetString("SystemTablesVersioned", resourceCulture); } }
        internal static string TableColumn { get { return ResourceManager.GetString("TableColumn", resourceCulture); } }
        internal static string TableListError { get { return ResourceManager.GetString("TableListError", resourceCulture); } }
        internal static global::System.Drawing.Bitmap TableOpen16 { get { return GetBitmap("TableOpen16"); } }
        internal static string TableOrder { get { return ResourceManager.GetString("TableOrder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap TableQuery16 { get { return GetBitmap("TableQuery16"); } }
        internal static global::System.Drawing.Bitmap TaskAssistantWorkflow16 { get { return GetBitmap("TaskAssistantWorkflow16"); } }
        internal static string TaskAssistantWorkflowFolder { get { return ResourceManager.GetString("TaskAssistantWorkflowFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap TaskAssistantWorkflowFolder16 { get { return GetBitmap("TaskAssistantWorkflowFolder16"); } }
        internal static global::System.Drawing.Bitmap TokenBuilder { get { return GetBitmap("TokenBuilder"); } }
        internal static string TokenTooltip { get { return ResourceManager.GetString("TokenTooltip", resourceCulture); } }
        internal static string UnableToConnectAGOL { get { return ResourceManager.GetString("UnableToConnectAGOL", resourceCulture); } }
        internal static string UnableToInitialize { get { return ResourceManager.GetString("UnableToInitialize", resourceCulture); } }
        internal static string UnableToUpgrade { get { return ResourceManager.GetString("UnableToUpgrade", resourceCulture); } }
        internal static string Undefined { get { return ResourceManager.GetString("Undefined", resourceCulture); } }
        internal static string UnspecifiedLicenseError { get { return ResourceManager.GetString("UnspecifiedLicenseError", resourceCulture); } }
        internal static string UploadToAGOL { get { return ResourceManager.GetString("UploadToAGOL", resourceCulture); } }
        internal static string UrlLabel { get { return ResourceManager.GetString("UrlLabel", resourceCulture); } }
        internal static string User { get { return ResourceManager.GetString("User", resourceCulture); } }
        internal static string UserCreatingUser { get { return ResourceManager.GetString("UserCreatingUser", resourceCulture); } }
        internal static string UserGroups { get { return ResourceManager.GetString("UserGroups", resourceCulture); } }
        internal static string UserIsNotAdmin { get { return ResourceManager.GetString("UserIsNotAdmin", resourceCulture); } }
        internal static string UsernameColumn { get { return ResourceManager.GetString("UsernameColumn", resourceCulture); } }
        internal static string UserPropertiesCaption { get { return ResourceManager.GetString("UserPropertiesCaption", resourceCulture); } }
        internal static string UserPropertiesTooltip { get { return ResourceManager.GetString("UserPropertiesTooltip", resourceCulture); } }
        internal static string Users { get { return ResourceManager.GetString("Users", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Users16 { get { return GetBitmap("Users16"); } }
        internal static string UsersFolder { get { return ResourceManager.GetString("UsersFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap UsersFolder16 { get { return GetBitmap("UsersFolder16"); } }
        internal static string View { get { return ResourceManager.GetString("View", resourceCulture); } }
        internal static global::System.Drawing.Bitmap WMX_Config_Splash { get { return GetBitmap("WMX_Config_Splash"); } }
        internal static string WMXSystemWorkspace { get { return ResourceManager.GetString("WMXSystemWorkspace", resourceCulture); } }
        internal static global::System.Drawing.Bitmap Workflow16 { get { return GetBitmap("Workflow16"); } }
        internal static string WorkflowCaption { get { return ResourceManager.GetString("WorkflowCaption", resourceCulture); } }
        internal static string WorkflowFilePathNotSpecified { get { return ResourceManager.GetString("WorkflowFilePathNotSpecified", resourceCulture); } }
        internal static string WorkflowFolder { get { return ResourceManager.GetString("WorkflowFolder", resourceCulture); } }
        internal static global::System.Drawing.Bitmap WorkflowFolder16 { get { return GetBitmap("WorkflowFolder16"); } }
        internal static string WorkflowNameAlreadyExists { get { return ResourceManager.GetString("WorkflowNameAlreadyExists", resourceCulture); } }
        internal static string WorkflowNameColumn { get { return ResourceManager.GetString("WorkflowNameColumn", resourceCulture); } }
        internal static string WorkflowPackageFilter { get { return ResourceManager.GetString("WorkflowPackageFilter", resourceCulture); } }
        internal static string WorkflowsDoNotMatch { get { return ResourceManager.GetString("WorkflowsDoNotMatch", resourceCulture); } }
        internal static string XMLFileFilter { get { return ResourceManager.GetString("XMLFileFilter", resourceCulture); } }
        internal static string XMLFilter { get { return ResourceManager.GetString("XMLFilter", resourceCulture); } }
        internal static string Yes { get { return ResourceManager.GetString("Yes", resourceCulture); } }
        internal static string YesToAll { get { return ResourceManager.GetString("YesToAll", resourceCulture); } }
    }
}
