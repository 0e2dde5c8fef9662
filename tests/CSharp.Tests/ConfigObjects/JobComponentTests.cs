/*
 * Drives the configuration manager's job-component folders from end to end. Each test adds, edits,
 * clones or deletes an item through the folder helpers of the shared partial class. It then checks
 * two things: the rows the folder lists, and what the configuration manager behind Db returns. A
 * refused dialog is read back as the resource message it shows, so asserts compare against Res
 * strings. The tests rely on items already in the sample data, such as the Parcel editing
 * workflow, the Closed status, the Field Survey job type and the Waiting for data hold type.
 */
extern alias JTXConfigManager;
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.Commands;
using Xunit;
using Res = JTXConfigManager::ESRI.ArcGIS.JTXUI.Properties.Resources;

/// <summary>The job components: status types, hold types, priorities, job types, step types, task-assistant workflows and workflows.</summary>
public partial class ConfigObjectTests
{
    /// <summary>
    /// Builds the path of a subfolder under the job-components folder. An item is then reached by
    /// appending a backslash and its name.
    /// </summary>
    static string Component(string folder) => In(Res.JobComponentsFolder, folder);

    [Fact]
    public void StatusTypesAreAddedEditedAndDeletedAndAnEmptyOrTakenNameIsRefused()
    {
        string folder = Component(Res.StatusTypesFolder);
        Add(folder, Fill(("txtName", "Reviewed"), ("txtDescription", "Checked by a second person")));
        // Expected rows are the column texts joined by a bar, so a blank column shows as two bars
        // side by side.
        Assert.Contains("Reviewed|Checked by a second person", Rows(folder));
        Edit(folder + "\\Reviewed", Fill(("txtName", "Approved")));
        Assert.Contains("Approved|Checked by a second person", Rows(folder));
        // A name made only of a space counts as missing, and it gets the same SpecifyName message
        // as an empty one.
        Assert.Equal(Res.SpecifyName, Refused(a => Add(folder, a), ("txtName", " ")));
        // Closed already exists in the sample data, so renaming to it must be refused rather than
        // overwrite it.
        Assert.Equal(Res.ErrorOtherName, Refused(a => Edit(folder + "\\Approved", a), ("txtName", "Closed")));
        Delete(folder + "\\Approved");
        Assert.DoesNotContain(Rows(folder), r => r.StartsWith("Approved"));
        // The delete is checked in the configuration store as well as in the folder rows.
        Assert.Null(Db.ConfigurationManager.GetStatus("Approved"));
    }

    [Fact]
    public void PrioritiesAndHoldTypesAreAddedEditedAndDeleted()
    {
        string priorities = Component(Res.PrioritiesFolder), holds = Component(Res.HoldTypesFolder);
        Add(priorities, Fill(("txtName", "Urgent"), ("txtDescription", "Today")));
        Assert.Contains("Urgent|Today", Rows(priorities));
        // numValue is not filled on add, and the stored priority value comes out as 3.
        Assert.Equal(3, Db.ConfigurationManager.GetPriority("Urgent").Value);
        // The edit changes only the value and description, so the same path still finds the
        // priority afterwards.
        Edit(priorities + "\\Urgent", Fill(("numValue", 9), ("txtDescription", "At once")));
        Assert.Contains("Urgent|At once", Rows(priorities));
        Assert.Equal(9, Db.ConfigurationManager.GetPriority("Urgent").Value);
        Delete(priorities + "\\Urgent");
        Assert.Null(Db.ConfigurationManager.GetPriority("Urgent"));

        Add(holds, Fill(("txtName", "Waiting for owner")));
        Edit(holds + "\\Waiting for owner", Fill(("txtName", "Waiting for the owner")));
        // Only the sample hold type and the renamed one remain, so the rename left no row under
        // the old name.
        Assert.Equal(new[] { "Waiting for data", "Waiting for the owner" }, Rows(holds).OrderBy(r => r));
        Assert.Equal(Res.SpecifyName, Refused(a => Add(holds, a), ("txtName", "")));
        Delete(holds + "\\Waiting for the owner");
        Assert.Equal(new[] { "Waiting for data" }, Rows(holds));
    }

    [Fact]
    public void JobTypesAreAddedWithTheirWorkflowAndMapEditedCopiedAndDeleted()
    {
        string folder = Component(Res.JobTypesFolder);
        // cboState takes the library's active-state constant. The chosen map is checked through
        // the job type's JobMap, because it does not appear in the rows.
        Add(folder, Fill(("txtName", "Road Edit"), ("txtCategory", "Streets"), ("cboWorkflow", "Parcel editing"), ("cboMap", "City Base"), ("cboState", Constants.JOBTYPE_STATE_ACTIVE)));
        // The columns are name, category, description, workflow and state; the description was
        // left blank here.
        Assert.Contains("Road Edit|Streets||Parcel editing|" + Constants.JOBTYPE_STATE_ACTIVE, Rows(folder));
        Assert.Equal("City Base", Db.ConfigurationManager.GetJobType("Road Edit").JobMap.Name);
        // Picking the empty entry of cboWorkflow clears the workflow, which shows below as an
        // empty fourth column.
        Edit(folder + "\\Road Edit", Fill(("txtDescription", "Edit the centrelines"), ("cboWorkflow", "")));
        Assert.Contains("Road Edit|Streets|Edit the centrelines||" + Constants.JOBTYPE_STATE_ACTIVE, Rows(folder));
        // A clone with no field changes is named through the CopyOf resource format and keeps
        // category, description and state.
        Click<CloneJobType>(folder + "\\Road Edit", Fill());
        Assert.Contains(string.Format(Res.CopyOf, "Road Edit") + "|Streets|Edit the centrelines||" + Constants.JOBTYPE_STATE_ACTIVE, Rows(folder));
        // A clone given the name of another existing job type is refused like a rename.
        Assert.Equal(Res.ErrorOtherName, Refused(a => Click<CloneJobType>(folder + "\\Road Edit", a), ("txtName", "Parcel Edit")));
        Delete(folder + "\\Road Edit");
        Assert.Null(Db.ConfigurationManager.GetJobType("Road Edit"));
        // Deleting the source job type leaves its copy in place.
        Assert.NotNull(Db.ConfigurationManager.GetJobType(string.Format(Res.CopyOf, "Road Edit")));
    }

    [Fact]
    public void StepTypesAreAddedEditedClonedAndDeleted()
    {
        string folder = Component(Res.StepTypesFolder);
        Add(folder, Fill(("txtName", "Check Topology"), ("txtDescription", "Validate the edits")));
        // Only the start of each row is matched, because step-type rows carry more columns after
        // the description.
        Assert.Contains(Rows(folder), r => r.StartsWith("Check Topology|Validate the edits|"));
        Edit(folder + "\\Check Topology", Fill(("txtDescription", "Validate the topology")));
        Assert.Contains(Rows(folder), r => r.StartsWith("Check Topology|Validate the topology|"));
        Click<CloneStepType>(folder + "\\Check Topology");
        // Unlike job types, the step-type copy is expected under a literal Copy of prefix.
        Assert.Contains(Rows(folder), r => r.StartsWith("Copy of Check Topology|Validate the topology|"));
        Delete(folder + "\\Check Topology");
        Assert.DoesNotContain(Rows(folder), r => r.StartsWith("Check Topology"));
    }

    [Fact]
    public void TaskAssistantWorkflowsAreAddedRenamedAndDeletedAndATakenAliasOrMissingFileIsRefused()
    {
        // The workflow file is written into m_dir so the add has a real path to read.
        string folder = Component(Res.TaskAssistantWorkflowFolder), file = Path.Combine(m_dir, "Roads.xml");
        File.WriteAllText(file, "<Workflow name=\"Roads\"/>");
        Add(folder, Fill(("txtAlias", "Roads"), ("txtWorkflowFile", file)));
        Assert.Contains("Roads", Rows(folder));
        string said = null;
        // This alias differs only in case from the existing Parcel editing workflow. It is caught
        // by a message box rather than a refused dialog; the callback records the text and answers
        // OK.
        Add(folder, Fill(("txtAlias", "parcel EDITING"), ("txtWorkflowFile", file)), box => { said = Message(box); return DialogResult.OK; });
        Assert.Equal(Res.WorkflowNameAlreadyExists, said);
        // A path to a file that was never written is refused with InvalidFilePath.
        Assert.Equal(Res.InvalidFilePath, Refused(a => Add(folder, a), ("txtAlias", "Rivers"), ("txtWorkflowFile", Path.Combine(m_dir, "Rivers.xml"))));
        Edit(folder + "\\Roads", Fill(("txtAlias", "Road editing")));
        Assert.Equal(new[] { "Parcel editing", "Road editing" }, Rows(folder).OrderBy(r => r));
        // Reads the stored row straight from the data store by alias. This shows the file's XML
        // was kept in the WORKFLOW attribute through the rename.
        Assert.Equal("<Workflow name=\"Roads\"/>", (string)((JTXDatabase)Db).Store.Find("JTX_TA_WORKFLOWS", "ALIAS", "Road editing").Attribute("WORKFLOW"));
        Delete(folder + "\\Road editing");
        Assert.Equal(new[] { "Parcel editing" }, Rows(folder));
    }

    [Fact]
    public void WorkflowsAreAddedAndEditedBesideTheManagerClonedAndDeleted()
    {
        string folder = Component(Res.WorkflowFolder);
        // Add leaves the workflow editor open beside the manager, and the Modeless call after it
        // finds the frmWorkflow form to fill.
        Add(folder);
        Modeless("frmWorkflow", Fill(("txtName", "Road survey"), ("txtCategory", "Streets")));
        // The trailing bar is the description, which is still empty.
        Assert.Contains("Road survey|Streets|", Rows(folder));
        Edit(folder + "\\Road survey");
        Modeless("frmWorkflow", Fill(("txtDescription", "Survey the roads")));
        Assert.Contains("Road survey|Streets|Survey the roads", Rows(folder));
        Click<CloneWorkflow>(folder + "\\Road survey");
        Assert.Contains("Copy of Road survey|Streets|Survey the roads", Rows(folder));
        Delete(folder + "\\Road survey");
        // GetWorkflow is reached by casting the same configuration manager to IJTXConfiguration3.
        Assert.Null(((IJTXConfiguration3)Db.ConfigurationManager).GetWorkflow("Road survey"));
    }

    /// <summary>The editor shows the workflow's diagram in the workflow panel; an edit there waits for OK, which saves it.</summary>
    [Fact]
    public void AWorkflowsDiagramIsEditedInItsEditorAndSavedWithOK()
    {
        Edit(Component(Res.WorkflowFolder) + "\\Parcel editing");
        // The last open frmWorkflow is the editor just opened, and its single workflow panel holds
        // the diagram control.
        subpanelWorkflow panel = Controls(Application.OpenForms.Cast<Form>().Last(x => x.Name == "frmWorkflow")).OfType<subpanelWorkflow>().Single();
        // Selects the one edge labelled Failed so that the toolbar's delete command acts on it.
        panel.WorkflowControl.Edges.Single(e => e.Text == "Failed").Selected = true;
        ToolStrip toolbar = Controls(panel).OfType<ToolStrip>().Single();
        // The delete command asks for confirmation first, and it is answered Yes.
        Answering(toolbar.Items["ESRI.ArcGIS.JTXUI.WorkflowCommands.DeleteCommand"].PerformClick, box => DialogResult.Yes);
        // Reads the stored workflow again on every call, so the asserts see the store rather than
        // the open editor.
        IJTXWorkflowConfiguration Stored() => (IJTXWorkflowConfiguration)((IJTXConfiguration3)Db.ConfigurationManager).GetWorkflow("Parcel editing");
        // The edge has been deleted only in the editor, so the store still holds the sample
        // workflow's 4 paths.
        Assert.Equal(4, Stored().GetPaths().Length);
        // Confirming the editor saves the diagram: 4 paths less the deleted edge leaves 3, and a
        // layout is stored with them.
        Modeless("frmWorkflow", Fill());
        Assert.Equal(3, Stored().GetPaths().Length);
        Assert.NotEmpty(Stored().Layout);
    }

    [Fact]
    public void AJobTypeGivenAWorkflowMakesJobsWithItsSteps()
    {
        Edit(Component(Res.JobTypesFolder) + "\\Field Survey", Fill(("cboWorkflow", "Parcel editing")));
        // The job created from the edited job type is cast to its workflow interfaces to read its
        // steps.
        IJTXJob job = ((IJTXJobManager2)Db.JobManager).CreateJob(Db.ConfigurationManager.GetJobType("Field Survey"), 0, true);
        IJTXWorkflowConfiguration workflow = (IJTXWorkflowConfiguration)job;
        // The new job carries the workflow's four steps, in this order.
        Assert.Equal(new[] { "Define AOI", "Edit Parcels", "Run QC", "Close Job" }, workflow.GetAllSteps().Select(id => ((IJTXStep3)workflow.GetStep(id)).StepName));
        // On a fresh job only the step with ID 1 is current.
        Assert.Equal(new[] { 1 }, ((IJTXWorkflowExecution)job).GetCurrentSteps());
    }

    [Fact]
    public void TheActivityTypeListAsksBeforeDeletingTheActivityTypeItNames()
    {
        // The activity type list is built directly rather than through a folder, and it is put on
        // a plain form so its controls get created.
        var list = new JTXConfigManager::ESRI.ArcGIS.JTXUI.ActivityTypeList();
        using (var form = new Form())
        {
            form.Controls.Add(list);
            list.InitializeActivityTypes(Db);
            form.Show();
            Get<ListView>(list, "lvwActivityTypes").Items[0].Selected = true;
            string said = null;
            // The confirmation names the activity type; answering No must leave it in the
            // configuration.
            Answering(Get<Button>(list, "cmdDelete").PerformClick, box => { said = Message(box); return DialogResult.No; });
            Assert.Contains("CreateVersion", said);
            Assert.NotNull(Db.ConfigurationManager.GetActivityType("CreateVersion"));
            // The list releases its database as a COM object when disposed, which the stand-in database is not.
            form.Controls.Remove(list);
        }
    }
}
