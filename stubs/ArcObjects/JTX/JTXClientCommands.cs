// Stand-in for the workflow core (ESRI.ArcGIS.JTX): what the desktop client's commands (013) call on jobs, users,
// notifications and data workspace logins.
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTX
{
    public interface IJTXJobManager2 : IJTXJobManager
    {
        IJTXJob CreateJob(IJTXJobType jobType, int parentJobID, bool autoCommitWorkflow);
        string SearchJobs(string searchText, out IJTXQuery query);
    }
    public interface IJTXEmailSpatialNotifier { IStringArray Subscribers { get; } }
    public partial interface IJTXWorkspaceConfiguration
    {
        bool IndividualLogins { get; }
        int LoginCount { get; }
        IJTXWorkspaceLogin get_Login(int index);
    }

    internal partial class JTXJob
    {
        /// <summary>A job closes unless it is closed already or on hold.</summary>
        public bool CanClose() { return Stage != jtxJobStage.jtxJobStageClosed && ((IJTXJobHolds)this).Holds.Count == 0; }

        public void Close()
        {
            if (!CanClose())
                throw new InvalidOperationException("Job " + Name + " cannot be closed");
            Set("STAGE", (int)jtxJobStage.jtxJobStageClosed);
            Set("END_DATE", DateTime.Now);
        }

        /// <summary>A closed job is worked on again: it takes the stage and the status (named as the stage) of a job at work.</summary>
        public void Reopen()
        {
            if (Stage != jtxJobStage.jtxJobStageClosed)
                throw new InvalidOperationException("Job " + Name + " is not closed");
            Set("STAGE", (int)jtxJobStage.jtxJobStageWorking);
            Set("STATUS", m_db.ConfigurationManager.GetStatus("Working")?.ID);
            Set("END_DATE", null);
        }

        /// <summary>The job's own workflow goes, with its progress: it is copied afresh from its job type, and committed when asked.</summary>
        public void RecreateWorkflow(bool autoCommitWorkflow)
        {
            foreach (string table in new[] { "JTX_JOB_STEP", "JTX_JOB_STEP_XREF" })
                JTXTables.Rows(Data, table).Where(r => (int?)r.Attribute("JOB_ID") == ID).Remove();
            foreach (string column in new[] { "WORKFLOW_LAYOUT", "CURRENT_STEPS", "WORKFLOW_COMMITTED" })
                Set(column, null);
            Set("PERCENT_COMPLETE", 0);
            m_model = null;
            if (autoCommitWorkflow)
                CommitWorkflow();
        }
    }

    internal partial class JTXJobManager : IJTXJobManager2
    {
        /// <summary>
        /// A new job with its job type's defaults, created by the user running the program, not yet assigned, with a record
        /// in each one-to-one extended property table of its job type.
        /// </summary>
        public IJTXJob CreateJob(IJTXJobType jobType, int parentJobID, bool autoCommitWorkflow)
        {
            XElement row = JTXTables.NewRow(m_db.Store, "JTX_JOBS", "JOB_ID");
            DateTime start = jobType.DefaultStartDate == JTXTables.NoDate ? DateTime.Today.AddHours(12) : jobType.DefaultStartDate;
            JTXJob job = new JTXJob(m_db, row)
            {
                Name = jobType.Name + " " + (int)row.Attribute("JOB_ID"), Description = jobType.DefaultDescription, ParentJob = Math.Max(0, parentJobID),
                OwnedBy = Environment.UserName, Priority = jobType.DefaultPriority, StartDate = start,
                DueDate = jobType.DefaultDueDate != JTXTables.NoDate ? jobType.DefaultDueDate : start.AddDays(jobType.DefaultJobDuration),
            };
            foreach (var value in new (string, object)[] { ("JOB_TYPE_ID", jobType.ID), ("CREATED_BY", Environment.UserName), ("CREATED_DATE", JTXTables.Date(DateTime.Now)),
                ("ASSIGNED_TYPE", (int)jtxAssignmentType.jtxAssignmentTypeUnassigned), ("STAGE", (int)jtxJobStage.jtxJobStageDefining) })
                row.SetAttributeValue(value.Item1, value.Item2);
            job.Store();
            foreach (JTXAuxRecordContainer records in job.OneToOneContainers)
                records.CreateRecord();
            if (autoCommitWorkflow)
                job.CommitWorkflow();
            return job;
        }

        /// <summary>The jobs whose ID is the text, or whose name, description or assignee holds it (case ignored).</summary>
        public string SearchJobs(string searchText, out IJTXQuery query)
        {
            IEnumerable<int> ids = JTXTables.Rows(m_db.Store, "JTX_JOBS").Where(r => (string)r.Attribute("JOB_ID") == searchText.Trim()
                || new[] { "JOB_NAME", "DESCRIPTION", "ASSIGNED_TO" }.Any(c => ((string)r.Attribute(c) ?? "").IndexOf(searchText, StringComparison.OrdinalIgnoreCase) >= 0))
                .Select(r => (int)r.Attribute("JOB_ID"));
            query = new JTXQuery(m_db.Store)
            {
                FieldNames = "JOB_ID,JOB_ID,JOB_NAME,ASSIGNED_TO,DUE_DATE",
                FieldDescriptions = "ID,Job ID,Job Name,Assigned To,Due Date",
                WhereClause = "JOB_ID IN (" + string.Join(",", ids.DefaultIfEmpty(-1)) + ")"
            };
            return query.EvaluateXML();
        }
    }

    internal partial class JTXUser
    {
        public string Email => Text("email");
        string IJTXUserConfig.Email { set { Row.SetAttributeValue("email", value); } }
    }

    /// <summary>The subscribers of a notification type are rows of NotificationSubscribers (type, email).</summary>
    internal partial class JTXNotificationType
    {
        private IEnumerable<XElement> Rows(string email) => Store.Rows("NotificationSubscribers")
            .Where(n => (string)n.Attribute("type") == Type && string.Equals((string)n.Attribute("email"), email, StringComparison.OrdinalIgnoreCase));
        public void Subscribe(string email)
        {
            if (!Rows(email).Any())
                Store.AddRow("NotificationSubscribers", new XElement("Subscriber", new XAttribute("type", Type), new XAttribute("email", email)));
        }
        public void UnSubscribe(string email) { Rows(email).ToList().Remove(); }
        void IJTXNotificationType.Store() { }
    }

    /// <summary>A rule's notifier sends e-mail to the addresses of SUBSCRIBERS (split by ';'), which Store writes back.</summary>
    internal partial class JTXChangeRule
    {
        private JTXEmailSpatialNotifier m_notifier;
        public object Notifier => m_notifier ?? (m_notifier = new JTXEmailSpatialNotifier((Get("SUBSCRIBERS") ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries)));
        public void Store()
        {
            if (m_notifier != null)
                Set("SUBSCRIBERS", string.Join(";", m_notifier.List));
        }
    }

    internal class JTXEmailSpatialNotifier : IJTXEmailSpatialNotifier
    {
        internal readonly JTXStringArray List;
        public JTXEmailSpatialNotifier(IEnumerable<string> subscribers) { List = new JTXStringArray(subscribers); }
        public IStringArray Subscribers => List;
    }

    internal class JTXStringArray : List<string>, IStringArray
    {
        public JTXStringArray(IEnumerable<string> items) : base(items) { }
        public string get_Element(int Index) { return this[Index]; }
        public void Remove(int Index) { RemoveAt(Index); }
        public void RemoveAll() { Clear(); }
    }

    /// <summary>Individual logins are on when the workspace's row says individualLogins="true"; they are rows of JTX_LOGIN_INFO.</summary>
    internal partial class JTXWorkspaceConfiguration
    {
        private List<XElement> Logins => JTXTables.Rows(Store, "JTX_LOGIN_INFO").Where(r => (string)r.Attribute("DATABASE_ID") == DatabaseID).ToList();
        public bool IndividualLogins => (bool?)Row.Attribute("individualLogins") ?? false;
        public int LoginCount => Logins.Count;
        public IJTXWorkspaceLogin get_Login(int index) { return new JTXWorkspaceLogin(Logins[index]); }
    }
}
