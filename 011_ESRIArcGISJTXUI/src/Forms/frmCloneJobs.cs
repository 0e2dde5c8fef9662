/*
 * Copies one base job into a requested number of new jobs and lets the user override chosen
 * properties on every copy. The constructor stores the database and base job, reads the
 * data-workspace and version privileges and fills the owner list. The Load handler then fills the
 * other controls from the base job and the configuration. Each check box enables or disables its
 * paired editor, and CmdOK_Click reads those Enabled/Checked states to decide, for each copy,
 * whether to apply the dialog value or the job type default. The selected data workspace in
 * m_ipSelectedDataWorkspaceName drives both version pickers and the workspace given to the copies,
 * and the created jobs are exposed through JobSet.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using ESRI.ArcGIS.esriSystem;

using JTXUI = ESRI.ArcGIS.JTXUI;
using LocDB = ESRI.ArcGIS.JTXUI.Properties.Resources;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Clones a job, creating a new job with the same properties, less the status
    /// </summary>
    public class frmCloneJobs : System.Windows.Forms.Form
    {
        // Cached data in this dialog
        IJTXDatabase m_pDatabase = null;
        IJTXConfiguration m_pConfig = null;
        /// <summary>
        /// Data workspace currently chosen, where null stands for the blank combo entry. Load seeds
        /// it with the base job's active database, comboDataWS_SelectedIndexChanged replaces it,
        /// and the version lookups and CmdOK_Click read it.
        /// </summary>
        IJTXDataWorkspaceName m_ipSelectedDataWorkspaceName = null;
        /// <summary>
        /// Jobs returned by CloneJob in CmdOK_Click and handed out by JobSet; null before OK and
        /// after Cancel.
        /// </summary>
        IJTXJobSet m_pJobs = null;
        /// <summary>
        /// Base job seen through IJTXJob2; the constructor and Load dereference it directly, so the
        /// rest of the form relies on this cast succeeding.
        /// </summary>
        IJTXJob2 m_pBaseJob = null;
        IJTXUserSet m_pUsers = null;
        IJTXUserGroupSet m_pUserGroups = null;
    	/// <summary>
    	/// Priorities keyed by priority value. Values keeps the same order in which Load adds names
    	/// to the unsorted cmbBoxPriority, so a combo index maps straight back to a priority: index
    	/// 2 selects Values[2].
    	/// </summary>
    	SortedList<Int32, IJTXPriority> m_pPriorities = null;

        // Data Management privilege
        Boolean m_bManageDataworkspace = false;
        /// <summary>
        /// Both privilege flags are read once in the constructor and are combined with the check
        /// boxes whenever version or workspace controls are enabled.
        /// </summary>
        Boolean m_bManageVersion = false;

        #region UX Elements
		private System.Windows.Forms.Button CmdOK;
		private System.Windows.Forms.TextBox textNumCopies;
		private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Button cmdParentVersion;
        private System.Windows.Forms.Button cmdVersion;
        private System.Windows.Forms.ComboBox cmbBoxPriority;
        private System.Windows.Forms.DateTimePicker DTPDueDate;
        private System.Windows.Forms.DateTimePicker DTPStartDate;
        private System.Windows.Forms.TextBox txtBoxParentVersion;
        private System.Windows.Forms.TextBox txtBoxVersion;
        private System.Windows.Forms.TextBox txtBoxParentJob;
		private System.Windows.Forms.TextBox txtBoxJobDescription;
        private System.Windows.Forms.CheckBox checkBoxAssignedTo;
        private System.Windows.Forms.CheckBox checkBoxVersion;
        private System.Windows.Forms.CheckBox checkBoxParentJob;
        private System.Windows.Forms.CheckBox checkBoxParentVersion;
        private System.Windows.Forms.CheckBox checkBoxDescription;
        private System.Windows.Forms.CheckBox checkBoxStartDate;
        private System.Windows.Forms.CheckBox checkBoxDueDate;
        private System.Windows.Forms.CheckBox checkBoxPriority;
		private System.Windows.Forms.Button CmdCancel;
		private System.Windows.Forms.CheckBox checkBoxCopyAOI;
		private System.Windows.Forms.Label label11;
		private System.Windows.Forms.TextBox txtJobType;
        private System.Windows.Forms.ComboBox comboDataWS;
        private System.Windows.Forms.CheckBox checkBox_dataWorkspace; 
	    private System.Windows.Forms.ComboBox comboBox_jobOwner;
        private System.Windows.Forms.CheckBox checkBox_jobOwner;
        private AssignmentControl assignmentControl;
        private System.Windows.Forms.CheckBox checkBoxCopyAttachments;
        private System.Windows.Forms.TabControl tbcProperties;
        private System.Windows.Forms.TabPage tbpGeneral;
        private System.Windows.Forms.TabPage tbpAdvanced;
        private System.ComponentModel.Container components = null;
		#endregion

        #region Constructor and dispose
        /// <summary>
        /// Constructor
        /// </summary>
        public frmCloneJobs(IJTXDatabase pDatabase, IJTXJob ipJob)
        {
            m_pDatabase = pDatabase;
            m_pBaseJob = ipJob as IJTXJob2;
            // Must run before the lines below, because they set Enabled on controls that
            // InitializeComponent creates.
            InitializeComponent();
            m_bManageDataworkspace = JTXUI.ConfigurationCache.HasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_MANAGE_DATA_WORKSPACE);
            m_bManageVersion = JTXUI.ConfigurationCache.HasPrivilege(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_MANAGE_VERSION);

            // sanity check if user has permission to perform these actions
            comboDataWS.Enabled = m_bManageDataworkspace && ((IJTXJobType2)m_pBaseJob.JobType).CanDataWorkspaceChange;
            cmdParentVersion.Enabled = m_bManageVersion;
            assignmentControl.AttachAsJobMode(m_pDatabase, m_pBaseJob);
            // Runs before Load, so Load's test on comboBox_jobOwner.Items.Count sees the filled
            // list.
            PopulateJobOwner();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
            // The database reference is dropped after the base class has disposed the controls.
            m_pDatabase = null;
        }
        #endregion

        #region Windows Form Designer generated code
    
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmCloneJobs));
            this.CmdOK = new System.Windows.Forms.Button();
            this.CmdCancel = new System.Windows.Forms.Button();
            this.textNumCopies = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.cmdParentVersion = new System.Windows.Forms.Button();
            this.cmdVersion = new System.Windows.Forms.Button();
            this.cmbBoxPriority = new System.Windows.Forms.ComboBox();
            this.DTPDueDate = new System.Windows.Forms.DateTimePicker();
            this.DTPStartDate = new System.Windows.Forms.DateTimePicker();
            this.txtBoxParentVersion = new System.Windows.Forms.TextBox();
            this.txtBoxVersion = new System.Windows.Forms.TextBox();
            this.txtBoxParentJob = new System.Windows.Forms.TextBox();
            this.txtBoxJobDescription = new System.Windows.Forms.TextBox();
            this.checkBoxAssignedTo = new System.Windows.Forms.CheckBox();
            this.checkBoxVersion = new System.Windows.Forms.CheckBox();
            this.checkBoxParentJob = new System.Windows.Forms.CheckBox();
            this.checkBoxParentVersion = new System.Windows.Forms.CheckBox();
            this.checkBoxPriority = new System.Windows.Forms.CheckBox();
            this.checkBoxDescription = new System.Windows.Forms.CheckBox();
            this.checkBoxStartDate = new System.Windows.Forms.CheckBox();
            this.checkBoxDueDate = new System.Windows.Forms.CheckBox();
            this.assignmentControl = new ESRI.ArcGIS.JTXUI.Forms.AssignmentControl();
            this.checkBoxCopyAttachments = new System.Windows.Forms.CheckBox();
            this.comboBox_jobOwner = new System.Windows.Forms.ComboBox();
            this.checkBox_jobOwner = new System.Windows.Forms.CheckBox();
            this.checkBox_dataWorkspace = new System.Windows.Forms.CheckBox();
            this.comboDataWS = new System.Windows.Forms.ComboBox();
            this.checkBoxCopyAOI = new System.Windows.Forms.CheckBox();
            this.label1 = new System.Windows.Forms.Label();
            this.txtJobType = new System.Windows.Forms.TextBox();
            this.tbcProperties = new System.Windows.Forms.TabControl();
            this.tbpGeneral = new System.Windows.Forms.TabPage();
            this.tbpAdvanced = new System.Windows.Forms.TabPage();
            this.tbcProperties.SuspendLayout();
            this.tbpGeneral.SuspendLayout();
            this.tbpAdvanced.SuspendLayout();
            this.SuspendLayout();
            // 
            // CmdOK
            // 
            resources.ApplyResources(this.CmdOK, "CmdOK");
            this.CmdOK.Name = "CmdOK";
            this.CmdOK.Click += new System.EventHandler(this.CmdOK_Click);
            // 
            // CmdCancel
            // 
            resources.ApplyResources(this.CmdCancel, "CmdCancel");
            this.CmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.CmdCancel.Name = "CmdCancel";
            this.CmdCancel.Click += new System.EventHandler(this.CmdCancel_Click);
            // 
            // textNumCopies
            // 
            resources.ApplyResources(this.textNumCopies, "textNumCopies");
            this.textNumCopies.Name = "textNumCopies";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label2.Name = "label2";
            // 
            // cmdParentVersion
            // 
            resources.ApplyResources(this.cmdParentVersion, "cmdParentVersion");
            this.cmdParentVersion.Name = "cmdParentVersion";
            this.cmdParentVersion.Click += new System.EventHandler(this.cmdParentVersion_Click);
            // 
            // cmdVersion
            // 
            resources.ApplyResources(this.cmdVersion, "cmdVersion");
            this.cmdVersion.Name = "cmdVersion";
            this.cmdVersion.Click += new System.EventHandler(this.cmdVersion_Click);
            // 
            // cmbBoxPriority
            // 
            resources.ApplyResources(this.cmbBoxPriority, "cmbBoxPriority");
            this.cmbBoxPriority.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbBoxPriority.Name = "cmbBoxPriority";
            // 
            // DTPDueDate
            // 
            resources.ApplyResources(this.DTPDueDate, "DTPDueDate");
            this.DTPDueDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.DTPDueDate.Name = "DTPDueDate";
            // 
            // DTPStartDate
            // 
            resources.ApplyResources(this.DTPStartDate, "DTPStartDate");
            this.DTPStartDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom;
            this.DTPStartDate.Name = "DTPStartDate";
            // 
            // txtBoxParentVersion
            // 
            resources.ApplyResources(this.txtBoxParentVersion, "txtBoxParentVersion");
            this.txtBoxParentVersion.BackColor = System.Drawing.SystemColors.ControlLight;
            this.txtBoxParentVersion.Name = "txtBoxParentVersion";
            this.txtBoxParentVersion.ReadOnly = true;
            // 
            // txtBoxVersion
            // 
            resources.ApplyResources(this.txtBoxVersion, "txtBoxVersion");
            this.txtBoxVersion.BackColor = System.Drawing.SystemColors.ControlLight;
            this.txtBoxVersion.Name = "txtBoxVersion";
            this.txtBoxVersion.ReadOnly = true;
            // 
            // txtBoxParentJob
            // 
            resources.ApplyResources(this.txtBoxParentJob, "txtBoxParentJob");
            this.txtBoxParentJob.Name = "txtBoxParentJob";
            // 
            // txtBoxJobDescription
            // 
            resources.ApplyResources(this.txtBoxJobDescription, "txtBoxJobDescription");
            this.txtBoxJobDescription.Name = "txtBoxJobDescription";
            // 
            // checkBoxAssignedTo
            // 
            resources.ApplyResources(this.checkBoxAssignedTo, "checkBoxAssignedTo");
            this.checkBoxAssignedTo.Checked = true;
            this.checkBoxAssignedTo.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxAssignedTo.Name = "checkBoxAssignedTo";
            this.checkBoxAssignedTo.CheckedChanged += new System.EventHandler(this.checkBoxAssignedTo_CheckedChanged);
            // 
            // checkBoxVersion
            // 
            resources.ApplyResources(this.checkBoxVersion, "checkBoxVersion");
            this.checkBoxVersion.Name = "checkBoxVersion";
            this.checkBoxVersion.CheckedChanged += new System.EventHandler(this.checkBoxVersion_CheckedChanged);
            // 
            // checkBoxParentJob
            // 
            resources.ApplyResources(this.checkBoxParentJob, "checkBoxParentJob");
            this.checkBoxParentJob.Checked = true;
            this.checkBoxParentJob.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxParentJob.Name = "checkBoxParentJob";
            this.checkBoxParentJob.CheckedChanged += new System.EventHandler(this.checkBoxParentJob_CheckedChanged);
            // 
            // checkBoxParentVersion
            // 
            resources.ApplyResources(this.checkBoxParentVersion, "checkBoxParentVersion");
            this.checkBoxParentVersion.Checked = true;
            this.checkBoxParentVersion.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxParentVersion.Name = "checkBoxParentVersion";
            this.checkBoxParentVersion.CheckedChanged += new System.EventHandler(this.checkBoxParentVersion_CheckedChanged);
            // 
            // checkBoxPriority
            // 
            resources.ApplyResources(this.checkBoxPriority, "checkBoxPriority");
            this.checkBoxPriority.Checked = true;
            this.checkBoxPriority.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxPriority.Name = "checkBoxPriority";
            this.checkBoxPriority.CheckedChanged += new System.EventHandler(this.checkBoxPriority_CheckedChanged);
            // 
            // checkBoxDescription
            // 
            resources.ApplyResources(this.checkBoxDescription, "checkBoxDescription");
            this.checkBoxDescription.Checked = true;
            this.checkBoxDescription.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxDescription.Name = "checkBoxDescription";
            this.checkBoxDescription.CheckedChanged += new System.EventHandler(this.checkBoxDescription_CheckedChanged);
            // 
            // checkBoxStartDate
            // 
            resources.ApplyResources(this.checkBoxStartDate, "checkBoxStartDate");
            this.checkBoxStartDate.Checked = true;
            this.checkBoxStartDate.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxStartDate.Name = "checkBoxStartDate";
            this.checkBoxStartDate.CheckedChanged += new System.EventHandler(this.checkBoxStartDate_CheckedChanged);
            // 
            // checkBoxDueDate
            // 
            resources.ApplyResources(this.checkBoxDueDate, "checkBoxDueDate");
            this.checkBoxDueDate.Checked = true;
            this.checkBoxDueDate.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxDueDate.Name = "checkBoxDueDate";
            this.checkBoxDueDate.CheckedChanged += new System.EventHandler(this.checkBoxDueDate_CheckedChanged);
            // 
            // assignmentControl
            // 
            this.assignmentControl.AssignedTo = "";
            this.assignmentControl.AssignedType = ESRI.ArcGIS.JTX.jtxAssignmentType.jtxATUser;
            resources.ApplyResources(this.assignmentControl, "assignmentControl");
            this.assignmentControl.Name = "assignmentControl";
            // 
            // checkBoxCopyAttachments
            // 
            resources.ApplyResources(this.checkBoxCopyAttachments, "checkBoxCopyAttachments");
            this.checkBoxCopyAttachments.Checked = true;
            this.checkBoxCopyAttachments.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxCopyAttachments.Name = "checkBoxCopyAttachments";
            this.checkBoxCopyAttachments.UseVisualStyleBackColor = true;
            // 
            // comboBox_jobOwner
            // 
            resources.ApplyResources(this.comboBox_jobOwner, "comboBox_jobOwner");
            this.comboBox_jobOwner.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox_jobOwner.Name = "comboBox_jobOwner";
            this.comboBox_jobOwner.Sorted = true;
            // 
            // checkBox_jobOwner
            // 
            resources.ApplyResources(this.checkBox_jobOwner, "checkBox_jobOwner");
            this.checkBox_jobOwner.Checked = true;
            this.checkBox_jobOwner.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBox_jobOwner.Name = "checkBox_jobOwner";
            this.checkBox_jobOwner.CheckedChanged += new System.EventHandler(this.checkBox_jobOwner_CheckedChanged);
            // 
            // checkBox_dataWorkspace
            // 
            resources.ApplyResources(this.checkBox_dataWorkspace, "checkBox_dataWorkspace");
            this.checkBox_dataWorkspace.Checked = true;
            this.checkBox_dataWorkspace.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBox_dataWorkspace.Name = "checkBox_dataWorkspace";
            this.checkBox_dataWorkspace.CheckedChanged += new System.EventHandler(this.checkBox_dataWorkspace_CheckedChanged);
            // 
            // comboDataWS
            // 
            resources.ApplyResources(this.comboDataWS, "comboDataWS");
            this.comboDataWS.BackColor = System.Drawing.SystemColors.ControlLight;
            this.comboDataWS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboDataWS.Name = "comboDataWS";
            this.comboDataWS.SelectedIndexChanged += new System.EventHandler(this.comboDataWS_SelectedIndexChanged);
            // 
            // checkBoxCopyAOI
            // 
            resources.ApplyResources(this.checkBoxCopyAOI, "checkBoxCopyAOI");
            this.checkBoxCopyAOI.Checked = true;
            this.checkBoxCopyAOI.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBoxCopyAOI.Name = "checkBoxCopyAOI";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Name = "label1";
            // 
            // txtJobType
            // 
            resources.ApplyResources(this.txtJobType, "txtJobType");
            this.txtJobType.Name = "txtJobType";
            // 
            // tbcProperties
            // 
            this.tbcProperties.Controls.Add(this.tbpGeneral);
            this.tbcProperties.Controls.Add(this.tbpAdvanced);
            resources.ApplyResources(this.tbcProperties, "tbcProperties");
            this.tbcProperties.Name = "tbcProperties";
            this.tbcProperties.SelectedIndex = 0;
            // 
            // tbpGeneral
            // 
            this.tbpGeneral.BackColor = System.Drawing.SystemColors.Control;
            this.tbpGeneral.Controls.Add(this.assignmentControl);
            this.tbpGeneral.Controls.Add(this.checkBoxAssignedTo);
            this.tbpGeneral.Controls.Add(this.checkBoxStartDate);
            this.tbpGeneral.Controls.Add(this.comboBox_jobOwner);
            this.tbpGeneral.Controls.Add(this.cmbBoxPriority);
            this.tbpGeneral.Controls.Add(this.checkBoxPriority);
            this.tbpGeneral.Controls.Add(this.txtBoxJobDescription);
            this.tbpGeneral.Controls.Add(this.DTPDueDate);
            this.tbpGeneral.Controls.Add(this.checkBoxDescription);
            this.tbpGeneral.Controls.Add(this.txtBoxParentJob);
            this.tbpGeneral.Controls.Add(this.DTPStartDate);
            this.tbpGeneral.Controls.Add(this.checkBoxParentJob);
            this.tbpGeneral.Controls.Add(this.checkBox_jobOwner);
            this.tbpGeneral.Controls.Add(this.checkBoxDueDate);
            resources.ApplyResources(this.tbpGeneral, "tbpGeneral");
            this.tbpGeneral.Name = "tbpGeneral";
            // 
            // tbpAdvanced
            // 
            this.tbpAdvanced.BackColor = System.Drawing.SystemColors.Control;
            this.tbpAdvanced.Controls.Add(this.checkBox_dataWorkspace);
            this.tbpAdvanced.Controls.Add(this.checkBoxParentVersion);
            this.tbpAdvanced.Controls.Add(this.checkBoxCopyAttachments);
            this.tbpAdvanced.Controls.Add(this.checkBoxCopyAOI);
            this.tbpAdvanced.Controls.Add(this.cmdVersion);
            this.tbpAdvanced.Controls.Add(this.txtBoxParentVersion);
            this.tbpAdvanced.Controls.Add(this.txtBoxVersion);
            this.tbpAdvanced.Controls.Add(this.checkBoxVersion);
            this.tbpAdvanced.Controls.Add(this.comboDataWS);
            this.tbpAdvanced.Controls.Add(this.cmdParentVersion);
            resources.ApplyResources(this.tbpAdvanced, "tbpAdvanced");
            this.tbpAdvanced.Name = "tbpAdvanced";
            // 
            // frmCloneJobs
            // 
            this.AcceptButton = this.CmdOK;
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.CmdCancel;
            this.Controls.Add(this.tbcProperties);
            this.Controls.Add(this.CmdOK);
            this.Controls.Add(this.CmdCancel);
            this.Controls.Add(this.textNumCopies);
            this.Controls.Add(this.txtJobType);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmCloneJobs";
            this.ShowInTaskbar = false;
            this.Load += new System.EventHandler(this.frmCloneJobs_Load);
            this.tbcProperties.ResumeLayout(false);
            this.tbpGeneral.ResumeLayout(false);
            this.tbpGeneral.PerformLayout();
            this.tbpAdvanced.ResumeLayout(false);
            this.tbpAdvanced.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
		#endregion

        #region Form initialization

        /// <summary>
        /// Fills the controls from the base job and configuration; any exception is shown in a
        /// message box, and controls not yet reached keep their designer values.
        /// </summary>
        private void frmCloneJobs_Load(object sender, System.EventArgs e)
        {
            try
            {
                m_pConfig = m_pDatabase.ConfigurationManager;
                m_pUsers = m_pConfig.Users;
                m_pUserGroups = m_pConfig.UserGroups;
                m_pPriorities = JTXUI.ConfigurationCache.GetPrioritiesSortedByPriority();

                foreach (IJTXPriority pPriority in m_pPriorities.Values)
                    cmbBoxPriority.Items.Add(pPriority.Name);

                txtJobType.Text = m_pBaseJob.JobType.Name;

                // The assignment control
                assignmentControl.AssignedType = m_pBaseJob.AssignedType;
                assignmentControl.AssignedTo = m_pBaseJob.AssignedTo;
                
                // The Data Workspace control - use the original version instead of the name, as the
                // name may have changed in replica situations.
                IJTXDataWorkspaceNameSet dataWorkspaceNames = ((IJTXDatabase2)m_pDatabase).GetDataWorkspaceNames(null);
                comboDataWS.Items.Clear();
                comboDataWS.Sorted = true;
                // A WSObject wrapping null is the blank entry; choosing it clears the selected
                // workspace.
                comboDataWS.Items.Add(new WSObject(null));
                // Setting SelectedIndex fires comboDataWS_SelectedIndexChanged, which nulls
                // m_ipSelectedDataWorkspaceName. That is why the base job's active database is
                // assigned on the next line, after this call.
                comboDataWS.SelectedIndex = 0;
                m_ipSelectedDataWorkspaceName = m_pBaseJob.ActiveDatabase;
                WSObject wsObj = null;
                for (Int32 i = 0; i < dataWorkspaceNames.Count; i++)
                {
                  WSObject obj = new WSObject(dataWorkspaceNames[i]);
                  comboDataWS.Items.Add(obj);
                  // Entries are matched by DatabaseID text rather than by object identity, because
                  // each WSObject wraps a freshly fetched name.
                  if (m_ipSelectedDataWorkspaceName != null && m_ipSelectedDataWorkspaceName.DatabaseID.ToString() == dataWorkspaceNames[i].DatabaseID.ToString())
                    wsObj = obj;
                }

                // Selecting the match fires comboDataWS_SelectedIndexChanged again, which
                // overwrites the parent version box with the workspace's version. The base job's
                // own parent version is written further down, so it is the value that remains.
                if (m_ipSelectedDataWorkspaceName != null)
                  comboDataWS.SelectedItem = wsObj;

                if (comboBox_jobOwner.Items.Count > 0)
                    comboBox_jobOwner.SelectedItem = m_pBaseJob.OwnedBy;

                // Other data
                txtBoxVersion.Text = m_pBaseJob.VersionName;
                txtBoxParentJob.Text = m_pBaseJob.ParentJob.ToString();
                txtBoxParentVersion.Text = m_pBaseJob.ParentVersion;
                if (m_pBaseJob.Priority != null)
                {
                    cmbBoxPriority.Text = m_pBaseJob.Priority.Name;
                }
                // NullDate is the sentinel for no date. Unchecking the box fires its handler,
                // which disables the picker, so CmdOK_Click falls back to the job type default.
                if (m_pBaseJob.StartDate == ESRI.ArcGIS.JTX.CommonUtilities.Constants.NullDate)
                {
                    checkBoxStartDate.Checked = false;
                }
                else
                {
                    DTPStartDate.Value = m_pBaseJob.StartDate;
                }
                if (m_pBaseJob.DueDate == ESRI.ArcGIS.JTX.CommonUtilities.Constants.NullDate)
                {
                    checkBoxDueDate.Checked = false;
                }
                else
                {
                    DTPDueDate.Value = m_pBaseJob.DueDate;
                }
                txtBoxJobDescription.Text = m_pBaseJob.Description;
                // The AOI copy option is offered only when the configuration allows overlapping
                // AOIs; CmdOK_Click checks Enabled as well as Checked.
                checkBoxCopyAOI.Enabled = ConfigurationCache.AOIOverlapType == aoiOverlapType.aoiOverlapAllowed;
            }
            catch (System.Exception Ex) 
            {
                System.Windows.Forms.MessageBox.Show (Ex.Message);
            }
        }

        #endregion

        #region Event handlers for the checkboxes
        /// <summary>
        /// Only the control's Enabled state follows the box; CmdOK_Click reads checkBoxAssignedTo
        /// itself.
        /// </summary>
        private void checkBoxAssignedTo_CheckedChanged(object sender, System.EventArgs e)
        {
          assignmentControl.Enabled = checkBoxAssignedTo.Checked;
        }

        /// <summary>
        /// CmdOK_Click copies the version name only while txtBoxVersion is enabled, so both the box
        /// and the privilege are needed for a version to be set.
        /// </summary>
        private void checkBoxVersion_CheckedChanged(object sender, System.EventArgs e)
        {
            txtBoxVersion.Enabled = checkBoxVersion.Checked && m_bManageVersion;
            cmdVersion.Enabled = checkBoxVersion.Checked && m_bManageVersion;
        }

        /// <summary>
        /// After a version is picked, finds it in the selected workspace, or in the database's own
        /// workspace when none is selected, and shows its parent, or an empty string for a version
        /// with no parent. A null or empty result from GetVersion leaves everything unchanged.
        /// </summary>
        private void cmdVersion_Click(object sender, System.EventArgs e)
        {
            string sVersion = GetVersion();
            if (!String.IsNullOrEmpty(sVersion))
            {
                txtBoxVersion.Text = sVersion;
                IVersionedWorkspace ipVersionedWS = m_ipSelectedDataWorkspaceName != null ? (IVersionedWorkspace)(m_pDatabase as IJTXDatabase2).GetDataWorkspace(m_ipSelectedDataWorkspaceName.DatabaseID, "") : (IVersionedWorkspace)m_pDatabase.DataWorkspace;
                IVersion ipVersion = ipVersionedWS.FindVersion(sVersion);
                txtBoxParentVersion.Text = ipVersion.HasParent() ? ipVersion.VersionInfo.Parent.VersionName : "";
            }
        }

        private void checkBoxParentJob_CheckedChanged(object sender, System.EventArgs e)
        {
            txtBoxParentJob.Enabled = checkBoxParentJob.Checked;
        }

        private void checkBoxParentVersion_CheckedChanged(object sender, System.EventArgs e)
        {
            cmdParentVersion.Enabled = checkBoxParentVersion.Checked && m_bManageVersion;
        }

        private void checkBox_dataWorkspace_CheckedChanged(object sender, System.EventArgs e)
        {
            comboDataWS.Enabled = checkBox_dataWorkspace.Checked && m_bManageDataworkspace && ((IJTXJobType2)m_pBaseJob.JobType).CanDataWorkspaceChange;
        }

        /// <summary>
        /// Picking a parent version clears any explicit version. Unchecking checkBoxVersion fires
        /// its handler, which disables txtBoxVersion, so CmdOK_Click then leaves VersionName as
        /// cloned.
        /// </summary>
        private void cmdParentVersion_Click(object sender, System.EventArgs e)
        {
            string sVersion = GetVersion();
            if (!String.IsNullOrEmpty(sVersion))
            {
                txtBoxParentVersion.Text = sVersion;
                checkBoxVersion.Checked = false;
                txtBoxVersion.Text = "";
            }
        }

        private void checkBoxPriority_CheckedChanged(object sender, System.EventArgs e)
        {
          cmbBoxPriority.Enabled = checkBoxPriority.Checked;
        }

        private void checkBoxStartDate_CheckedChanged(object sender, System.EventArgs e)
        {
            DTPStartDate.Enabled = checkBoxStartDate.Checked;
        }

        private void checkBoxDueDate_CheckedChanged(object sender, System.EventArgs e)
        {
            DTPDueDate.Enabled = checkBoxDueDate.Checked;
        }

        private void checkBoxDescription_CheckedChanged(object sender, System.EventArgs e)
        {
            txtBoxJobDescription.Enabled = checkBoxDescription.Checked;
        }

        private void checkBox_jobOwner_CheckedChanged(object sender, System.EventArgs e)
        {
            comboBox_jobOwner.Enabled = checkBox_jobOwner.Checked;
        }

        /// <summary>
        /// Lists every user's full name and selects the base job's owner by exact full-name match,
        /// or the first entry when there is no match. Because the combo is sorted, the first entry
        /// is alphabetical.
        /// </summary>
        private void PopulateJobOwner()
        {
            string sFullname = ConfigurationCache.GetFullnameFromUsername(m_pBaseJob.OwnedBy);
            comboBox_jobOwner.Items.Clear();

            IJTXUserSet pUsers = m_pDatabase.ConfigurationManager.Users;
            if( pUsers != null )
            {
                IJTXUser pUser;
                // The user set is walked with Next until it returns null, and users without a full
                // name are skipped.
                while ((pUser = pUsers.Next()) != null)
                {
                    if (pUser.FullName != null)
                        comboBox_jobOwner.Items.Add(pUser.FullName);
                }

                if (comboBox_jobOwner.Items.Count > 0)
                {
                    int iIndex = comboBox_jobOwner.FindStringExact(sFullname);
                    comboBox_jobOwner.SelectedIndex = iIndex >= 0 ? iIndex : 0;
                }
            }
            // must be jobclient is configured (not geodatabase connection), or lost privileges to see users list.  Change behavior to static, and disable the checkbox
            else
            {
                // Unchecking fires checkBox_jobOwner_CheckedChanged, which disables the combo, so
                // CmdOK_Click leaves the owner as cloned.
                checkBox_jobOwner.Checked = false;
                checkBox_jobOwner.Enabled = false;
            }
        }

        /// <summary>
        /// Checks privileges from widest to narrowest: all users, then users in the caller's
        /// groups, then only the current user. Returns null when none of the three privileges is
        /// held.
        /// </summary>
        private Dictionary<string, IJTXUser> GetUsersCurrentUserCanAssignJobsTo()
        {
            Dictionary<string, IJTXUser> userDictionary = null;
            if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_ASSIGN_ANY_JOB))
                userDictionary = ConfigurationCache.GetUsers();
            else if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_GROUP_JOB_ASSIGN))
                userDictionary = ConfigurationCache.GetUsersInUsersGroups();
            else if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_INDIVIDUAL_JOB_ASSIGN))
            {
                IJTXUser currentUser = ConfigurationCache.GetCurrentJTXUser();
                userDictionary = new Dictionary<string, IJTXUser>();
                userDictionary.Add(currentUser.UserName, currentUser);
            }
            return userDictionary;
        }
        #endregion

        #region Button handlers, etc
        /// <summary>
        /// Clones the base job, then for each copy applies either the dialog value or the job type
        /// default, stores it, updates its status, logs the clone and sends a notification. On any
        /// exception it shows a message and returns, so the dialog stays open.
        /// </summary>
        private void CmdOK_Click(object sender, System.EventArgs e)
        {
          try
          {
              // Convert.ToInt32 throws on empty or non-numeric text; the catch below reports it
              // before any job is cloned.
              int iNumCopies = System.Convert.ToInt32(textNumCopies.Text);
              // The parent job is parsed once, before the loop; a disabled or empty box gives 0,
              // and that 0 is never applied.
              int iParentJob = (txtBoxParentJob.Enabled && txtBoxParentJob.Text != "") ? System.Convert.ToInt32(txtBoxParentJob.Text) : 0;
              IJTXJobManager pManager = m_pDatabase.JobManager;
              m_pJobs = pManager.CloneJob(m_pBaseJob, iNumCopies, ConfigurationCache.AutoCommitWorkflow);
              IJTXAttachmentSet ipAttSet = null;
              // The base job's attachment set is read once and rewound for each copy in the loop.
              if (checkBoxCopyAttachments.Enabled && checkBoxCopyAttachments.Checked)
              {
                  ipAttSet = m_pBaseJob.Attachments;
              }

              // Assign other values
              for (Int32 i = 0; i < m_pJobs.Count; i++)
              {
                  IJTXJob2 ipJob = m_pJobs[i] as IJTXJob2;
                  IJTXJobType ipJobType = ipJob.JobType;

                  // Set assignment
                  if (checkBoxAssignedTo.Checked)
                  {
                    ipJob.AssignedTo = assignmentControl.AssignedTo;
                    ipJob.AssignedType = assignmentControl.AssignedType;
                  }

                  // Set data workspace
                  if (checkBox_dataWorkspace.Checked && m_ipSelectedDataWorkspaceName != null)
                  {
                    ipJob.SetActiveDatabase(m_ipSelectedDataWorkspaceName.DatabaseID);
                  }

                  // The combo holds full names, so the choice is turned back into a username
                  // before it is stored.
                  if (checkBox_jobOwner.Checked && comboBox_jobOwner.SelectedItem != null)
                        ipJob.OwnedBy = ConfigurationCache.GetUsernameFromFullName((string)comboBox_jobOwner.SelectedItem);

                  //Version Name
                  if (txtBoxVersion.Enabled)
                  {
                      ipJob.VersionName = txtBoxVersion.Text;
                  }

                  // Parent job
                  if (txtBoxParentJob.Enabled && txtBoxParentJob.Text != "")
                  {
                      ipJob.ParentJob = iParentJob;
                  }

                  // Parent version
                  if (checkBoxParentVersion.Checked)
                  {
                      ipJob.ParentVersion = txtBoxParentVersion.Text;
                  }
                  else
                  {
                      // Optionally use the default parent version from the job type
                      ipJob.ParentVersion = ipJobType.DefaultParentVersionName;
                  }

                  // Priority
                  if (cmbBoxPriority.Enabled && cmbBoxPriority.SelectedIndex >= 0)
                  {
                    ipJob.Priority = m_pPriorities.Values[cmbBoxPriority.SelectedIndex];
                  }
                  else
                  {
                    ipJob.Priority = ipJobType.DefaultPriority;
                  }

                  // Start date
                  if (DTPStartDate.Enabled)
                  {
                    ipJob.StartDate = DTPStartDate.Value;
                  }
                  // handle default start date = current date
                  else if (ipJobType.DefaultStartDate.Date == Constants.NullDate.Subtract(new TimeSpan(1, 0, 0, 0)))
                      ipJob.StartDate = JobUtilities.ConvertTimeToMidday(DateTime.Now);
                  else
                  {
                      ipJob.StartDate = ipJobType.DefaultStartDate;
                  }

                  // Due date
                  if (DTPDueDate.Enabled)
                  {
                      // Only the due date from the picker is moved to midday; the start date from
                      // its picker is stored as picked.
                      ipJob.DueDate = JobUtilities.ConvertTimeToMidday(DTPDueDate.Value);
                
                  }
                  else if (ipJobType.DefaultDueDate != Constants.NullDate)
                  {
                      ipJob.DueDate = ipJobType.DefaultDueDate;
                  }
                  else if (ipJobType.DefaultJobDuration > 0)
                  {
                      DateTime computeDueDate;
                      if (ipJobType.DefaultStartDate == Constants.NullDate)
                          computeDueDate = JobUtilities.ConvertTimeToMidday(DateTime.Now);
                      else
                          computeDueDate = ipJobType.DefaultStartDate;

                      ipJob.DueDate = computeDueDate.AddDays(ipJobType.DefaultJobDuration);
                  }
                    
                  // Description
                  if (txtBoxJobDescription.Enabled)
                  {
                    ipJob.Description = txtBoxJobDescription.Text;
                  }
                  else
                  {
                    ipJob.Description = ipJobType.DefaultDescription;
                  }

                  // LOI
                  if (checkBoxCopyAOI.Enabled && checkBoxCopyAOI.Checked)
                  {
                      IJTXJob7 job7 = ipJob as IJTXJob7;
                      job7.LOIExtent = ((IJTXJob7)m_pBaseJob).LOIExtent;
                  }

                  // Attachments
                  if (checkBoxCopyAttachments.Enabled && checkBoxCopyAttachments.Checked)
                  {
                      // Rewinding is needed because the same set is walked once per copy. Link
                      // attachments are re-added by folder plus file name, URL attachments use
                      // Folder as the address, and every other store type is extracted and
                      // re-embedded as data.
                      ipAttSet.Reset();
                      IJTXAttachment ipAtt = null;
                      while ((ipAtt = ipAttSet.Next()) != null)
                      {
                          if (ipAtt.StoreType == jtxFileStorageType.jtxFileStorageTypeLink)
                          {
                              String path = System.IO.Path.Combine(ipAtt.Folder, ipAtt.FileName);
                              ipJob.AddAttachment(path, jtxFileStorageType.jtxFileStorageTypeLink, ipAtt.Type);
                          }
                          else if (ipAtt.StoreType == jtxFileStorageType.jtxFileStorageTypeURL)
                          {
                              String path = ipAtt.Folder;
                              ipJob.AddAttachment(path, jtxFileStorageType.jtxFileStorageTypeURL, ipAtt.Type);
                          }
                          else
                          {
                              IMemoryBlobStream ipStream = ((IJTXAttachment2)ipAtt).Extract();
                              IJTXJob4 job4 = (IJTXJob4)ipJob;
                              int id = 0;
                              job4.AddAttachmentWithData(ipAtt.FileName, ipStream, ipAtt.Type, out id);
                          }
                      }
                  }

                  // The copy is stored before the status update, logging and notification that
                  // follow.
                  ipJob.Store();

                  // Update the actual status, if the current status is set, it will be used and cached
                  // otherwise a call will be made to determine the highest applicable status
                  JobUtilities.UpdateStatusOfJob(m_pDatabase, ipJob, true);

                  // Log creation action and send notification
                  IJTXActivityType pActType = JTXUI.ConfigurationCache.GetActivityType(Constants.ACTTYPE_CLONE_JOB);
                  // The source job ID goes under [CLONESOURCE] and is used by both the activity
                  // log and the notification. The log entry is written only when the clone
                  // activity type is configured, but the notification is always sent.
                  IPropertySet pAttrs = new PropertySetClass();
                  pAttrs.SetProperty("[CLONESOURCE]", m_pBaseJob.ID.ToString());
                  if (pActType != null)
                  {
                      ipJob.LogJobAction(pActType, pAttrs, "");
                  }
                  JobUtilities.SendNotification(Constants.NOTIF_JOB_CLONED, m_pDatabase, ipJob, pAttrs);
              }
          }
            catch (COMException Ex) 
            {
                //if the data reviewer extension is not installed then the user enters the
                //data reviewer activity type into jobtypetrackedchanges, we want a friendly error message
                if (Ex.ErrorCode == -2147216083)
                {
                    System.Windows.Forms.MessageBox.Show(LocDB.InvalidColumn,
                        LocDB.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Warning);
                }
                else
                    System.Windows.Forms.MessageBox.Show (Ex.Message);
                return;
            }
            catch (System.Exception Ex) 
            {
                System.Windows.Forms.MessageBox.Show (Ex.Message);
                return;
            }

			// Close with a success code
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.Close ();
        }

        /// <summary>
        /// Close without cloning
        /// </summary>
        private void CmdCancel_Click(object sender, System.EventArgs e)
        {
            // Clearing the jobs makes JobSet return null after a cancel.
            m_pJobs = null;
            this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Close();
        }

        /// <summary>
        /// Gets the resulting jobs
        /// </summary>
        public IJTXJobSet JobSet
        {
            // Null until CmdOK_Click has cloned the jobs, and null again after Cancel.
            get { return m_pJobs; }
        }

        /// <summary>
        /// Also fires from Load's SelectedIndex and SelectedItem assignments. A real workspace name
        /// is stored and its version is shown as the parent version; the blank entry clears both.
        /// </summary>
        private void comboDataWS_SelectedIndexChanged(object sender, System.EventArgs e)
        {
          ComboBox cmb = (sender as ComboBox);

          WSObject wsObj = (cmb.SelectedItem as WSObject);
          IJTXDataWorkspaceName ipName = wsObj != null ? wsObj.Name : null;
          if (ipName != null)
          {
            m_ipSelectedDataWorkspaceName = ipName;
            txtBoxParentVersion.Text = ipName.Version;
          }
          else
          {
            m_ipSelectedDataWorkspaceName = null;
            txtBoxParentVersion.Text = "";
          }
        }

        /// <summary>
        /// Returns the picked version name. When the database supports multiple data workspaces and
        /// none is selected, it returns an empty string without showing a dialog, and it returns
        /// null after showing an exception message. Callers treat both results as no choice.
        /// </summary>
        private String GetVersion()
        {
            try
            {
                IVersionedWorkspace ipWorkspace = null;
                IJTXDatabase2 db2 = (m_pDatabase as IJTXDatabase2);
                if (db2.SupportsMultipleDatabases)
                {
                    if (m_ipSelectedDataWorkspaceName != null)
                    {
                        ipWorkspace = db2.GetDataWorkspace(m_ipSelectedDataWorkspaceName.DatabaseID, "") as IVersionedWorkspace;
                    }
                    else
                    {
                        return "";
                    }
                }
                else
                {
                    // A single-workspace database always uses its own data workspace, whatever the
                    // combo holds.
                    ipWorkspace = m_pDatabase.DataWorkspace as IVersionedWorkspace;
                }
                // Whatever the dialog's Version holds when it closes is returned, including after
                // it is dismissed without a pick.
                promptSelectVersion dlg = new promptSelectVersion(ipWorkspace.Versions);

                dlg.ShowDialog();
                return dlg.Version;
            }
            catch (System.Exception Ex)
            {
                System.Windows.Forms.MessageBox.Show(Ex.Message);
                return null;
            }
        }

        #endregion
    }
}
