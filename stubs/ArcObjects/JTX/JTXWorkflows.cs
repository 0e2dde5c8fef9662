// Stand-in for the workflow core (ESRI.ArcGIS.JTX): workflows and their execution. A workflow (JTX_WORKFLOWS) keeps
// its steps in JTX_JOB_TYPE_STEP and its paths in JTX_JOB_TYPE_STEP_XREF (rows whose JOB_TYPE_ID is its ID, as 046's
// CleanUpWorkflow reads them); a job type's workflow is the one its WORKFLOW_ID names; a job's own copy, made from it
// when first read, in JTX_JOB_STEP and JTX_JOB_STEP_XREF; the diagram's layout in the WORKFLOW_LAYOUT column of the
// workflow or job. A job's progress: its columns CURRENT_STEPS (step IDs), WORKFLOW_COMMITTED and STARTED_DATE, and
// each step's STARTED, DONE, RETURN_CODE and PERC_COMPLETE.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Linq;
using System.Xml.Linq;

namespace ESRI.ArcGIS.JTX
{
    /// <summary>
    /// The steps and paths of one workflow: the rows of its two tables whose owner column holds the owner's ID. They are
    /// read and edited in a copy, made when first read: Save writes the copy back; a step's or path's Store its own row.
    /// </summary>
    internal class JTXWorkflowModel
    {
        private readonly JTXDataStore m_store;
        private readonly string m_steps, m_paths, m_owner;
        private readonly int m_id;
        private List<XElement> m_stepRows, m_pathRows;

        public JTXWorkflowModel(JTXDataStore store, string steps, string paths, string owner, int id)
        {
            m_store = store; m_steps = steps; m_paths = paths; m_owner = owner; m_id = id;
        }

        private IEnumerable<XElement> Stored(string table) { return JTXTables.Rows(m_store, table).Where(r => (int?)r.Attribute(m_owner) == m_id); }
        /// <summary>Each copy keeps (as its annotation) the row it was copied from.</summary>
        private static List<XElement> Copy(IEnumerable<XElement> rows) { return rows.Select(r => { XElement c = new XElement(r); c.AddAnnotation(r); return c; }).ToList(); }
        public List<XElement> StepRows => m_stepRows ?? (m_stepRows = Copy(Stored(m_steps)));
        private List<XElement> PathRows => m_pathRows ?? (m_pathRows = Copy(Stored(m_paths)));
        public XElement StepRow(int stepID) { return StepRows.FirstOrDefault(r => (int?)r.Attribute("STEP_ID") == stepID); }

        public IJTXStep GetStep(int stepID) { XElement r = StepRow(stepID); return r == null ? null : new JTXStep(m_store, r); }
        public int[] GetAllSteps() { return StepRows.Select(r => (int)r.Attribute("STEP_ID")).ToArray(); }
        public IJTXPath[] GetPaths() { return PathRows.Select(r => (IJTXPath)new JTXPath(m_store, r)).ToArray(); }

        public IJTXPath AddPath(int fromStepID, int toStepID)
        {
            XElement row = new XElement("Path", new XAttribute(m_owner, m_id), new XAttribute("FROM_STEP", fromStepID), new XAttribute("TO_STEP", toStepID));
            PathRows.Add(row);
            return new JTXPath(m_store, row);
        }

        public void DeletePath(IJTXPath path) { PathRows.Remove(((JTXPath)path).Row); }

        /// <summary>Removes the step and the paths into and out of it.</summary>
        public void DeleteStep(int stepID)
        {
            StepRows.RemoveAll(r => (int?)r.Attribute("STEP_ID") == stepID);
            PathRows.RemoveAll(r => (int?)r.Attribute("FROM_STEP") == stepID || (int?)r.Attribute("TO_STEP") == stepID);
        }

        /// <summary>The stored steps and paths become those of the copy.</summary>
        public void Save()
        {
            foreach (var (table, rows) in new[] { (m_steps, StepRows), (m_paths, PathRows) })
            {
                Stored(table).Remove();
                foreach (XElement c in rows)
                {
                    XElement row = new XElement(c);
                    JTXTables.Table(m_store, table).Add(row);
                    c.RemoveAnnotations<XElement>();
                    c.AddAnnotation(row);
                }
            }
        }

        /// <summary>A step or path of the copy is written to the row it was copied from (a new path waits for Save).</summary>
        public static void Store(XElement copy) { copy.Annotation<XElement>()?.ReplaceAttributes(copy.Attributes()); }

        /// <summary>Gives this workflow a copy of the other's steps and paths.</summary>
        public void CopyFrom(JTXWorkflowModel source)
        {
            foreach (XElement r in source.StepRows.ToList())
                JTXTables.Table(m_store, m_steps).Add(new XElement(r.Name, r.Attributes().Where(a => a.Name != source.m_owner), new XAttribute(m_owner, m_id)));
            foreach (XElement r in source.PathRows.ToList())
                JTXTables.Table(m_store, m_paths).Add(new XElement(r.Name, r.Attributes().Where(a => a.Name != source.m_owner), new XAttribute(m_owner, m_id)));
        }
    }

    /// <summary>A step of a workflow. As its step type it is named by the step and described by its type.</summary>
    internal class JTXStep : JTXRow, IJTXStep4, IJTXStepType2
    {
        public JTXStep(JTXDataStore s, XElement r) : base(s, r) { }
        private bool Flag(string column) { return (bool?)Row.Attribute(column) ?? false; }
        public int ID => StepID;
        public int StepID => GetInt("STEP_ID");
        public int StepTypeID => GetInt("STEP_TYPE_ID");
        public bool Async { get { return Flag("ASYNC"); } set { Set("ASYNC", value); } }
        public bool AutoRun { get { return Flag("AUTO_RUN"); } set { Set("AUTO_RUN", value); } }
        public bool CanSpawnConcurrency { get { return Flag("CONCURRENCY"); } set { Set("CONCURRENCY", value); } }
        public bool CanSkip { get { return Flag("CAN_SKIP"); } set { Set("CAN_SKIP", value); } }
        public bool SelfCheck { get { return Flag("SELF_CHECK"); } set { Set("SELF_CHECK", value); } }
        public jtxAssignmentType AssignedType { get { return (jtxAssignmentType)GetInt("ASSIGNED_TYPE"); } set { Set("ASSIGNED_TYPE", (int)value); } }
        public string AssignedTo { get { return Get("ASSIGNED_TO") ?? ""; } set { Set("ASSIGNED_TO", value); } }
        public int StepPercComplete { get { return GetInt("PERC_COMPLETE"); } set { Set("PERC_COMPLETE", value); } }
        public string StepName { get { return Get("STEP_NAME") ?? ""; } set { Set("STEP_NAME", value); } }
        public int StatusID { get { return (int?)Row.Attribute("STATUS_ID") ?? -1; } set { Set("STATUS_ID", value); } }
        public double DefaultPercComplete { get { return (double?)Row.Attribute("DEFAULT_PERC") ?? -1; } set { Set("DEFAULT_PERC", value); } }
        public string NotificationType { get { return Get("NOTIFICATION") ?? ""; } set { Set("NOTIFICATION", value); } }
        public void Store() { JTXWorkflowModel.Store(Row); }

        private IJTXStepType2 Type => new JTXStepType(Data, JTXTables.Find(Data, "JTX_STEP_TYPES", "STEP_TYPE_ID", StepTypeID) ?? new XElement("Row"));
        int IJTXStepType.ID => StepTypeID;
        string IJTXStepType.Name => StepName;
        public string Description => Type.Description;
        public bool Visible => Type.Visible;
        public jtxExecutionType ExecutionType => Type.ExecutionType;
        public string ProgramCalled => Type.ProgramCalled;
        public object[] Arguments => Type.Arguments;
        public jtxStepDescriptionType StepDescriptionType => Type.StepDescriptionType;
        public string StepDescriptionHTML => Type.StepDescriptionHTML;
        public string StepDescriptionLink => Type.StepDescriptionLink;
        public jtxStepTypeIndicator IndicatorShape => Type.IndicatorShape;
        public jtxStepTypePlatform SupportedPlatform => Type.SupportedPlatform;
    }

    /// <summary>A path; its return codes are kept separated by spaces, compared with its operator (= by default).</summary>
    internal class JTXPath : JTXRow, IJTXPath
    {
        public JTXPath(JTXDataStore s, XElement r) : base(s, r) { }
        public int FromStepID => GetInt("FROM_STEP");
        public int ToStepID => GetInt("TO_STEP");
        public int[] ReturnCodes
        {
            get { return (Get("RETURN_CODES") ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).Select(int.Parse).ToArray(); }
            set { Set("RETURN_CODES", value == null ? null : string.Join(" ", value)); }
        }
        public string Operator { get { return Get("OPERATOR") ?? "="; } set { Set("OPERATOR", value); } }
        public string Name { get { return Get("PATH_NAME") ?? ""; } set { Set("PATH_NAME", value); } }
        public jtxAssignmentType AssignedType { get { return (jtxAssignmentType)GetInt("ASSIGNED_TYPE"); } set { Set("ASSIGNED_TYPE", (int)value); } }
        public string AssignedTo { get { return Get("ASSIGNED_TO") ?? ""; } set { Set("ASSIGNED_TO", value); } }
        public int StatusID { get { return (int?)Row.Attribute("STATUS_ID") ?? -1; } set { Set("STATUS_ID", value); } }
        public void Store() { JTXWorkflowModel.Store(Row); }

        public bool Matches(int returnCode)
        {
            return ReturnCodes.Any(c =>
            {
                switch (Operator)
                {
                    case "<>": return returnCode != c;
                    case "<": return returnCode < c;
                    case "<=": return returnCode <= c;
                    case ">": return returnCode > c;
                    case ">=": return returnCode >= c;
                    default: return returnCode == c;
                }
            });
        }
    }

    internal class JTXExecuteInfo : IJTXExecuteInfo
    {
        public JTXExecuteInfo(int returnCode) { ReturnCode = returnCode; }
        public int ReturnCode { get; }
    }

    internal partial class JTXConfiguration
    {
        public IJTXStepType2 GetStepTypeByID(int stepTypeID) { return (IJTXStepType2)GetStepType(stepTypeID); }
    }

    internal partial class JTXWorkflow : IJTXWorkflowConfiguration
    {
        private JTXWorkflowModel m_model;
        internal JTXWorkflowModel WorkflowModel => m_model ?? (m_model = new JTXWorkflowModel(Data, "JTX_JOB_TYPE_STEP", "JTX_JOB_TYPE_STEP_XREF", "JOB_TYPE_ID", ID));
        public IJTXStep GetStep(int stepID) { return WorkflowModel.GetStep(stepID); }
        public int[] GetAllSteps() { return WorkflowModel.GetAllSteps(); }
        public IJTXPath[] GetPaths() { return WorkflowModel.GetPaths(); }
        public IJTXPath AddPath(int fromStepID, int toStepID) { return WorkflowModel.AddPath(fromStepID, toStepID); }
        public void DeletePath(IJTXPath path) { WorkflowModel.DeletePath(path); }
        public void DeleteStep(int stepID) { WorkflowModel.DeleteStep(stepID); }
        public string Layout { get { return Get("WORKFLOW_LAYOUT") ?? ""; } set { Set("WORKFLOW_LAYOUT", value); } }
        public void SaveModel() { WorkflowModel.Save(); }
    }

    /// <summary>A job type's workflow is the one it names (none: an empty one); its jobs' workflows are copied from it.</summary>
    internal partial class JTXJobType
    {
        private JTXWorkflow NamedWorkflow => (JTXWorkflow)Workflow ?? new JTXWorkflow(Data, new XElement("Row"));
        internal JTXWorkflowModel WorkflowModel => NamedWorkflow.WorkflowModel;
        internal string Layout => NamedWorkflow.Layout;
    }

    internal partial class JTXJob : IJTXWorkflowConfiguration, IJTXWorkflowExecution
    {
        private JTXWorkflowModel m_model;

        /// <summary>The job's workflow, read once; the first time, a copy of its job type's (WORKFLOW_LAYOUT is set from then on).</summary>
        internal JTXWorkflowModel WorkflowModel
        {
            get
            {
                if (m_model != null)
                    return m_model;
                m_model = new JTXWorkflowModel(Data, "JTX_JOB_STEP", "JTX_JOB_STEP_XREF", "JOB_ID", ID);
                if (Row.Attribute("WORKFLOW_LAYOUT") == null && JobType is JTXJobType type)
                {
                    m_model.CopyFrom(type.WorkflowModel);
                    Set("WORKFLOW_LAYOUT", type.Layout);
                }
                return m_model;
            }
        }

        public IJTXStep GetStep(int stepID) { return WorkflowModel.GetStep(stepID); }
        public int[] GetAllSteps() { return WorkflowModel.GetAllSteps(); }
        public IJTXPath[] GetPaths() { return WorkflowModel.GetPaths(); }
        public IJTXPath AddPath(int fromStepID, int toStepID) { return WorkflowModel.AddPath(fromStepID, toStepID); }
        public void DeletePath(IJTXPath path) { WorkflowModel.DeletePath(path); }
        public void DeleteStep(int stepID) { WorkflowModel.DeleteStep(stepID); Current = Current.Where(s => s != stepID).ToList(); }
        public string Layout
        {
            get { return Row.Attribute("WORKFLOW_LAYOUT") == null && JobType is JTXJobType type ? type.Layout : Get("WORKFLOW_LAYOUT") ?? ""; }
            set { _ = WorkflowModel; Set("WORKFLOW_LAYOUT", value); } // the job's own copy is made first
        }
        public void SaveModel() { WorkflowModel.Save(); }

        private List<int> Current
        {
            get { return (Get("CURRENT_STEPS") ?? "").Split(new[] { ' ' }, StringSplitOptions.RemoveEmptyEntries).Select(int.Parse).ToList(); }
            set { Set("CURRENT_STEPS", string.Join(" ", value)); }
        }

        public int[] GetCurrentSteps() { return Current.ToArray(); }
        public bool IsWorkflowCommitted => (bool?)Row.Attribute("WORKFLOW_COMMITTED") ?? false;

        /// <summary>
        /// The workflow is ready to work, and saved: with no current step yet, its start steps (no path leads to them)
        /// become current. From then on each step's progress is saved at once.
        /// </summary>
        public void CommitWorkflow()
        {
            Set("WORKFLOW_COMMITTED", true);
            if (Current.Count == 0)
            {
                HashSet<int> targets = new HashSet<int>(GetPaths().Select(p => p.ToStepID));
                SetCurrent(GetAllSteps().Where(s => !targets.Contains(s)).ToList());
            }
            SaveModel();
        }

        private XElement CurrentStepRow(int stepID)
        {
            if (!Current.Contains(stepID))
                throw new ArgumentException("Step " + stepID + " is not a current step of job " + ID);
            return WorkflowModel.StepRow(stepID);
        }

        public bool IsStepStarted(int stepID) { return (bool?)WorkflowModel.StepRow(stepID)?.Attribute("STARTED") ?? false; }
        public void MarkStepAsStarted(int stepID) { Start(CurrentStepRow(stepID)); SaveModel(); }

        /// <summary>The step is started (also when it is run or marked done), and with the first one the job (its STARTED_DATE).</summary>
        private void Start(XElement step)
        {
            step.SetAttributeValue("STARTED", true);
            if (Row.Attribute("STARTED_DATE") == null)
                Set("STARTED_DATE", DateTime.Now);
        }

        /// <summary>
        /// Runs the step's program (waiting for its exit code unless the step is asynchronous), custom step or URL, its
        /// arguments' tokens replaced; the step is started and keeps the return code. Other steps are only marked done.
        /// </summary>
        public IJTXExecuteInfo RunStep(int stepID)
        {
            XElement row = CurrentStepRow(stepID);
            JTXStep step = new JTXStep(Data, row);
            string[] args = step.Arguments.Select(a => new JTXTokenManagerClass { Database = m_db, Job = this, SourceText = a.ToString() }.Parse()).ToArray();
            int returnCode = 0;
            switch (step.ExecutionType)
            {
                case jtxExecutionType.jtxExecProgram:
                    using (Process p = Process.Start(new ProcessStartInfo(step.ProgramCalled, string.Join(" ", args)) { UseShellExecute = false }))
                    {
                        if (!step.Async)
                        {
                            p.WaitForExit();
                            returnCode = p.ExitCode;
                        }
                    }
                    break;
                case jtxExecutionType.jtxExecCustomStep:
                    IJTXCustomStep custom = new JTXUtilityClass().CoCreateObject(step.ProgramCalled) as IJTXCustomStep;
                    if (custom == null)
                        throw new InvalidOperationException("No custom step class " + step.ProgramCalled);
                    custom.OnCreate(m_db);
                    object[] argv = args;
                    IJTXCustomStepFeedback feedback = null;
                    returnCode = custom.Execute(ID, stepID, ref argv, ref feedback);
                    break;
                case jtxExecutionType.jtxExecLaunchURL:
                    Process.Start(step.ProgramCalled)?.Dispose();
                    break;
                default:
                    throw new InvalidOperationException("Step " + step.StepName + " is not run: it is marked done");
            }
            Start(row);
            row.SetAttributeValue("RETURN_CODE", returnCode);
            SaveModel();
            return new JTXExecuteInfo(returnCode);
        }

        /// <summary>
        /// The step is done; the workflow moves on along the paths from it whose return codes match the step's (else
        /// its default paths), taking each path's assignment and status; the steps reached become current.
        /// </summary>
        public int[] MarkStepAsDone(int stepID)
        {
            XElement row = CurrentStepRow(stepID);
            Start(row);
            row.SetAttributeValue("DONE", true);
            row.SetAttributeValue("PERC_COMPLETE", 100);
            int returnCode = (int?)row.Attribute("RETURN_CODE") ?? 0;
            List<JTXPath> paths = GetPaths().Cast<JTXPath>().Where(p => p.FromStepID == stepID).ToList();
            List<JTXPath> taken = paths.Where(p => p.Matches(returnCode)).ToList();
            if (taken.Count == 0)
                taken = paths.Where(p => p.ReturnCodes.Length == 0).ToList();
            List<int> current = Current.Where(s => s != stepID).ToList();
            foreach (JTXPath path in taken)
            {
                if (path.AssignedType != jtxAssignmentType.jtxAssignmentTypeUnassigned)
                {
                    Set("ASSIGNED_TYPE", (int)path.AssignedType);
                    Set("ASSIGNED_TO", path.AssignedTo);
                }
                if (path.StatusID > 0)
                    Set("STATUS", path.StatusID);
                current.Add(path.ToStepID);
            }
            SetCurrent(current.Distinct().ToList());
            List<XElement> steps = WorkflowModel.StepRows.ToList();
            Set("PERCENT_COMPLETE", steps.Count == 0 ? 0 : steps.Average(s => (int?)s.Attribute("PERC_COMPLETE") ?? 0));
            SaveModel();
            return GetCurrentSteps();
        }

        /// <summary>The steps become current afresh (a step reached again is neither started nor done), each taking its status.</summary>
        private void SetCurrent(List<int> steps)
        {
            foreach (int stepID in steps.Except(Current))
            {
                XElement row = WorkflowModel.StepRow(stepID);
                foreach (string column in new[] { "STARTED", "DONE", "RETURN_CODE", "PERC_COMPLETE" })
                    row.SetAttributeValue(column, null);
                if ((int?)row.Attribute("STATUS_ID") > 0)
                    Set("STATUS", (int)row.Attribute("STATUS_ID"));
            }
            Current = steps;
        }
    }
}
