/*
 * Shows a workflow step's properties in a two-tab dialog and writes edits back to the step. The
 * constructor fills the first tab directly, and each later tab switch reloads that tab from the
 * step, its step type and ConfigurationCache. The first load of tab one copies the step's flags,
 * name, status, notification type and default percent complete into the controls. Later loads only
 * rebuild the two combo boxes and keep the current choice. OK parses the percent text into
 * m_percentComplete, then ApplyChanges copies the controls onto the step and stores it. The
 * clear-assignment button stores the step at once, whatever button later closes the dialog.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX.Utilities;

using ESRI.ArcGIS.Geodatabase;

using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Dialog for viewing and editing the properties of a workflow step.
	/// </summary>
	public class StepPropForm : System.Windows.Forms.Form
	{
		private ESRI.ArcGIS.JTX.IJTXDatabase m_ipDatabase;
		private ESRI.ArcGIS.JTX.IJTXStep m_ipStep;
		private List<string> m_shownUserList;
		private List<string> m_shownGroupList;
		private bool m_bEditable;
		private bool m_bIsConfig;

		// For step assignments
		private bool m_bCheckPrivileges;
		/// <summary>
		/// When true, TabPage1_Load sets the three assignment flags below from the user's
		/// privileges. If m_bCheckPrivileges is false, all three become true.
		/// </summary>
		private bool m_bStepAssignable;
		private bool m_bCanAssignAnyStep = false;
		private bool m_bHasGroupAssignment = false;
		private bool m_bHasIndividualAssignment = false;
		private bool m_bBadAssignment = false;
		private bool m_bCanReassign = true;

		private string m_sLabel;
		private bool isMouseDownInNodeArea ;

		/// <summary>
		/// Default percent complete as typed. Null means not set. The first load of tab one sets it
		/// from the step, the OK handler sets it from the text box, and PercentComplete returns it.
		/// </summary>
		private System.Nullable<double> m_percentComplete;

		/// <summary>
		/// True until tab one has copied the step's values once. Later loads of tab one keep what
		/// the user has changed.
		/// </summary>
		private bool m_bFirstLoad;

		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.TabControl StepPropTab;
		private System.Windows.Forms.TabPage tabPage1;
		private System.Windows.Forms.TabPage tabPage2;
		private System.Windows.Forms.TextBox textbox_name;
		private System.Windows.Forms.Label label_name;
		private System.Windows.Forms.GroupBox groupBox_description;
		private System.Windows.Forms.TextBox textBox_description;
		private System.Windows.Forms.GroupBox groupBox1;
		private System.Windows.Forms.ComboBox cboNotificationTypes;
		private System.Windows.Forms.GroupBox groupBox_options;
		private System.Windows.Forms.CheckBox checkBox_canSkip;
		private System.Windows.Forms.CheckBox checkBox_selfCheck;
		private System.Windows.Forms.CheckBox checkBox_autoRun;
		private System.Windows.Forms.CheckBox checkBox_startsConcurrency;
		private System.Windows.Forms.GroupBox groupBox_status;
		private System.Windows.Forms.ComboBox comboBox_workflowStatus;
		private System.Windows.Forms.TextBox textBox_percentComplete;
		private System.Windows.Forms.Label label4;
		private System.Windows.Forms.Label label6;
		private System.Windows.Forms.Label label5;
		private System.Windows.Forms.Label label3;
		private System.Windows.Forms.Button button_cancel;
		private System.Windows.Forms.Button button_okay;
		private System.Windows.Forms.Label label_stepTypeName;
		private System.Windows.Forms.Label label_stepID;
		private System.Windows.Forms.GroupBox groupBox_executionProperties;
		private System.Windows.Forms.TextBox textBox_arguments;
		private System.Windows.Forms.Label label2;
		private System.Windows.Forms.TextBox textBox_executable;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.GroupBox groupBox_advancedOptions;
		private System.Windows.Forms.CheckBox checkBox_hideJTX;
		private System.Windows.Forms.CheckBox checkBox_async;
		private System.Windows.Forms.PictureBox pictureBox1;
		private System.Windows.Forms.PictureBox pictureBox2;
		private System.Windows.Forms.PictureBox pictureBox3;
		private System.Windows.Forms.PictureBox pictureBox4;
		private System.Windows.Forms.ToolTip toolTip1;
		private System.Windows.Forms.GroupBox groupBox_stepAssignment;
		private System.Windows.Forms.TextBox textBox_stepAssignment;
		private System.Windows.Forms.Button button_clearAssignment;


		public StepPropForm(ESRI.ArcGIS.JTX.IJTXDatabase ipDatabase, ESRI.ArcGIS.JTX.IJTXStep ipStep, string sLabel, bool bEnableEditMode, bool bCheckPrivileges, bool bStepAssignable, bool bIsConfig)
		{
			// Must run before SetEditMode and TabPage1_Load, because both use the designer-created
			// controls.
			InitializeComponent();
			
			m_ipDatabase = ipDatabase;
			m_ipStep = ipStep;
			m_bCheckPrivileges = bCheckPrivileges;
			m_bStepAssignable = bStepAssignable;
			m_sLabel = sLabel;
			SetEditMode(bEnableEditMode);
			m_bIsConfig = bIsConfig;

			// Must be set before TabPage1_Load so that the first fill copies the step's stored
			// values.
			m_bFirstLoad = true;

			// Set and then load the first tab of the property form
			StepPropTab.SelectedIndex = 0;
			// The designer already selects index 0, so tab one is filled here directly rather than
			// through StepPropTab_SelectedIndexChanged.
			TabPage1_Load();
		}

		/// <summary>
		/// The step being edited.
		/// </summary>
		public ESRI.ArcGIS.JTX.IJTXStep Step
		{
			get
			{
				return m_ipStep;
			}
		}

		/// <summary>
		/// Holds the label passed to the constructor until ApplyChanges replaces it with the edited
		/// name, so callers read it after an OK result.
		/// </summary>
		public string StepLabel
		{
			get
			{
				return m_sLabel;
			}
		}

		#region "Private functions"

		/// <summary>
		/// The name box's read-only state is set separately in TabPage1_Load. m_bEditable also
		/// decides whether OK is enabled.
		/// </summary>
		private void SetEditMode(bool bEditable)
		{
			groupBox_options.Enabled = bEditable;
			groupBox_advancedOptions.Enabled = bEditable;
			textBox_percentComplete.ReadOnly = !bEditable;
			comboBox_workflowStatus.Enabled = bEditable;
			cboNotificationTypes.Enabled = bEditable;

			m_bEditable = bEditable;
		}

		/// <summary>
		/// Copies every control value onto the step, then calls Store once. Status -1 means the
		/// blank status entry was chosen, and an empty notification GUID means the blank
		/// notification entry. m_sLabel changes only after Store returns, so a failing Store leaves
		/// the old label.
		/// </summary>
		private void ApplyChanges()
		{
			ESRI.ArcGIS.JTX.IJTXStep4 ipStep4 = (ESRI.ArcGIS.JTX.IJTXStep4)m_ipStep;

			m_ipStep.Async = Asynchronous;
			m_ipStep.AutoRun = AutoRun;
			m_ipStep.CanSpawnConcurrency = StartsConcurrency;

			ipStep4.StatusID = StatusID;

			// A negative value marks the default percent complete as not set.
			if (PercentComplete.HasValue)
                ipStep4.DefaultPercComplete = PercentComplete.Value;
			else
                ipStep4.DefaultPercComplete = -1;

		    ipStep4.NotificationType = NotificationTypeGUID;
		
			m_ipStep.CanSkip = checkBox_canSkip.Checked;
			m_ipStep.SelfCheck = checkBox_selfCheck.Checked;

			((ESRI.ArcGIS.JTX.IJTXStep3)(object)m_ipStep).StepName = textbox_name.Text;

			m_ipStep.Store();

			m_sLabel = textbox_name.Text;
		}

		/// <summary>
		/// OK needs both edit mode and a non-empty name. For example, clearing the name box
		/// disables OK until a character is typed.
		/// </summary>
		private void CheckEnabledControls()
		{
			button_okay.Enabled = m_bEditable && textbox_name.Text.Length > 0;
		}


		/// <summary>
		/// Parses the percent text before anything is stored. "50" becomes 50. Blank or all-space
		/// text becomes null and is stored as -1. Text such as "abc" shows a message and returns,
		/// so the dialog stays open and the step is not touched. Parsing uses the current culture.
		/// </summary>
		private void button_okay_Click(object sender, System.EventArgs e)
		{
			double dblPercentComplete;

			if (Double.TryParse(textBox_percentComplete.Text, out dblPercentComplete))
				m_percentComplete = new System.Nullable<double>(dblPercentComplete);
			else if (textBox_percentComplete.Text.Trim().Length == 0)
			{
				m_percentComplete = new System.Nullable<double>();
			}
			else
			{
				MessageBox.Show(this, Resources.PercentCompleteExpectsDouble, Resources.InputError, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				return;
			}
			ApplyChanges();
			
			this.DialogResult = System.Windows.Forms.DialogResult.OK;
			this.Close();
		}

		private void button_cancel_Click(object sender, System.EventArgs e)
		{
			this.DialogResult = System.Windows.Forms.DialogResult.Cancel;
			this.Close();
		}

		private void TabPage1_Load()
		{
			// Privileges are read again on every load of tab one.
			List<string> privs = ConfigurationCache.GetPrivileges();

			button_okay.Enabled = m_bEditable;
			if(m_bStepAssignable)
			{
				m_bCanAssignAnyStep = !m_bCheckPrivileges || privs.Contains(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_ASSIGN_ANY_STEP);
				m_bHasGroupAssignment = !m_bCheckPrivileges || privs.Contains(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_GROUP_STEP_ASSIGN);
				m_bHasIndividualAssignment = !m_bCheckPrivileges || privs.Contains(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_INDIVIDUAL_STEP_ASSIGN);
			}

			ESRI.ArcGIS.JTX.IJTXStep4 step4;
			step4 = (ESRI.ArcGIS.JTX.IJTXStep4)m_ipStep;

			if (m_bFirstLoad)
			{
				checkBox_canSkip.Checked = Step.CanSkip;
				checkBox_selfCheck.Checked = Step.SelfCheck;

				checkBox_autoRun.Checked = Step.AutoRun;
				checkBox_startsConcurrency.Checked = Step.CanSpawnConcurrency;
				checkBox_async.Checked = Step.Async;
			
				// Load the step's type to get the description
				ESRI.ArcGIS.JTX.IJTXStepType ipStepType = m_ipDatabase.ConfigurationManager.GetStepTypeByID(Step.StepTypeID);
				// Load the data from the step into the form
				textBox_description.Text = ipStepType.Description;

				// Load the tab 1 values
				textbox_name.Text = m_sLabel;
				textbox_name.ReadOnly = !m_bEditable;

				LoadStatuses(step4.StatusID);

				LoadNotifTypes(step4.NotificationType);

				// Only a non-negative stored value counts as set. This matches the -1 that
				// ApplyChanges writes for a blank box.
				if (step4.DefaultPercComplete >= 0)
				{
					textBox_percentComplete.Text = step4.DefaultPercComplete.ToString();
					m_percentComplete = new System.Nullable<double>(step4.DefaultPercComplete);
				}
				else
				{
					textBox_percentComplete.Text = "";
					m_percentComplete = new System.Nullable<double>();
				}

				m_bFirstLoad = false;
			}
			else
			{
				// StatusID and NotificationTypeGUID are read as arguments before the load methods
				// clear the lists, so the user's current choices are selected again.
				LoadStatuses(StatusID);
				LoadNotifTypes(NotificationTypeGUID);
			}
		}

		/// <summary>
		/// Fills tab two from the stored step and its step type on every visit. This includes the
		/// async check box, which takes the stored value each time.
		/// </summary>
		private void TabPage2_Load()
		{
			ESRI.ArcGIS.JTX.IJTXStepType ipStepType = m_ipDatabase.ConfigurationManager.GetStepTypeByID(this.Step.StepTypeID);

			checkBox_async.Checked = Step.Async;
			// The hide box has AutoCheck off in the designer, so clicks do not change it. It only
			// shows the step type's Visible value.
			checkBox_hideJTX.Checked = ipStepType.Visible;

			label_stepID.Text = String.Format(Resources.StepIDLabel, Step.StepID);
			label_stepTypeName.Text = String.Format(Resources.StepTypeNameLabel, ipStepType.Name);

			// Async can be changed only for executable step types. Outside edit mode the whole
			// group box is disabled anyway.
			checkBox_async.Enabled = ipStepType.ExecutionType == ESRI.ArcGIS.JTX.jtxExecutionType.jtxExecutionTypeExecutable;

			// Gather the parameter list into one text box
			string argText = "";

			// Joins the arguments with single spaces. For example, {"a", "b"} gives "a b", and an
			// empty array gives "".
			object[] parameters = ipStepType.Arguments;
			int j;
			for(j = 0; j < parameters.Length; j++)
			{
				if(j>0)	argText += " ";
				argText += parameters.GetValue(j).ToString();
			}

			string sText = ipStepType.ProgramCalled;
			// A program string that starts with '{' and has '}' at index 37 has a 38-character
			// braced prefix. Only the text after that prefix is shown. If nothing follows the
			// prefix, the whole string is shown.
			if(!string.IsNullOrEmpty(sText) && sText.Length > 37 && '{' == sText[0] && '}' == sText[37])
			{
                if (sText.Length > 38)
                    textBox_executable.Text = sText.Substring(38);
                else
                    textBox_executable.Text = sText;
			}
			else
				textBox_executable.Text = ipStepType.ProgramCalled;
			textBox_arguments.Text = argText;

			// Load the current assignment of the step
			if(Step.AssignedType == ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUnassigned)
			{
				textBox_stepAssignment.Text = Resources.Unassigned;
				button_clearAssignment.Enabled = false;
			}
			else if(Step.AssignedType == ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUser)
			{
				// User assignments show the full name from the cache. Other assigned types show
				// AssignedTo as stored. Clearing is allowed only when the dialog was opened with
				// bIsConfig true.
				textBox_stepAssignment.Text = ConfigurationCache.GetFullnameFromUsername(Step.AssignedTo);
				button_clearAssignment.Enabled = m_bIsConfig;
			}
			else
			{
				textBox_stepAssignment.Text = Step.AssignedTo;
				button_clearAssignment.Enabled = m_bIsConfig;
			}
		}

		private void textbox_name_TextChanged(object sender, System.EventArgs e)
		{
			CheckEnabledControls();
		}

		public bool AutoRun
		{
			get { return checkBox_autoRun.Checked; }
		}

		public bool StartsConcurrency
		{
			get { return checkBox_startsConcurrency.Checked; }
		}

		public bool Asynchronous
		{
			get { return checkBox_async.Checked; }			
		}
		
		public bool HideJTX
		{
			get { return checkBox_hideJTX.Checked; }
		}

		/// <summary>
		/// Returns -1 when nothing is selected or when the blank entry at index 0 is selected,
		/// because that entry is a string, not a StatusEntry.
		/// </summary>
		public int StatusID
		{
			get 
			{
				if (comboBox_workflowStatus.SelectedItem != null && comboBox_workflowStatus.SelectedItem is StatusEntry && comboBox_workflowStatus.SelectedIndex > -1)
					return ((StatusEntry)comboBox_workflowStatus.SelectedItem).Status.ID; 
				else
					return -1;
			}
		}

		public System.Nullable<double> PercentComplete
		{
			get 
			{
                return m_percentComplete;
			}
		}

        /// <summary>
        /// Returns "" when nothing is selected or when the blank string entry is selected.
        /// </summary>
        public string NotificationTypeGUID
        {
            get
            {
                if (cboNotificationTypes.SelectedItem != null && cboNotificationTypes.SelectedItem is NotificationTypeDisplay)
                    return ((NotificationTypeDisplay)cboNotificationTypes.SelectedItem).GUID;
                else
                    return "";
            }
        }

		/// <summary>
		/// Index 0 is always the blank entry, so statuses start at index 1. This list is not
		/// sorted, so the index returned by Add stays valid for selection. If no status ID matches,
		/// nothing is selected and StatusID returns -1. If several match, the last one wins.
		/// </summary>
		private void LoadStatuses(int currentStatus)
		{
			IEnumerator<ESRI.ArcGIS.JTX.IJTXStatus> enumerator = ConfigurationCache.GetStatuses().Values.GetEnumerator();
			enumerator.Reset();
			comboBox_workflowStatus.Items.Clear();

			// No selection
			comboBox_workflowStatus.Items.Add("");

			while (enumerator.MoveNext())
			{
				int n = comboBox_workflowStatus.Items.Add(new StatusEntry(enumerator.Current));
				if (enumerator.Current.ID == currentStatus)
					comboBox_workflowStatus.SelectedIndex = n;
			}
		}

		/// <summary>
		/// This combo box is Sorted, so entries can move as they are added. That is why the match
		/// is selected by object, after the loop, and not by index. A null match leaves nothing
		/// selected. If several entries match through disp.Equals, the last one wins.
		/// </summary>
		private void LoadNotifTypes(string currentNotificationType)
		{
			cboNotificationTypes.Items.Clear();
			cboNotificationTypes.Items.Add("");

			NotificationTypeDisplay selected = null;
			foreach (ESRI.ArcGIS.JTX.IJTXNotificationType value in ConfigurationCache.GetNotificationTypes().Values)
			{
				NotificationTypeDisplay disp = new NotificationTypeDisplay(value);
				cboNotificationTypes.Items.Add(disp);
				if (disp.Equals(currentNotificationType))
					selected = disp;
			}

			cboNotificationTypes.SelectedItem = selected;
		}
		#endregion

		#region Event handlers for the Form

		/// <summary>
		/// Only indexes 0 and 1 exist. Each switch reloads the newly selected tab.
		/// </summary>
		private void StepPropTab_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			switch (StepPropTab.SelectedIndex)
			{
				case 0:
					TabPage1_Load();
					break;
				case 1:
					TabPage2_Load();
					break;
			}
		}

		/// <summary>
		/// Unassigns the step and stores it immediately, separate from ApplyChanges. Cancel does
		/// not restore the earlier assignment.
		/// </summary>
		private void button_clearAssignment_Click(object sender, System.EventArgs e)
		{
			m_ipStep.AssignedTo = "";
			m_ipStep.AssignedType = ESRI.ArcGIS.JTX.jtxAssignmentType.jtxAssignmentTypeUnassigned;
			m_ipStep.Store();

			textBox_stepAssignment.Text = Resources.Unassigned;
			button_clearAssignment.Enabled = false;
		}

		#endregion

		#region Windows Form Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				// components holds the tooltip created in InitializeComponent.
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(StepPropForm));
            this.StepPropTab = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.groupBox_status = new System.Windows.Forms.GroupBox();
            this.comboBox_workflowStatus = new System.Windows.Forms.ComboBox();
            this.textBox_percentComplete = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.label6 = new System.Windows.Forms.Label();
            this.label5 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.groupBox_options = new System.Windows.Forms.GroupBox();
            this.pictureBox1 = new System.Windows.Forms.PictureBox();
            this.pictureBox2 = new System.Windows.Forms.PictureBox();
            this.pictureBox3 = new System.Windows.Forms.PictureBox();
            this.pictureBox4 = new System.Windows.Forms.PictureBox();
            this.checkBox_startsConcurrency = new System.Windows.Forms.CheckBox();
            this.checkBox_autoRun = new System.Windows.Forms.CheckBox();
            this.checkBox_canSkip = new System.Windows.Forms.CheckBox();
            this.checkBox_selfCheck = new System.Windows.Forms.CheckBox();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.cboNotificationTypes = new System.Windows.Forms.ComboBox();
            this.textbox_name = new System.Windows.Forms.TextBox();
            this.label_name = new System.Windows.Forms.Label();
            this.groupBox_description = new System.Windows.Forms.GroupBox();
            this.textBox_description = new System.Windows.Forms.TextBox();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.groupBox_stepAssignment = new System.Windows.Forms.GroupBox();
            this.button_clearAssignment = new System.Windows.Forms.Button();
            this.textBox_stepAssignment = new System.Windows.Forms.TextBox();
            this.groupBox_advancedOptions = new System.Windows.Forms.GroupBox();
            this.checkBox_hideJTX = new System.Windows.Forms.CheckBox();
            this.checkBox_async = new System.Windows.Forms.CheckBox();
            this.groupBox_executionProperties = new System.Windows.Forms.GroupBox();
            this.textBox_arguments = new System.Windows.Forms.TextBox();
            this.label2 = new System.Windows.Forms.Label();
            this.textBox_executable = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.label_stepTypeName = new System.Windows.Forms.Label();
            this.label_stepID = new System.Windows.Forms.Label();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.button_cancel = new System.Windows.Forms.Button();
            this.button_okay = new System.Windows.Forms.Button();
            this.StepPropTab.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.groupBox_status.SuspendLayout();
            this.groupBox_options.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).BeginInit();
            this.groupBox1.SuspendLayout();
            this.groupBox_description.SuspendLayout();
            this.tabPage2.SuspendLayout();
            this.groupBox_stepAssignment.SuspendLayout();
            this.groupBox_advancedOptions.SuspendLayout();
            this.groupBox_executionProperties.SuspendLayout();
            this.SuspendLayout();
            // 
            // StepPropTab
            // 
            this.StepPropTab.Controls.Add(this.tabPage1);
            this.StepPropTab.Controls.Add(this.tabPage2);
            resources.ApplyResources(this.StepPropTab, "StepPropTab");
            this.StepPropTab.Name = "StepPropTab";
            this.StepPropTab.SelectedIndex = 0;
            this.StepPropTab.SelectedIndexChanged += new System.EventHandler(this.StepPropTab_SelectedIndexChanged);
            // 
            // tabPage1
            // 
            this.tabPage1.BackColor = System.Drawing.SystemColors.Control;
            this.tabPage1.Controls.Add(this.groupBox_status);
            this.tabPage1.Controls.Add(this.groupBox_options);
            this.tabPage1.Controls.Add(this.groupBox1);
            this.tabPage1.Controls.Add(this.textbox_name);
            this.tabPage1.Controls.Add(this.label_name);
            this.tabPage1.Controls.Add(this.groupBox_description);
            resources.ApplyResources(this.tabPage1, "tabPage1");
            this.tabPage1.Name = "tabPage1";
            // 
            // groupBox_status
            // 
            resources.ApplyResources(this.groupBox_status, "groupBox_status");
            this.groupBox_status.Controls.Add(this.comboBox_workflowStatus);
            this.groupBox_status.Controls.Add(this.textBox_percentComplete);
            this.groupBox_status.Controls.Add(this.label4);
            this.groupBox_status.Controls.Add(this.label6);
            this.groupBox_status.Controls.Add(this.label5);
            this.groupBox_status.Controls.Add(this.label3);
            this.groupBox_status.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_status.Name = "groupBox_status";
            this.groupBox_status.TabStop = false;
            // 
            // comboBox_workflowStatus
            // 
            resources.ApplyResources(this.comboBox_workflowStatus, "comboBox_workflowStatus");
            this.comboBox_workflowStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.comboBox_workflowStatus.FormattingEnabled = true;
            this.comboBox_workflowStatus.Name = "comboBox_workflowStatus";
            // 
            // textBox_percentComplete
            // 
            resources.ApplyResources(this.textBox_percentComplete, "textBox_percentComplete");
            this.textBox_percentComplete.Name = "textBox_percentComplete";
            // 
            // label4
            // 
            resources.ApplyResources(this.label4, "label4");
            this.label4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label4.Name = "label4";
            // 
            // label6
            // 
            resources.ApplyResources(this.label6, "label6");
            this.label6.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label6.Name = "label6";
            // 
            // label5
            // 
            resources.ApplyResources(this.label5, "label5");
            this.label5.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label5.Name = "label5";
            // 
            // label3
            // 
            resources.ApplyResources(this.label3, "label3");
            this.label3.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label3.Name = "label3";
            // 
            // groupBox_options
            // 
            resources.ApplyResources(this.groupBox_options, "groupBox_options");
            this.groupBox_options.Controls.Add(this.pictureBox1);
            this.groupBox_options.Controls.Add(this.pictureBox2);
            this.groupBox_options.Controls.Add(this.pictureBox3);
            this.groupBox_options.Controls.Add(this.pictureBox4);
            this.groupBox_options.Controls.Add(this.checkBox_startsConcurrency);
            this.groupBox_options.Controls.Add(this.checkBox_autoRun);
            this.groupBox_options.Controls.Add(this.checkBox_canSkip);
            this.groupBox_options.Controls.Add(this.checkBox_selfCheck);
            this.groupBox_options.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_options.Name = "groupBox_options";
            this.groupBox_options.TabStop = false;
            // 
            // pictureBox1
            // 
            this.pictureBox1.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.Help16;
            resources.ApplyResources(this.pictureBox1, "pictureBox1");
            this.pictureBox1.Name = "pictureBox1";
            this.pictureBox1.TabStop = false;
            this.toolTip1.SetToolTip(this.pictureBox1, resources.GetString("pictureBox1.ToolTip"));
            // 
            // pictureBox2
            // 
            this.pictureBox2.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.Help16;
            resources.ApplyResources(this.pictureBox2, "pictureBox2");
            this.pictureBox2.Name = "pictureBox2";
            this.pictureBox2.TabStop = false;
            this.toolTip1.SetToolTip(this.pictureBox2, resources.GetString("pictureBox2.ToolTip"));
            // 
            // pictureBox3
            // 
            this.pictureBox3.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.Help16;
            resources.ApplyResources(this.pictureBox3, "pictureBox3");
            this.pictureBox3.Name = "pictureBox3";
            this.pictureBox3.TabStop = false;
            this.toolTip1.SetToolTip(this.pictureBox3, resources.GetString("pictureBox3.ToolTip"));
            // 
            // pictureBox4
            // 
            this.pictureBox4.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.Help16;
            resources.ApplyResources(this.pictureBox4, "pictureBox4");
            this.pictureBox4.Name = "pictureBox4";
            this.pictureBox4.TabStop = false;
            this.toolTip1.SetToolTip(this.pictureBox4, resources.GetString("pictureBox4.ToolTip"));
            // 
            // checkBox_startsConcurrency
            // 
            resources.ApplyResources(this.checkBox_startsConcurrency, "checkBox_startsConcurrency");
            this.checkBox_startsConcurrency.Name = "checkBox_startsConcurrency";
            this.checkBox_startsConcurrency.UseVisualStyleBackColor = true;
            // 
            // checkBox_autoRun
            // 
            resources.ApplyResources(this.checkBox_autoRun, "checkBox_autoRun");
            this.checkBox_autoRun.Name = "checkBox_autoRun";
            this.checkBox_autoRun.UseVisualStyleBackColor = true;
            // 
            // checkBox_canSkip
            // 
            resources.ApplyResources(this.checkBox_canSkip, "checkBox_canSkip");
            this.checkBox_canSkip.Name = "checkBox_canSkip";
            this.checkBox_canSkip.UseVisualStyleBackColor = true;
            // 
            // checkBox_selfCheck
            // 
            resources.ApplyResources(this.checkBox_selfCheck, "checkBox_selfCheck");
            this.checkBox_selfCheck.Checked = true;
            this.checkBox_selfCheck.CheckState = System.Windows.Forms.CheckState.Checked;
            this.checkBox_selfCheck.Name = "checkBox_selfCheck";
            this.checkBox_selfCheck.UseVisualStyleBackColor = true;
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.cboNotificationTypes);
            resources.ApplyResources(this.groupBox1, "groupBox1");
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.TabStop = false;
            // 
            // cboNotificationTypes
            // 
            resources.ApplyResources(this.cboNotificationTypes, "cboNotificationTypes");
            this.cboNotificationTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboNotificationTypes.FormattingEnabled = true;
            this.cboNotificationTypes.Name = "cboNotificationTypes";
            this.cboNotificationTypes.Sorted = true;
            // 
            // textbox_name
            // 
            resources.ApplyResources(this.textbox_name, "textbox_name");
            this.textbox_name.Name = "textbox_name";
            this.textbox_name.TextChanged += new System.EventHandler(this.textbox_name_TextChanged);
            // 
            // label_name
            // 
            resources.ApplyResources(this.label_name, "label_name");
            this.label_name.Name = "label_name";
            // 
            // groupBox_description
            // 
            resources.ApplyResources(this.groupBox_description, "groupBox_description");
            this.groupBox_description.Controls.Add(this.textBox_description);
            this.groupBox_description.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_description.Name = "groupBox_description";
            this.groupBox_description.TabStop = false;
            // 
            // textBox_description
            // 
            resources.ApplyResources(this.textBox_description, "textBox_description");
            this.textBox_description.BorderStyle = System.Windows.Forms.BorderStyle.None;
            this.textBox_description.Name = "textBox_description";
            this.textBox_description.ReadOnly = true;
            this.textBox_description.ShortcutsEnabled = false;
            // 
            // tabPage2
            // 
            this.tabPage2.BackColor = System.Drawing.SystemColors.Control;
            this.tabPage2.Controls.Add(this.groupBox_stepAssignment);
            this.tabPage2.Controls.Add(this.groupBox_advancedOptions);
            this.tabPage2.Controls.Add(this.groupBox_executionProperties);
            this.tabPage2.Controls.Add(this.label_stepTypeName);
            this.tabPage2.Controls.Add(this.label_stepID);
            resources.ApplyResources(this.tabPage2, "tabPage2");
            this.tabPage2.Name = "tabPage2";
            // 
            // groupBox_stepAssignment
            // 
            this.groupBox_stepAssignment.Controls.Add(this.button_clearAssignment);
            this.groupBox_stepAssignment.Controls.Add(this.textBox_stepAssignment);
            resources.ApplyResources(this.groupBox_stepAssignment, "groupBox_stepAssignment");
            this.groupBox_stepAssignment.Name = "groupBox_stepAssignment";
            this.groupBox_stepAssignment.TabStop = false;
            // 
            // button_clearAssignment
            // 
            resources.ApplyResources(this.button_clearAssignment, "button_clearAssignment");
            this.button_clearAssignment.Name = "button_clearAssignment";
            this.button_clearAssignment.UseVisualStyleBackColor = true;
            this.button_clearAssignment.Click += new System.EventHandler(this.button_clearAssignment_Click);
            // 
            // textBox_stepAssignment
            // 
            resources.ApplyResources(this.textBox_stepAssignment, "textBox_stepAssignment");
            this.textBox_stepAssignment.Name = "textBox_stepAssignment";
            this.textBox_stepAssignment.ReadOnly = true;
            // 
            // groupBox_advancedOptions
            // 
            resources.ApplyResources(this.groupBox_advancedOptions, "groupBox_advancedOptions");
            this.groupBox_advancedOptions.Controls.Add(this.checkBox_hideJTX);
            this.groupBox_advancedOptions.Controls.Add(this.checkBox_async);
            this.groupBox_advancedOptions.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_advancedOptions.Name = "groupBox_advancedOptions";
            this.groupBox_advancedOptions.TabStop = false;
            // 
            // checkBox_hideJTX
            // 
            this.checkBox_hideJTX.AutoCheck = false;
            resources.ApplyResources(this.checkBox_hideJTX, "checkBox_hideJTX");
            this.checkBox_hideJTX.Name = "checkBox_hideJTX";
            this.checkBox_hideJTX.UseVisualStyleBackColor = true;
            // 
            // checkBox_async
            // 
            resources.ApplyResources(this.checkBox_async, "checkBox_async");
            this.checkBox_async.Name = "checkBox_async";
            this.checkBox_async.UseVisualStyleBackColor = true;
            // 
            // groupBox_executionProperties
            // 
            resources.ApplyResources(this.groupBox_executionProperties, "groupBox_executionProperties");
            this.groupBox_executionProperties.Controls.Add(this.textBox_arguments);
            this.groupBox_executionProperties.Controls.Add(this.label2);
            this.groupBox_executionProperties.Controls.Add(this.textBox_executable);
            this.groupBox_executionProperties.Controls.Add(this.label1);
            this.groupBox_executionProperties.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_executionProperties.Name = "groupBox_executionProperties";
            this.groupBox_executionProperties.TabStop = false;
            // 
            // textBox_arguments
            // 
            resources.ApplyResources(this.textBox_arguments, "textBox_arguments");
            this.textBox_arguments.Name = "textBox_arguments";
            this.textBox_arguments.ReadOnly = true;
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label2.Name = "label2";
            // 
            // textBox_executable
            // 
            resources.ApplyResources(this.textBox_executable, "textBox_executable");
            this.textBox_executable.Name = "textBox_executable";
            this.textBox_executable.ReadOnly = true;
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Name = "label1";
            // 
            // label_stepTypeName
            // 
            resources.ApplyResources(this.label_stepTypeName, "label_stepTypeName");
            this.label_stepTypeName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label_stepTypeName.Name = "label_stepTypeName";
            // 
            // label_stepID
            // 
            resources.ApplyResources(this.label_stepID, "label_stepID");
            this.label_stepID.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label_stepID.Name = "label_stepID";
            // 
            // button_cancel
            // 
            resources.ApplyResources(this.button_cancel, "button_cancel");
            this.button_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.button_cancel.Name = "button_cancel";
            this.button_cancel.UseVisualStyleBackColor = true;
            this.button_cancel.Click += new System.EventHandler(this.button_cancel_Click);
            // 
            // button_okay
            // 
            resources.ApplyResources(this.button_okay, "button_okay");
            this.button_okay.Name = "button_okay";
            this.button_okay.UseVisualStyleBackColor = true;
            this.button_okay.Click += new System.EventHandler(this.button_okay_Click);
            // 
            // StepPropForm
            // 
            this.AcceptButton = this.button_okay;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.button_cancel);
            this.Controls.Add(this.button_okay);
            this.Controls.Add(this.StepPropTab);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "StepPropForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.StepPropTab.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.tabPage1.PerformLayout();
            this.groupBox_status.ResumeLayout(false);
            this.groupBox_status.PerformLayout();
            this.groupBox_options.ResumeLayout(false);
            this.groupBox_options.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox1)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox2)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox3)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.pictureBox4)).EndInit();
            this.groupBox1.ResumeLayout(false);
            this.groupBox_description.ResumeLayout(false);
            this.groupBox_description.PerformLayout();
            this.tabPage2.ResumeLayout(false);
            this.tabPage2.PerformLayout();
            this.groupBox_stepAssignment.ResumeLayout(false);
            this.groupBox_stepAssignment.PerformLayout();
            this.groupBox_advancedOptions.ResumeLayout(false);
            this.groupBox_advancedOptions.PerformLayout();
            this.groupBox_executionProperties.ResumeLayout(false);
            this.groupBox_executionProperties.PerformLayout();
            this.ResumeLayout(false);
        }
		#endregion
	}

}
