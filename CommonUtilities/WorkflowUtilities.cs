using System;
using System.Text;
using System.Text.RegularExpressions;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    /// <summary>
    /// The workflow XML of job types (table JTX_TABLE_JOB_TYPE_BLOB) and of jobs (JTX_TABLE_JOB_BLOB) in the
    /// workflow database.
    /// </summary>
    public static class WorkflowUtilities
    {
        private static ITable OpenTable(IJTXDatabase pDatabase, string strTable)
        {
            return ((IFeatureWorkspace)pDatabase.JTXWorkspace).OpenTable(pDatabase.QualifyDatasetName(strTable));
        }

        /// <summary>The row whose key field holds the ID; a new one when bCreate and there is none.</summary>
        private static IRow GetRow(ITable ipTable, string strKeyField, int id, bool bCreate)
        {
            IQueryFilter ipFilter = new QueryFilterClass();
            ipFilter.WhereClause = strKeyField + " = " + id;
            IRow ipRow = ipTable.Search(ipFilter, false).NextRow();
            if (ipRow == null && bCreate)
            {
                ipRow = ipTable.CreateRow();
                ipRow.set_Value(ipTable.FindField(strKeyField), id);
            }
            return ipRow;
        }

        public static string GetWorkflowXML(IJTXDatabase pDatabase, IJTXJobType m_pJobType)
        {
            ITable ipTable = OpenTable(pDatabase, Constants.JTX_TABLE_JOB_TYPE_BLOB);
            IRow ipRow = GetRow(ipTable, Constants.FIELD_JOBTYPEID, m_pJobType.ID, false);
            if (ipRow == null)
                return "";
            object value = ipRow.get_Value(ipTable.FindField(Constants.FIELD_JOBTYPE_BLOB));
            return value is byte[] bytes ? Encoding.UTF8.GetString(bytes) : Convert.ToString(value);
        }

        private static void SetJobWorkflowXML(IJTXDatabase pDatabase, IJTXJob pJob, string strXML)
        {
            ITable ipTable = OpenTable(pDatabase, Constants.JTX_TABLE_JOB_BLOB);
            IRow ipRow = GetRow(ipTable, Constants.FIELD_JOBID, pJob.ID, true);
            ipRow.set_Value(ipTable.FindField(Constants.FIELD_JOB_BLOB), Encoding.UTF8.GetBytes(strXML));
            ipRow.Store();
        }

        /// <summary>Gives the job the workflow XML of its job type.</summary>
        public static void CopyWorkflowXML(IJTXDatabase pDatabase, IJTXJob pJob)
        {
            SetJobWorkflowXML(pDatabase, pJob, GetWorkflowXML(pDatabase, pJob.JobType));
        }

        /// <summary>Gives each job of the set the job type's workflow XML.</summary>
        public static void GenerateWorkflowXML(IJTXDatabase pDatabase, IJTXJobType pJobType, IJTXJobSet pJobs)
        {
            string strXML = GetWorkflowXML(pDatabase, pJobType);
            for (int i = 0; i < pJobs.Count; i++)
                SetJobWorkflowXML(pDatabase, pJobs[i], strXML);
        }

        /// <summary>Regenerates the job's workflow XML only when the job is the base job.</summary>
        public static void GenerateWorkflowXML(IJTXDatabase pDatabase, IJTXJob pBaseJob, IJTXJob pJob)
        {
            if (pBaseJob.ID == pJob.ID)
                CopyWorkflowXML(pDatabase, pJob);
        }

        /// <summary>Points the workflow ID and the step ID in the XML at the new workflow and step.</summary>
        public static void ReplaceIDsInWorkflow(IJTXWorkflowConfiguration pWorkflowConfigOld, int lStepIDOld, IJTXWorkflowConfiguration pWorkflowConfigNew, int lStepIDNew, ref string blobStr)
        {
            blobStr = Regex.Replace(blobStr, "(WorkflowID\\s*=\\s*\")" + pWorkflowConfigOld.ID + "\"", "${1}" + pWorkflowConfigNew.ID + "\"");
            blobStr = Regex.Replace(blobStr, "(StepID\\s*=\\s*\")" + lStepIDOld + "\"", "${1}" + lStepIDNew + "\"");
        }

        /// <summary>The database's AUTO_COMMIT_WORKFLOW setting.</summary>
        public static bool AutoCommitWorkflow(IJTXDatabase pDB)
        {
            return "TRUE".Equals((pDB.ConfigurationManager as IJTXConfigurationProperties)?.GetProperty(Constants.JTX_PROPERTY_AUTO_COMMIT_WORKFLOW), StringComparison.OrdinalIgnoreCase);
        }
    }
}
