using System;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Forwards workflow XML operations to the shared common library without adding any logic.
    /// Database access, commits and failures all come from that library.
    /// </summary>
    public static class WorkflowUtilities
    {
        public static void CopyWorkflowXML(IJTXDatabase pDatabase, IJTXJob pJob)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.WorkflowUtilities.CopyWorkflowXML(pDatabase, pJob);
        }

        public static string GetWorkflowXML(IJTXDatabase pDatabase, IJTXJobType m_pJobType)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.WorkflowUtilities.GetWorkflowXML(pDatabase, m_pJobType);
        }

        /// <summary>
        /// Replaces the workflow ID and step ID within the xml generated for a workflow.  
        /// This is used so that the restored jobs from a backup / restore point into the current workflow
        /// </summary>
        public static void ReplaceIDsInWorkflow(IJTXWorkflowConfiguration pWorkflowConfigOld, int lStepIDOld, IJTXWorkflowConfiguration pWorkflowConfigNew, int lStepIDNew, ref string blobStr)
        {
            // The string is passed by ref, so the caller's blob is replaced with whatever the
            // shared routine writes back.
            ESRI.ArcGIS.JTX.CommonUtilities.WorkflowUtilities.ReplaceIDsInWorkflow(pWorkflowConfigOld, lStepIDOld, pWorkflowConfigNew, lStepIDNew, ref blobStr);
        }

        /// <summary>
        /// Regenerate the WorkflowXML for a given Job Type if modified in Workflow Manager
        /// Only the active workflow should be saved.
        /// </summary>
        public static void GenerateWorkflowXML(IJTXDatabase pDatabase, IJTXJobType pJobType, IJTXJobSet pJobs)
        {
            // This overload works on a job type and a job set. The other overload works on a base
            // job and a single job.
            ESRI.ArcGIS.JTX.CommonUtilities.WorkflowUtilities.GenerateWorkflowXML(pDatabase, pJobType, pJobs);
        }

        /// <summary>
        /// Regenerate the WorkflowXML for a given job only if the job is base job.
        /// </summary>
        public static void GenerateWorkflowXML(IJTXDatabase pDatabase, IJTXJob pBaseJob, IJTXJob pJob)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.WorkflowUtilities.GenerateWorkflowXML(pDatabase, pBaseJob, pJob);
        }

        /// <summary>
        /// Returns the shared library's result for this database unchanged.
        /// </summary>
        public static bool AutoCommitWorkflow(IJTXDatabase pDB)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.WorkflowUtilities.AutoCommitWorkflow(pDB);
        }
    }
}
