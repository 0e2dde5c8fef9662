/*
 * Static helpers for job handling: turning job IDs or job sets into job lists, loading a job,
 * sending notifications, logging job actions, setting a job's status from its stage, parsing an
 * XML query result into rows, and deleting job blob rows. Notification types, activity types and
 * statuses are looked up by name in ConfigurationCache, so the names passed in must match cached
 * configuration entries. The methods share no state of their own and can be called in any order.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using System.Windows.Forms;
using System.Xml;
using System.Xml.XPath;
using System.IO;

using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.GISClient;

namespace ESRI.ArcGIS.JTXUI
{
    public static class JobUtilities
    {
        #region Job Paging Methods

        /// <summary>
        /// Each ID is looked up in turn, and IDs for which GetJob returns null are dropped. The
        /// result keeps the input order, may be shorter than the input, and repeats a job if its ID
        /// is repeated.
        /// </summary>
        public static List<IJTXJob> ConvertJobIDsToJobs(IJTXJobManager ipJobManager, List<int> jobIDList)
        {
            List<IJTXJob> retList = new List<IJTXJob>();
            foreach (int jobID in jobIDList)
            {
                IJTXJob job = ipJobManager.GetJob(jobID);
                if (job != null)
                    retList.Add(job);
            }
            return retList;
        }

        // Convert an IJTXJobSet to a List; if a filter is given, only the jobs in it are converted
        public static List<IJTXJob> ConvertJobSetToJobList(this IJTXJobSet pJobSet, List<int> jobIDFilterList = null)
        {
            List<IJTXJob> jobList = new List<IJTXJob>();

            // A null set gives an empty list, not null.
            if (pJobSet == null)
                return jobList;

            for (int i = 0; i < pJobSet.Count; i++)
            {
                IJTXJob currentJob = pJobSet[i];
                // A null filter keeps every job, while an empty filter list keeps none.
                if (jobIDFilterList == null || jobIDFilterList.Contains(currentJob.ID))
                    jobList.Add(currentJob);
            }

            return jobList;
        }

        #endregion

        #region General Job Utility Methods
        /// <summary>
        /// Returns null when no database is given; otherwise it returns whatever the job manager's
        /// GetJob returns.
        /// </summary>
        public static IJTXJob LoadJob(IJTXDatabase ipDatabase, int jobID)
        {
            IJTXJob job = null;
            if (ipDatabase != null)
            {
                job = ipDatabase.JobManager.GetJob(jobID);
            }

            return job;
        }

        public static DateTime ConvertTimeToMidday(DateTime input)
        {
            // Date drops the time of day, so 23:59 and 00:01 on the same day both become 12:00 on
            // that day.
            DateTime date = input.Date;
            date = date.AddHours(12);
            return date;
        }

        public static void SendNotification(string strType, IJTXDatabase ipDatabase, IJTXJob ipJob, IPropertySet ipOverrides)
        {
            var notifications = ConfigurationCache.GetNotificationTypes();
            // Nothing is sent when the type name is not cached or the type has no subscribers;
            // ipDatabase is only used after both checks pass.
            if (notifications.ContainsKey(strType))
            {
                IJTXNotificationType notificationType = notifications[strType];

                if (notificationType.Subscribers.Length > 0)
                {
                    IJTXNotificationManager ipNotificationMgr = ipDatabase.NotificationManager;
                    IJTXNotification notification = ipNotificationMgr.GetNotification(notificationType.Type, ipJob, ipOverrides);
                    ipNotificationMgr.Send(notification, null);
                }
            }
        }

        public static void LogJobAction(IJTXDatabase ipDatabase, IJTXJob ipJob, string sActivityType, string sMessage, IPropertySet pOverrides)
        {
            // When the activity type name is unknown, nothing is written to the job's history; a
            // message is logged to the database instead.
            IJTXActivityType activity = ConfigurationCache.GetActivityType(sActivityType);
            if (activity != null)
                ipJob.LogJobAction(activity, pOverrides, sMessage);
            else
                ipDatabase.LogMessage(4, 1000, "Could not find activity type " + sActivityType);
        }

        private static IJTXStatus GetStatus(string statusName)
        {
            var statuses = ConfigurationCache.GetStatuses();
            // A missing status throws with the formatted MissingStatus resource rather than
            // returning null, so a misconfigured status name stops UpdateStatusOfJob.
            if (!statuses.ContainsKey(statusName))
                throw new Exception(string.Format(Resources.MissingStatus, statusName));

            return statuses[statusName];
        }

        public static void UpdateStatusOfJob(IJTXDatabase pDB, IJTXJob pJob, bool bStore)
        {
            IJTXStatus pStatus = null;
            IJTXConfigurationManager pConfigMgr = pDB.ConfigurationManager;

            var statuses = ConfigurationCache.GetStatuses();

            // Each of the five stages maps to one status name from the resources, and any other
            // stage leaves pStatus null so the job is left unchanged.
            switch (pJob.Stage)
            {
                case jtxJobStage.jtxJobStageDefining:
                    pStatus = GetStatus(Resources.StatusCreated);
                    break;
                case jtxJobStage.jtxJobStageConfiguring:
                    pStatus = GetStatus(Resources.StatusReadyToWork);
                    break;
                case jtxJobStage.jtxJobStageWorking:
                    pStatus = GetStatus(Resources.StatusWorking);
                    break;
                case jtxJobStage.jtxJobStageReviewing:
                    pStatus = GetStatus(Resources.StatusDoneWorking);
                    break;
                case jtxJobStage.jtxJobStageClosed:
                    pStatus = GetStatus(Resources.StatusClosed);
                    break;
                default:
                    break;
            }
            if (pStatus != null)
            {
                bool bStoreChange = true;
                // A job with no current status always receives the mapped status.
                if (pJob.Status != null)
                {
                    if (pJob.Status.ID == pStatus.ID)
                    {
                        // don't store, the status doesn't need to change
                        bStoreChange = false;
                    }
                }

                if (bStoreChange)
                {
                    pJob.Status = pStatus;
                    // With bStore false the new status exists only on the in-memory job, and the
                    // caller must call Store later.
                    if (bStore)
                        pJob.Store();
                }
            }
        }

        public static List<object[]> ParseJobQuery(string strXMLQueryResult)
        {
            List<object[]> retVal = new List<object[]>();
            XPathNavigator pCurrentNavigator = null, pChildNavigator = null;
            XPathNodeIterator pChildNodes;
            object[] pBuffer;
            int iIndex;

            // The XML is parsed with XmlResolver set to null, so external resources named in the
            // text are not resolved.
            XPathDocument xDoc = new XPathDocument(new XmlTextReader(new StringReader(strXMLQueryResult)) { XmlResolver = null });
            XPathNodeIterator pIterator = xDoc.CreateNavigator().Select("/RS/ROW");

            // Only ROW elements directly under a root RS element are read; a ROW with no children
            // adds no entry.
            while (pIterator.MoveNext())
            {
                pCurrentNavigator = pIterator.Current;
                if (pCurrentNavigator.HasChildren)
                {
                    // Only VALUE children with no namespace count, and Count sizes the buffer
                    // before iterating, so the buffer holds one string per VALUE in document
                    // order; <ROW><VALUE>7</VALUE><VALUE>x</VALUE></ROW> gives {"7","x"}.
                    pChildNodes = pCurrentNavigator.SelectChildren("VALUE", "");
                    pBuffer = new object[pChildNodes.Count];
                    iIndex = 0;
                    while (pChildNodes.MoveNext())
                    {
                        pChildNavigator = pChildNodes.Current;
                        pBuffer[iIndex++] = pChildNavigator.Value;
                    }

                    retVal.Add(pBuffer);
                }
            }
            return retVal;
        }

        public static void CleanUpJobBlob(IJTXDatabase pDatabase, int[] jobIDs)
        {
            try
            {
                // An empty array does nothing; a null array with a non-null database throws on
                // Length, which the catch below reports.
                if ((pDatabase != null) && jobIDs.Length > 0)
                {
                    IFeatureWorkspace ipFeatWksp = pDatabase.JTXWorkspace as IFeatureWorkspace;
                    IQueryFilter ipFilter = new QueryFilterClass();
                    bool first = true;
                    string whereClause = "JOBID IN (";
                    // Builds a comma-separated list, so IDs {3, 8} give "JOBID IN (3,8)".
                    foreach (int jobID in jobIDs)
                    {
                        if (!first)
                        {
                            whereClause += ",";
                        }
                        else
                        {
                            first = false;
                        }
                        whereClause += jobID.ToString();
                    }
                    whereClause += ")";
                    // The job blob table name is qualified through the database before it is
                    // opened.
                    ITable pTable = ipFeatWksp.OpenTable(pDatabase.QualifyDatasetName(Constants.JTX_TABLE_JOB_BLOB));
                    ipFilter.WhereClause = whereClause;
                    // Every matching row is removed in a single call.
                    pTable.DeleteSearchedRows(ipFilter);
                }
            }
            catch (Exception e)
            {
                // Any failure is shown in a message box and then swallowed, so the caller is never
                // told that the delete failed.
                MessageBox.Show(e.Message);
            }
        }
        #endregion
    }
}
