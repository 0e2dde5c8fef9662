using System.ComponentModel;
using System.Drawing;
using System.Globalization;
using System.Resources;

namespace ESRI.ArcGIS.JTXUI.Commands.Properties
{
    /// <summary>
    /// The commands' strings and images (Properties/Resources.resx).
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCode("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0")]
    [System.Diagnostics.DebuggerNonUserCode]
    internal class Resources
    {
        private static ResourceManager resourceMan;
        private static CultureInfo resourceCulture;

        internal Resources()
        {
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                    resourceMan = new ResourceManager("ESRI.ArcGIS.JTXUI.Commands.Properties.Resources", typeof(Resources).Assembly);
                return resourceMan;
            }
        }

        [EditorBrowsable(EditorBrowsableState.Advanced)]
        internal static CultureInfo Culture
        {
            get { return resourceCulture; }
            set { resourceCulture = value; }
        }

        internal static Bitmap ChangeAssignment16 { get { return (Bitmap)ResourceManager.GetObject("ChangeAssignment16", resourceCulture); } }
        internal static Bitmap CreateChildJob16 { get { return (Bitmap)ResourceManager.GetObject("CreateChildJob16", resourceCulture); } }
        internal static Bitmap DisplayRelationshipViewer16 { get { return (Bitmap)ResourceManager.GetObject("DisplayRelationshipViewer16", resourceCulture); } }
        internal static Bitmap ExecuteStep16 { get { return (Bitmap)ResourceManager.GetObject("ExecuteStep16", resourceCulture); } }
        internal static Bitmap MarkAsComplete16 { get { return (Bitmap)ResourceManager.GetObject("MarkAsComplete16", resourceCulture); } }
        internal static Bitmap ParentChildJobs16 { get { return (Bitmap)ResourceManager.GetObject("ParentChildJobs16", resourceCulture); } }
        internal static Bitmap RecreateWorkflow16 { get { return (Bitmap)ResourceManager.GetObject("RecreateWorkflow16", resourceCulture); } }
        internal static Bitmap ZoomToFullExtentB16 { get { return (Bitmap)ResourceManager.GetObject("ZoomToFullExtentB16", resourceCulture); } }
        internal static Bitmap cmd_clone_job { get { return (Bitmap)ResourceManager.GetObject("cmd_clone_job", resourceCulture); } }
        internal static Bitmap cmd_close_job { get { return (Bitmap)ResourceManager.GetObject("cmd_close_job", resourceCulture); } }
        internal static Bitmap cmd_create_job { get { return (Bitmap)ResourceManager.GetObject("cmd_create_job", resourceCulture); } }
        internal static Bitmap cmd_find_job { get { return (Bitmap)ResourceManager.GetObject("cmd_find_job", resourceCulture); } }
        internal static Bitmap cmd_find_related_jobs { get { return (Bitmap)ResourceManager.GetObject("cmd_find_related_jobs", resourceCulture); } }
        internal static Bitmap cmd_subscribe { get { return (Bitmap)ResourceManager.GetObject("cmd_subscribe", resourceCulture); } }
        internal static Bitmap cmd_update_user { get { return (Bitmap)ResourceManager.GetObject("cmd_update_user", resourceCulture); } }
        internal static Bitmap redo { get { return (Bitmap)ResourceManager.GetObject("redo", resourceCulture); } }
        internal static Bitmap refresh16 { get { return (Bitmap)ResourceManager.GetObject("refresh16", resourceCulture); } }
        internal static Bitmap save { get { return (Bitmap)ResourceManager.GetObject("save", resourceCulture); } }
        internal static Bitmap saveall { get { return (Bitmap)ResourceManager.GetObject("saveall", resourceCulture); } }
        internal static Bitmap undo { get { return (Bitmap)ResourceManager.GetObject("undo", resourceCulture); } }
        internal static string Cancel { get { return ResourceManager.GetString("Cancel", resourceCulture); } }
        internal static string CannotFindDBAlias { get { return ResourceManager.GetString("CannotFindDBAlias", resourceCulture); } }
        internal static string CaptionAbout { get { return ResourceManager.GetString("CaptionAbout", resourceCulture); } }
        internal static string CaptionAssignSelectedJobs { get { return ResourceManager.GetString("CaptionAssignSelectedJobs", resourceCulture); } }
        internal static string CaptionAutoFitWorkflow { get { return ResourceManager.GetString("CaptionAutoFitWorkflow", resourceCulture); } }
        internal static string CaptionAutoSelectCurrentStep { get { return ResourceManager.GetString("CaptionAutoSelectCurrentStep", resourceCulture); } }
        internal static string CaptionCheckOffCurrentStep { get { return ResourceManager.GetString("CaptionCheckOffCurrentStep", resourceCulture); } }
        internal static string CaptionCloneJob { get { return ResourceManager.GetString("CaptionCloneJob", resourceCulture); } }
        internal static string CaptionCloseJob { get { return ResourceManager.GetString("CaptionCloseJob", resourceCulture); } }
        internal static string CaptionCreateChildJobs { get { return ResourceManager.GetString("CaptionCreateChildJobs", resourceCulture); } }
        internal static string CaptionCreateJobs { get { return ResourceManager.GetString("CaptionCreateJobs", resourceCulture); } }
        internal static string CaptionExit { get { return ResourceManager.GetString("CaptionExit", resourceCulture); } }
        internal static string CaptionExportJobToFile { get { return ResourceManager.GetString("CaptionExportJobToFile", resourceCulture); } }
        internal static string CaptionExportTransactions { get { return ResourceManager.GetString("CaptionExportTransactions", resourceCulture); } }
        internal static string CaptionFindDepJobs { get { return ResourceManager.GetString("CaptionFindDepJobs", resourceCulture); } }
        internal static string CaptionFindJobs { get { return ResourceManager.GetString("CaptionFindJobs", resourceCulture); } }
        internal static string CaptionHelp { get { return ResourceManager.GetString("CaptionHelp", resourceCulture); } }
        internal static string CaptionNewChildJob { get { return ResourceManager.GetString("CaptionNewChildJob", resourceCulture); } }
        internal static string CaptionNewJob { get { return ResourceManager.GetString("CaptionNewJob", resourceCulture); } }
        internal static string CaptionQueryExpression { get { return ResourceManager.GetString("CaptionQueryExpression", resourceCulture); } }
        internal static string CaptionRecreateWorkflow { get { return ResourceManager.GetString("CaptionRecreateWorkflow", resourceCulture); } }
        internal static string CaptionRedo { get { return ResourceManager.GetString("CaptionRedo", resourceCulture); } }
        internal static string CaptionRefreshJobs { get { return ResourceManager.GetString("CaptionRefreshJobs", resourceCulture); } }
        internal static string CaptionReopenClosedJob { get { return ResourceManager.GetString("CaptionReopenClosedJob", resourceCulture); } }
        internal static string CaptionRunCurrentStep { get { return ResourceManager.GetString("CaptionRunCurrentStep", resourceCulture); } }
        internal static string CaptionSave { get { return ResourceManager.GetString("CaptionSave", resourceCulture); } }
        internal static string CaptionSaveAll { get { return ResourceManager.GetString("CaptionSaveAll", resourceCulture); } }
        internal static string CaptionSaveResults { get { return ResourceManager.GetString("CaptionSaveResults", resourceCulture); } }
        internal static string CaptionSearchJobs { get { return ResourceManager.GetString("CaptionSearchJobs", resourceCulture); } }
        internal static string CaptionSetDatabaseLogin { get { return ResourceManager.GetString("CaptionSetDatabaseLogin", resourceCulture); } }
        internal static string CaptionShowChildJobs { get { return ResourceManager.GetString("CaptionShowChildJobs", resourceCulture); } }
        internal static string CaptionSubscribe { get { return ResourceManager.GetString("CaptionSubscribe", resourceCulture); } }
        internal static string CaptionUndo { get { return ResourceManager.GetString("CaptionUndo", resourceCulture); } }
        internal static string CaptionUpdateUserInfo { get { return ResourceManager.GetString("CaptionUpdateUserInfo", resourceCulture); } }
        internal static string CaptionViewRelationships { get { return ResourceManager.GetString("CaptionViewRelationships", resourceCulture); } }
        internal static string ChangeDatabaseCaption { get { return ResourceManager.GetString("ChangeDatabaseCaption", resourceCulture); } }
        internal static string ChangeDatabaseDesc { get { return ResourceManager.GetString("ChangeDatabaseDesc", resourceCulture); } }
        internal static string ChangeDatabaseTo { get { return ResourceManager.GetString("ChangeDatabaseTo", resourceCulture); } }
        internal static string ChildJobs { get { return ResourceManager.GetString("ChildJobs", resourceCulture); } }
        internal static string CloseJobCaption { get { return ResourceManager.GetString("CloseJobCaption", resourceCulture); } }
        internal static string CloseJobSaveWarning { get { return ResourceManager.GetString("CloseJobSaveWarning", resourceCulture); } }
        internal static string CloseJobWarning { get { return ResourceManager.GetString("CloseJobWarning", resourceCulture); } }
        internal static string CloseMultipleJobWarning { get { return ResourceManager.GetString("CloseMultipleJobWarning", resourceCulture); } }
        internal static string Complete { get { return ResourceManager.GetString("Complete", resourceCulture); } }
        internal static string Complete2 { get { return ResourceManager.GetString("Complete2", resourceCulture); } }
        internal static string Elipse { get { return ResourceManager.GetString("Elipse", resourceCulture); } }
        internal static string EmailNotSet { get { return ResourceManager.GetString("EmailNotSet", resourceCulture); } }
        internal static string Error { get { return ResourceManager.GetString("Error", resourceCulture); } }
        internal static string ErrorAssigningJob { get { return ResourceManager.GetString("ErrorAssigningJob", resourceCulture); } }
        internal static string ErrorSaving { get { return ResourceManager.GetString("ErrorSaving", resourceCulture); } }
        internal static string ErrorUpdatingSubscribers { get { return ResourceManager.GetString("ErrorUpdatingSubscribers", resourceCulture); } }
        internal static string Export { get { return ResourceManager.GetString("Export", resourceCulture); } }
        internal static string ExportCompleted { get { return ResourceManager.GetString("ExportCompleted", resourceCulture); } }
        internal static string ExportFilter { get { return ResourceManager.GetString("ExportFilter", resourceCulture); } }
        internal static string FieldDescriptions { get { return ResourceManager.GetString("FieldDescriptions", resourceCulture); } }
        internal static string FieldDescriptionsDependentJobs { get { return ResourceManager.GetString("FieldDescriptionsDependentJobs", resourceCulture); } }
        internal static string InsufficientPermissionsJTX_DB { get { return ResourceManager.GetString("InsufficientPermissionsJTX_DB", resourceCulture); } }
        internal static string InvalidQuery { get { return ResourceManager.GetString("InvalidQuery", resourceCulture); } }
        internal static string JobAlreadyClosed { get { return ResourceManager.GetString("JobAlreadyClosed", resourceCulture); } }
        internal static string JobClosed { get { return ResourceManager.GetString("JobClosed", resourceCulture); } }
        internal static string JobCreated { get { return ResourceManager.GetString("JobCreated", resourceCulture); } }
        internal static string LabelAssignTo { get { return ResourceManager.GetString("LabelAssignTo", resourceCulture); } }
        internal static string LabelFields { get { return ResourceManager.GetString("LabelFields", resourceCulture); } }
        internal static string LabelJobType { get { return ResourceManager.GetString("LabelJobType", resourceCulture); } }
        internal static string LabelNumberOfJobs { get { return ResourceManager.GetString("LabelNumberOfJobs", resourceCulture); } }
        internal static string LabelWhereClause { get { return ResourceManager.GetString("LabelWhereClause", resourceCulture); } }
        internal static string Multiple { get { return ResourceManager.GetString("Multiple", resourceCulture); } }
        internal static string NoChildJobs { get { return ResourceManager.GetString("NoChildJobs", resourceCulture); } }
        internal static string NumJobsCreated { get { return ResourceManager.GetString("NumJobsCreated", resourceCulture); } }
        internal static string NumJobsFound { get { return ResourceManager.GetString("NumJobsFound", resourceCulture); } }
        internal static string OK { get { return ResourceManager.GetString("OK", resourceCulture); } }
        internal static string PromptSetEmail { get { return ResourceManager.GetString("PromptSetEmail", resourceCulture); } }
        internal static string RecreateWorkflowComment { get { return ResourceManager.GetString("RecreateWorkflowComment", resourceCulture); } }
        internal static string RecreateWorkflowConfirm { get { return ResourceManager.GetString("RecreateWorkflowConfirm", resourceCulture); } }
        internal static string RecreateWorkflowConfirmTitle { get { return ResourceManager.GetString("RecreateWorkflowConfirmTitle", resourceCulture); } }
        internal static string RecreateWorkflowDoneWorking { get { return ResourceManager.GetString("RecreateWorkflowDoneWorking", resourceCulture); } }
        internal static string RecreateWorkflowNotAssigned { get { return ResourceManager.GetString("RecreateWorkflowNotAssigned", resourceCulture); } }
        internal static string RecreateWorkflowUnavailableJobs { get { return ResourceManager.GetString("RecreateWorkflowUnavailableJobs", resourceCulture); } }
        internal static string Run { get { return ResourceManager.GetString("Run", resourceCulture); } }
        internal static string Run2 { get { return ResourceManager.GetString("Run2", resourceCulture); } }
        internal static string SelectJobType { get { return ResourceManager.GetString("SelectJobType", resourceCulture); } }
        internal static string SystemTablesVersioned { get { return ResourceManager.GetString("SystemTablesVersioned", resourceCulture); } }
        internal static string TipAutoFitWorkflow { get { return ResourceManager.GetString("TipAutoFitWorkflow", resourceCulture); } }
        internal static string TipAutoSelectCurrentStep { get { return ResourceManager.GetString("TipAutoSelectCurrentStep", resourceCulture); } }
        internal static string TipCloneJob { get { return ResourceManager.GetString("TipCloneJob", resourceCulture); } }
        internal static string TipExportJobToFile { get { return ResourceManager.GetString("TipExportJobToFile", resourceCulture); } }
        internal static string TipFindJobs { get { return ResourceManager.GetString("TipFindJobs", resourceCulture); } }
        internal static string TipHelp { get { return ResourceManager.GetString("TipHelp", resourceCulture); } }
        internal static string TipNewChildJob { get { return ResourceManager.GetString("TipNewChildJob", resourceCulture); } }
        internal static string TipNewJob { get { return ResourceManager.GetString("TipNewJob", resourceCulture); } }
        internal static string TipRecreateWorkflow { get { return ResourceManager.GetString("TipRecreateWorkflow", resourceCulture); } }
        internal static string TipRedo { get { return ResourceManager.GetString("TipRedo", resourceCulture); } }
        internal static string TipRefreshJob { get { return ResourceManager.GetString("TipRefreshJob", resourceCulture); } }
        internal static string TipReopenClosedJob { get { return ResourceManager.GetString("TipReopenClosedJob", resourceCulture); } }
        internal static string TipSave { get { return ResourceManager.GetString("TipSave", resourceCulture); } }
        internal static string TipSaveAll { get { return ResourceManager.GetString("TipSaveAll", resourceCulture); } }
        internal static string TipTogglePaneVisibility { get { return ResourceManager.GetString("TipTogglePaneVisibility", resourceCulture); } }
        internal static string TipUndo { get { return ResourceManager.GetString("TipUndo", resourceCulture); } }
        internal static string TipViewRelationships { get { return ResourceManager.GetString("TipViewRelationships", resourceCulture); } }
        internal static string TogglePaneCaption { get { return ResourceManager.GetString("TogglePaneCaption", resourceCulture); } }
        internal static string TogglePaneDesc { get { return ResourceManager.GetString("TogglePaneDesc", resourceCulture); } }
        internal static string UnableCloseJob { get { return ResourceManager.GetString("UnableCloseJob", resourceCulture); } }
        internal static string UnableCloseUnavailableJob { get { return ResourceManager.GetString("UnableCloseUnavailableJob", resourceCulture); } }
        internal static string UnableCloseUnavailableJobs { get { return ResourceManager.GetString("UnableCloseUnavailableJobs", resourceCulture); } }
        internal static string UnableToReopenJob { get { return ResourceManager.GetString("UnableToReopenJob", resourceCulture); } }
        internal static string UnableToUpdate { get { return ResourceManager.GetString("UnableToUpdate", resourceCulture); } }
        internal static string UserNotRegistered2 { get { return ResourceManager.GetString("UserNotRegistered2", resourceCulture); } }
        internal static string Warning { get { return ResourceManager.GetString("Warning", resourceCulture); } }
        internal static string WarningExportTransactions { get { return ResourceManager.GetString("WarningExportTransactions", resourceCulture); } }
    }
}
