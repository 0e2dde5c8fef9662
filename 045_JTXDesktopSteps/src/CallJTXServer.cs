/*
 * Wraps a remote replication web service for the desktop JTX API. Most methods build a new
 * WMXSO_WMServer proxy for the given URL, attach a JTXCaller naming the current user, call one
 * service operation and adapt its result. State shared across calls is limited to the replication
 * timeout, read once from the local machine registry in the constructor, and the optional log
 * passed to InitializeLogging, which can be set before or between calls. Export, import and node
 * retrieval send failures to the step feedback and the log and then rethrow; delete and cleanup
 * swallow errors and return -1.
 */
using System;
using System.Linq;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.ArcMapUI;
using System.Xml.Serialization;
using ESRI.ArcGIS.Geoprocessing;

using System.Runtime.InteropServices;
using JTXDesktopSteps.JTXServer;
using JTXDesktopSteps.Properties;

using Microsoft.Win32;

namespace JTXDesktopSteps
{
    /// <summary>
    /// Fixed COM class identity under which this class is registered and created.
    /// </summary>
    [Guid("6C65F707-F590-4192-9158-378786101A34")]
    public class CallJTXServer : IJTXCallJTXServer
    {
        #region COM Registration Function(s)
        /// <summary>
        /// COM registration hooks; both bodies are empty, so registration adds nothing beyond the
        /// standard COM entries.
        /// </summary>
        [ComRegisterFunction()]
        private static void Reg(string regKey)
        {
        }

        [ComUnregisterFunction()]
        private static void Unreg(string regKey)
        {
        }
        #endregion

        #region Member variables
        /// <summary>
        /// Fallback timeout, used when the registry has no readable value; it is assigned to each
        /// proxy's Timeout.
        /// </summary>
        private const int DEFAULT_REPLICATION_TIMEOUT = 18000000;
        /// <summary>
        /// Level passed to LogMessage from the catch blocks; LOG_MSG_DEBUG is the level used for
        /// the progress messages around each service call.
        /// </summary>
        private const int LOG_MSG_ERROR = 3;
        private const int LOG_MSG_DEBUG = 5;
        private const int LOG_REVISION = 1000;

        /// <summary>
        /// Stays null until InitializeLogging is called, so every log call below is guarded by a
        /// null check and logging is simply skipped without it.
        /// </summary>
        IJTXLogUtilities m_ipLog = null;
        int m_replicationTimeout = DEFAULT_REPLICATION_TIMEOUT;

        #endregion Member variables

        #region constructors
        /// <summary>
        /// Reads the timeout once per instance: a missing key keeps the default, and a missing
        /// value (null unboxed to int) or a value not stored as an integer throws, which the catch
        /// turns back into the default.
        /// </summary>
        public CallJTXServer()
        {
            try
            {
                RegistryKey rk = Registry.LocalMachine.OpenSubKey(Constants.LOCALMACHINE_JTX_KEY);
                if (rk == null)
                    return;

                m_replicationTimeout = (int)rk.GetValue(Constants.REPLICATION_TIMEOUT_KEY);
            }
            catch (Exception)
            {
                m_replicationTimeout = DEFAULT_REPLICATION_TIMEOUT;
            }
        }

        #endregion constructors

        #region IJTXCallJTXServer Members

        /// <summary>
        /// Replaces any earlier log; passing null turns logging off again.
        /// </summary>
        public void InitializeLogging(IJTXLogUtilities pLog)
        {
            m_ipLog = pLog;
        }

        /// <summary>
        /// Returns an empty string, without contacting the server, when the URL is null or empty;
        /// otherwise returns the service's export text, whose length is logged.
        /// </summary>
        public string ExportDatabase(string strServerURL, IJTXCustomStepFeedback ipFeedback)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return "";

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;
            wmxservice.Timeout = m_replicationTimeout; //set the timeout according to what the user has specified

            JTXCaller caller = new JTXCaller();
            // The JTX system user is preferred; when it comes back null or empty the Windows login
            // name is sent instead, so the caller always carries some username.
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);
            if (String.IsNullOrEmpty(caller.Username))
                caller.Username = System.Environment.UserName;

            String retVal = "";
            try
            {
                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer exporting database from " + strServerURL +
                        ", sending username = " + caller.Username + ", timeout = " + m_replicationTimeout);

                retVal = wmxservice.ExportDatabase(caller);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer finished exporting database from " + strServerURL +
                        ", return JXL length is = " + retVal.Length);
            }
            catch (Exception ex)
            {
                // The feedback sink is optional; the exception text is reported as an informative
                // message before being logged as an error.
                if (ipFeedback != null)
                    ipFeedback.AddMessage(jtxCustomStepMessageType.jtxStepMsgInformative, ex.Message);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_ERROR, LOG_REVISION, "CallJTXServer failed to export database from " + strServerURL + ", caught exception: " + ex.Message);
                // Converts the exception to its HRESULT and throws a new exception built from that
                // code, so callers get an HRESULT-based error rather than the original exception
                // object.
                System.Runtime.InteropServices.Marshal.ThrowExceptionForHR(System.Runtime.InteropServices.Marshal.GetHRForException(ex)); 
            }

            return retVal;
        }

        /// <summary>
        /// Same flow as ExportDatabase but asks the service only for changes since dtSince, which
        /// is also written into the log messages.
        /// </summary>
        public string ExportDatabaseSince(string strServerURL, DateTime dtSince, IJTXCustomStepFeedback ipFeedback)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return "";

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;
            wmxservice.Timeout = m_replicationTimeout; //set the timeout according to what the user has specified

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);
            if (String.IsNullOrEmpty(caller.Username))
                caller.Username = System.Environment.UserName;

            String retVal = "";
            try
            {
                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer exporting database from " + strServerURL +
                        " since " + dtSince.ToString() + ", sending username = " + caller.Username + ", timeout = " + m_replicationTimeout);

                retVal = wmxservice.ExportDatabaseSince(dtSince, caller);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer finished exporting since database from " + strServerURL +
                        ", return JXL length is = " + retVal.Length);
            }
            catch (Exception ex)
            {
                if (ipFeedback != null)
                    ipFeedback.AddMessage(jtxCustomStepMessageType.jtxStepMsgInformative, ex.Message);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_ERROR, LOG_REVISION, "CallJTXServer failed to export database since " + dtSince.ToString() + "from " + strServerURL + ", caught exception: " + ex.Message);
                // Rethrows the caught exception object after feedback and logging, so the failure
                // still reaches the caller.
                throw ex;
            }

            return retVal;
        }

        /// <summary>
        /// Returns DateTime.MinValue without contacting the server when the URL is null or empty;
        /// bMerge and the JXL text are passed to the service unchanged.
        /// </summary>
        public System.DateTime ImportDatabase(string strServerURL, bool bMerge, string strJXL, IJTXCustomStepFeedback ipFeedback)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return System.DateTime.MinValue;

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;
            wmxservice.Timeout = m_replicationTimeout; //set the timeout according to what the user has specified

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);
            if (String.IsNullOrEmpty(caller.Username))
                caller.Username = System.Environment.UserName;

            DateTime dtResult = System.DateTime.MinValue;
            DateTime dtUTC = dtResult.ToUniversalTime(); 
            try
            {
                // strJXL.Length is read here inside the try, so a null JXL fails at this point and
                // goes through the catch path.
                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer:ImportDatabase importing JXL of length " + strJXL.Length + "into " + strServerURL +
                        ", Merge = " + bMerge.ToString() + ", timeout = " + m_replicationTimeout);
                dtResult = wmxservice.ImportDatabase(bMerge, strJXL, caller);
                // ToUniversalTime leaves a value whose Kind is Utc unchanged and treats Local or
                // Unspecified values as local time, so the returned time is in UTC.
                dtUTC = dtResult.ToUniversalTime();

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer:ImportDatabase finished importing the JXL into " + strServerURL + "dtResult (UTC) = " + dtUTC.ToString());
            }
            catch (Exception ex)
            {
                if (ipFeedback != null)
                    ipFeedback.AddMessage(jtxCustomStepMessageType.jtxStepMsgInformative, ex.Message);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_ERROR, LOG_REVISION, "CallJTXServer:ImportDatabase failed importing JXL of length " + strJXL.Length + "into " + strServerURL +
                       ", caught exception = " + ex.Message + ", JXL is: " );

                throw ex;
            }
            return dtUTC;
        }

        /// <summary>
        /// Returns 0 for an empty URL, the service's count otherwise, and -1 for any failure;
        /// errors here are neither logged nor reported to feedback.
        /// </summary>
        public int DeleteReplicationInfo(string strServerURL)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return 0;

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;
            wmxservice.Timeout = m_replicationTimeout; //set the timeout according to what the user has specified

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);
            if (String.IsNullOrEmpty(caller.Username))
                caller.Username = System.Environment.UserName;

            int retVal = 0;
            try
            {
                retVal = wmxservice.DeleteReplicationInfo(caller);
            }
            catch (Exception)
            {
                retVal = -1;
            }

            return retVal;
        }

        /// <summary>
        /// Returns null for an empty URL; otherwise converts the service's node array into a
        /// desktop JTXReplicationNodeSet, in the same order as the array.
        /// </summary>
        public ESRI.ArcGIS.JTX.IJTXReplicationNodeSet GetReplicationNodes(string strServerURL, IJTXCustomStepFeedback ipFeedback)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return null;

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;
            wmxservice.Timeout = m_replicationTimeout; //set the timeout according to what the user has specified

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);
            if (String.IsNullOrEmpty(caller.Username))
                caller.Username = System.Environment.UserName;

            // prepare the data to return
            ESRI.ArcGIS.JTX.IJTXReplicationNodeSet retVal = null;

            try
            {
                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer:GetReplicationNodes retrieiving replication nodes from " + strServerURL);

                // get the array of replication nodes
                JTXServer.JTXReplicationNode[] replicationNodes = wmxservice.GetReplicationNodes(caller);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_DEBUG, LOG_REVISION, "CallJTXServer:GetReplicationNodes Finished retrieiving " + replicationNodes.GetLength(0) + " nodes..");

                // create the replication node set
                retVal = new ESRI.ArcGIS.JTX.JTXReplicationNodeSet();

                // The new set is filled through its edit interface, while the read interface is
                // what gets returned.
                ESRI.ArcGIS.JTX.IJTXReplicationNodeSetEdit setEdit = (ESRI.ArcGIS.JTX.IJTXReplicationNodeSetEdit)retVal;

                // loop through the node array and convert them to node sets
                foreach (JTXServer.JTXReplicationNode node in replicationNodes)
                {
                    // Each service node is copied field by field into a new desktop node through
                    // its edit interface, then cast back to the read interface and added to the
                    // set.
                    ESRI.ArcGIS.JTX.IJTXReplicationNodeEdit nodeEdit = new ESRI.ArcGIS.JTX.JTXReplicationNode() as ESRI.ArcGIS.JTX.IJTXReplicationNodeEdit;
                    nodeEdit.ID = node.ID;
                    nodeEdit.Name = node.Name;
                    nodeEdit.ServerURL = node.ServerURL;
                    nodeEdit.IsParent = node.IsParent;
                    nodeEdit.IsConnected = node.IsConnected;
                    // The service's LastSync is nullable; a node that has never synchronized gets
                    // DateTime.MinValue instead.
                    nodeEdit.LastSync = (node.LastSync.HasValue) ? node.LastSync.Value : System.DateTime.MinValue;

                    //add the node to our node set
                    ESRI.ArcGIS.JTX.IJTXReplicationNode repNode = (ESRI.ArcGIS.JTX.IJTXReplicationNode)nodeEdit;
                    setEdit.Add(repNode);
                }
            }
            catch (Exception ex)
            {
                if (ipFeedback != null)
                    ipFeedback.AddMessage(jtxCustomStepMessageType.jtxStepMsgInformative, ex.Message);

                if (m_ipLog != null)
                    m_ipLog.LogMessage(LOG_MSG_ERROR, LOG_REVISION, "CallJTXServer:GetReplicationNodes from " + strServerURL + " caught exception: " + ex.Message);
                throw ex;
            }

            return retVal;
        }

        public int CreateJobReplicas(string strServerURL)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return 0;

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);

            int retVal = 0;
            try
            {
                retVal = 0;
            }
            catch (Exception)
            {
                retVal = -1;
            }

            return retVal;
        }
        public int SynchronizeJobReplicas(string strServerURL)
        {
            if (String.IsNullOrEmpty(strServerURL))
                return 0;

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);

            int retVal = 0;
            try
            {
                retVal = 0;
            }
            catch (Exception)
            {
                retVal = -1;
            }

            return retVal;
        }
        /// <summary>
        /// Asks the server to clean up the named output file; returns 0 for an empty URL, the
        /// service's result on success, and -1 for any exception, which is swallowed without
        /// logging or feedback.
        /// </summary>
        public int CleanupReplicationOutput(string stServerURL, string stOutputFile)
        {
            string strServerURL = stServerURL;

            if (String.IsNullOrEmpty(strServerURL))
                return 0;

            int retVal = 0;

            WMXSO_WMServer wmxservice = new WMXSO_WMServer();
            wmxservice.Url = strServerURL;
            wmxservice.Timeout = m_replicationTimeout; //set the timeout according to what the user has specified

            JTXCaller caller = new JTXCaller();
            caller.Username = ConfigurationCache.GetCurrentSystemUser(false);
            // Same username fallback as the other service calls, so the caller is never sent with
            // an empty name.
            if (String.IsNullOrEmpty(caller.Username))
                caller.Username = System.Environment.UserName;
            try
            {
                retVal = wmxservice.CleanupReplicationOutput(stOutputFile, caller);
            }
            catch (Exception)
            {
                retVal = -1;
            }

            return retVal;
        }
        #endregion //IJTXCallJTXServer Members
    }
}
