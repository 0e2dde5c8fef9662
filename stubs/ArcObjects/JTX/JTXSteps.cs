// Stand-in for the workflow core (ESRI.ArcGIS.JTX): what it hands to and asks of custom steps and step forms
// (045): step feedback, question forms, the version-delete prompt, the workflow server caller, its log and the
// replication nodes it returns, and the deletion of a job's version.
using System;
using System.Collections.Generic;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX
{
    public enum jtxCustomStepMessageType { jtxStepMsgInformative, jtxStepMsgWarning, jtxStepMsgError }
    /// <summary>The levels of IJTXDatabase.LogMessage; verbose is the trace level (5).</summary>
    public enum esriJTXPriorityLevel { esriJTXPriorityVerbose = 5 }

    /// <summary>The messages a custom step gives back to the workflow engine.</summary>
    public interface IJTXCustomStepFeedback { void AddMessage(jtxCustomStepMessageType type, string message); }

    /// <summary>The forms of a question step: the question "text|title|...|note" and the responses "label=value|...".</summary>
    public interface IJTXQuestionStepForm { string ShowQuestion(string question, string responses, out int response, out string note); }
    public interface IJTXQuestionStepDropDownForm { string ShowQuestion(string question, string responses, out int response, out string note); }

    public interface IJTXDeleteVersionUI { bool DeleteVersionWithPrompt(IJTXJob job); }

    public interface IJTXLogUtilities { void LogMessage(int level, int category, string message); }

    /// <summary>The calls the replication of a database makes to the workflow server of another node.</summary>
    public interface IJTXCallJTXServer
    {
        void InitializeLogging(IJTXLogUtilities log);
        string ExportDatabase(string serverURL, IJTXCustomStepFeedback feedback);
        string ExportDatabaseSince(string serverURL, DateTime since, IJTXCustomStepFeedback feedback);
        DateTime ImportDatabase(string serverURL, bool merge, string jxl, IJTXCustomStepFeedback feedback);
        int DeleteReplicationInfo(string serverURL);
        IJTXReplicationNodeSet GetReplicationNodes(string serverURL, IJTXCustomStepFeedback feedback);
        int CreateJobReplicas(string serverURL);
        int SynchronizeJobReplicas(string serverURL);
        int CleanupReplicationOutput(string serverURL, string outputFile);
    }

    public interface IJTXReplicationNode
    {
        int ID { get; }
        string Name { get; }
        string ServerURL { get; }
        bool IsParent { get; }
        bool IsConnected { get; }
        DateTime LastSync { get; }
    }
    public partial interface IJTXReplicationNodeEdit : IJTXReplicationNode
    {
        new int ID { get; set; }
        new string Name { get; set; }
        new string ServerURL { get; set; }
        new bool IsParent { get; set; }
        new bool IsConnected { get; set; }
        new DateTime LastSync { get; set; }
    }
    public interface IJTXReplicationNodeSet { int Count { get; } IJTXReplicationNode this[int index] { get; } }
    public interface IJTXReplicationNodeSetEdit { void Add(IJTXReplicationNode node); }

    /// <summary>A replication node as a caller fills it in.</summary>
    public partial class JTXReplicationNode : IJTXReplicationNodeEdit
    {
        public int ID { get; set; }
        public string Name { get; set; }
        public string ServerURL { get; set; }
        public bool IsParent { get; set; }
        public bool IsConnected { get; set; }
        public DateTime LastSync { get; set; }
    }
    public class JTXReplicationNodeSet : List<IJTXReplicationNode>, IJTXReplicationNodeSet, IJTXReplicationNodeSetEdit { }

    internal partial class JTXJob
    {
        /// <summary>
        /// The job's version is deleted from its data workspace as the database holds it (the workspace given is the
        /// caller's connection to it) and dropped from the job.
        /// </summary>
        public void DeleteVersionEx(IWorkspace workspace, string databaseID, string versionName)
        {
            if (workspace == null || databaseID != Get("DATA_WORKSPACE_ID") || versionName != VersionName)
                throw new ArgumentException("Job " + ID + " has no version " + versionName + " in data workspace " + databaseID);
            ((GdbWorkspace)m_db.GetDataWorkspace(databaseID, "")).DeleteVersion(versionName);
            Row.SetAttributeValue("VERSION", null);
        }
    }
}
