/*
 * Runs a modal dialog that creates or edits a JTX step type: its name, description, visibility,
 * indicator shape, execution type and settings, description link or HTML, and supported platform.
 * A caller builds the form with a database, then calls AddStepType, or sets StepType and calls
 * EditStepType; both show the dialog modally. OK and Apply go through ApplyChanges, which copies
 * the controls onto the step object and calls Store. Each execution-type radio button clears the
 * program and argument boxes and calls EnableControls, which decides which inputs can be used. For
 * custom steps, CoCreateCustomStep builds an instance so its arguments can be listed, validated or
 * edited, and the Closing handler releases a new step that was never stored.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX.CommonUtilities;
using System.Runtime.InteropServices;
using System.Collections.Generic;
using System.Text;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	public class frmStepType : Form
	{
		#region Private Properties

		/// <summary>
		/// Step type being edited. It is set through StepType before EditStepType, or created by
		/// the first ApplyChanges in add mode, and stays null until then.
		/// </summary>
		private IJTXStepTypeEdit m_pStepType;
		/// <summary>
		/// Editable configuration taken from the database; used only to create new step types.
		/// </summary>
		private IJTXConfigurationEdit m_pConfigEdit;
		private string m_strName;
		private string m_strDescription;
		/// <summary>
		/// Braced CLSID prefix of a custom step's ProgramCalled, split off in EditStepType or taken
		/// from the browse dialog and put back in front on save. Every execution radio handler
		/// resets it to null when its button becomes checked.
		/// </summary>
		private string m_strCLSID;
		/// <summary>
		/// True when editing an existing step, and also after the first successful Store in add
		/// mode, so later applies update the same object instead of creating another.
		/// </summary>
		private bool m_bEdit = false;
		/// <summary>
		/// Set when the edited step was loaded as an embedded-file step, so ApplyChanges clears the
		/// stored file if another execution type is chosen.
		/// </summary>
		private bool m_bLoadedWithFile = false;
		/// <summary>
		/// Set when the user picks a file with the browse button; ApplyChanges uses it for a step
		/// that was loaded with a file.
		/// </summary>
		private bool m_bFileChanged = false;
		/// <summary>
		/// Modeless window listing a custom step's expected arguments; reused while it is visible
		/// and closed by EnableControls when listing no longer applies.
		/// </summary>
		private SimpleTextForm m_simpleTextForm;
		#endregion
		#region Controls

		private System.Windows.Forms.TabControl tabControl1;
		private System.Windows.Forms.TabPage tbpProfile;
		private System.Windows.Forms.TextBox txtDescription;
		private System.Windows.Forms.Label lblDesc;
		private System.Windows.Forms.TextBox txtName;
		private System.Windows.Forms.Label lblName;
		private System.Windows.Forms.Button cmdApply;
		private System.Windows.Forms.Button cmdCancel;
		private System.Windows.Forms.Button cmdOK;
		private System.Windows.Forms.TabPage tbpExecution;
		private System.Windows.Forms.RadioButton radioButton_customStep;
		private System.Windows.Forms.RadioButton radioButton_executable;
		private System.Windows.Forms.Label label_program;
		private System.Windows.Forms.Label label_arguments;
		private System.Windows.Forms.TextBox textBox_program;
		private System.Windows.Forms.TextBox textBox_arguments;
		private System.Windows.Forms.Button button_browseProgram;
		private System.Windows.Forms.RadioButton radioButton_procedural;
		private System.Windows.Forms.CheckBox chkVisible;
		private System.Windows.Forms.Label lblIndicator;
		private System.Windows.Forms.ComboBox cboIndicator;
		private TabPage tbpDescription;
		private GroupBox groupBox1;
		private RadioButton radioButton_html;
		private RadioButton radioButton_url;
		private RadioButton radioButton_noDescription;
		private Button button_urlBrowse;
		private TextBox textBox_url;
		private TextBox textBox_embeddedHTML;
		private OpenFileDialog openFileDialog;
		/// <summary>
		/// Passed to custom steps' OnCreate and to the token builder popups.
		/// </summary>
		private IJTXDatabase m_pDatabase;
		private Button button_validateArguments;
        private Button button_listExpectedArgs;
        private Button button_argumentEditor;
		private GroupBox groupBox2;
		private GroupBox groupBox_executionType;
		private ComboBox comboBox_platform;
		private Label label1;
		private RadioButton radioButton_launchURL;
		private RadioButton radioButton_file;
		private GroupBox groupBox_executionArgs;

        /// <summary>
        /// Starts true so that closing an edit dialog, or one that never created a step, releases
        /// nothing.
        /// </summary>
        private bool m_bStoredSuccessfully = true;
		#endregion
		private RadioButton radioButton_askQuestion;
		private PictureBox picTokens;

        private System.ComponentModel.IContainer components;
		private ToolTip toolTip1;

        #region Class Constructor
		/// <summary>
		/// Constructor for frmStepType
		/// </summary>
		public frmStepType(IJTXDatabase pDatabase)
		{
			// The cast throws InvalidCastException if the configuration manager does not expose
			// the editable interface, so the form is never built in that case.
			m_pConfigEdit = (IJTXConfigurationEdit) pDatabase.ConfigurationManager;

			InitializeForm(pDatabase);
		}

		/// <summary>
		/// Checking a radio button here raises its CheckedChanged handler, which clears the boxes
		/// and refreshes the controls. An execution type not listed below leaves the designer
		/// default, procedural, checked.
		/// </summary>
		public frmStepType(IJTXDatabase pDatabase, jtxExecutionType eExecutionType)
		{
			m_pConfigEdit = (IJTXConfigurationEdit) pDatabase.ConfigurationManager;

			InitializeForm(pDatabase);

			switch (eExecutionType)
			{
				case jtxExecutionType.jtxExecProgram: 
					radioButton_executable.Checked = true;
					break;
				case jtxExecutionType.jtxEmbeddedFile:
					radioButton_file.Checked = true;
					break;
				case jtxExecutionType.jtxExecCustomStep: 
					radioButton_customStep.Checked = true;
					break;
				case jtxExecutionType.jtxExecProcedure: 
					radioButton_procedural.Checked = true;
					break;
				case jtxExecutionType.jtxExecAskQuestion: 
					radioButton_askQuestion.Checked = true;
					break;
				case jtxExecutionType.jtxExecLaunchURL: 
					radioButton_launchURL.Checked = true;
					break;
			}
		}

		/// <summary>
		/// Initialize UI form
		/// </summary>
		private void InitializeForm(IJTXDatabase pDatabase)
		{
			// Must run first, because it creates the controls that the lines below fill.
			InitializeComponent();
			
			m_pDatabase = pDatabase; 

			// The order here sets only the display order and the default (index 0); EditStepType
			// looks items up by value, not by position.
			cboIndicator.Items.Add(new DisplayItem<jtxStepTypeIndicator>(Resources.IndicatorRoundedRectangle, jtxStepTypeIndicator.jtxStepIndicatorRoundedRectangle));
			cboIndicator.Items.Add(new DisplayItem<jtxStepTypeIndicator>(Resources.IndicatorRectangle, jtxStepTypeIndicator.jtxStepIndicatorRectangle));
			cboIndicator.Items.Add(new DisplayItem<jtxStepTypeIndicator>(Resources.IndicatorOval, jtxStepTypeIndicator.jtxStepIndicatorOval));
			cboIndicator.Items.Add(new DisplayItem<jtxStepTypeIndicator>(Resources.IndicatorDiamond, jtxStepTypeIndicator.jtxStepIndicatorDiamond));
			cboIndicator.Items.Add(new DisplayItem<jtxStepTypeIndicator>(Resources.IndicatorParallelogram, jtxStepTypeIndicator.jtxStepIndicatorParallelogram));
			cboIndicator.SelectedIndex = 0;

			// Brings the description controls in line with the designer default (no description),
			// then fills the platform list.
			CheckEnabledDescriptionControls();
			PopulateSupportedPlatforms();
		}
		#endregion
		#region Dispose

		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if(components != null)
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}
		#endregion
		#region Windows Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmStepType));
            this.tabControl1 = new System.Windows.Forms.TabControl();
            this.tbpProfile = new System.Windows.Forms.TabPage();
            this.groupBox2 = new System.Windows.Forms.GroupBox();
            this.txtDescription = new System.Windows.Forms.TextBox();
            this.lblIndicator = new System.Windows.Forms.Label();
            this.lblName = new System.Windows.Forms.Label();
            this.cboIndicator = new System.Windows.Forms.ComboBox();
            this.txtName = new System.Windows.Forms.TextBox();
            this.lblDesc = new System.Windows.Forms.Label();
            this.chkVisible = new System.Windows.Forms.CheckBox();
            this.tbpDescription = new System.Windows.Forms.TabPage();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.textBox_embeddedHTML = new System.Windows.Forms.TextBox();
            this.button_urlBrowse = new System.Windows.Forms.Button();
            this.textBox_url = new System.Windows.Forms.TextBox();
            this.radioButton_html = new System.Windows.Forms.RadioButton();
            this.radioButton_url = new System.Windows.Forms.RadioButton();
            this.radioButton_noDescription = new System.Windows.Forms.RadioButton();
            this.tbpExecution = new System.Windows.Forms.TabPage();
            this.groupBox_executionArgs = new System.Windows.Forms.GroupBox();
            this.button_validateArguments = new System.Windows.Forms.Button();
            this.textBox_program = new System.Windows.Forms.TextBox();
            this.button_argumentEditor = new System.Windows.Forms.Button();
            this.label_arguments = new System.Windows.Forms.Label();
            this.textBox_arguments = new System.Windows.Forms.TextBox();
            this.button_listExpectedArgs = new System.Windows.Forms.Button();
            this.button_browseProgram = new System.Windows.Forms.Button();
            this.label_program = new System.Windows.Forms.Label();
            this.comboBox_platform = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.groupBox_executionType = new System.Windows.Forms.GroupBox();
            this.radioButton_procedural = new System.Windows.Forms.RadioButton();
            this.radioButton_file = new System.Windows.Forms.RadioButton();
            this.radioButton_askQuestion = new System.Windows.Forms.RadioButton();
            this.radioButton_launchURL = new System.Windows.Forms.RadioButton();
            this.radioButton_customStep = new System.Windows.Forms.RadioButton();
            this.radioButton_executable = new System.Windows.Forms.RadioButton();
            this.cmdApply = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.cmdOK = new System.Windows.Forms.Button();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.picTokens = new System.Windows.Forms.PictureBox();
            this.toolTip1 = new System.Windows.Forms.ToolTip(this.components);
            this.tabControl1.SuspendLayout();
            this.tbpProfile.SuspendLayout();
            this.groupBox2.SuspendLayout();
            this.tbpDescription.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.tbpExecution.SuspendLayout();
            this.groupBox_executionArgs.SuspendLayout();
            this.groupBox_executionType.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTokens)).BeginInit();
            this.SuspendLayout();
            // 
            // tabControl1
            // 
            resources.ApplyResources(this.tabControl1, "tabControl1");
            this.tabControl1.Controls.Add(this.tbpProfile);
            this.tabControl1.Controls.Add(this.tbpDescription);
            this.tabControl1.Controls.Add(this.tbpExecution);
            this.tabControl1.Name = "tabControl1";
            this.tabControl1.SelectedIndex = 0;
            // 
            // tbpProfile
            // 
            this.tbpProfile.BackColor = System.Drawing.SystemColors.Control;
            this.tbpProfile.Controls.Add(this.groupBox2);
            this.tbpProfile.Controls.Add(this.chkVisible);
            resources.ApplyResources(this.tbpProfile, "tbpProfile");
            this.tbpProfile.Name = "tbpProfile";
            // 
            // groupBox2
            // 
            resources.ApplyResources(this.groupBox2, "groupBox2");
            this.groupBox2.Controls.Add(this.txtDescription);
            this.groupBox2.Controls.Add(this.lblIndicator);
            this.groupBox2.Controls.Add(this.lblName);
            this.groupBox2.Controls.Add(this.cboIndicator);
            this.groupBox2.Controls.Add(this.txtName);
            this.groupBox2.Controls.Add(this.lblDesc);
            this.groupBox2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox2.Name = "groupBox2";
            this.groupBox2.TabStop = false;
            // 
            // txtDescription
            // 
            resources.ApplyResources(this.txtDescription, "txtDescription");
            this.txtDescription.Name = "txtDescription";
            // 
            // lblIndicator
            // 
            resources.ApplyResources(this.lblIndicator, "lblIndicator");
            this.lblIndicator.Name = "lblIndicator";
            // 
            // lblName
            // 
            resources.ApplyResources(this.lblName, "lblName");
            this.lblName.Name = "lblName";
            // 
            // cboIndicator
            // 
            this.cboIndicator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboIndicator.FormattingEnabled = true;
            resources.ApplyResources(this.cboIndicator, "cboIndicator");
            this.cboIndicator.Name = "cboIndicator";
            // 
            // txtName
            // 
            resources.ApplyResources(this.txtName, "txtName");
            this.txtName.Name = "txtName";
            // 
            // lblDesc
            // 
            resources.ApplyResources(this.lblDesc, "lblDesc");
            this.lblDesc.Name = "lblDesc";
            // 
            // chkVisible
            // 
            resources.ApplyResources(this.chkVisible, "chkVisible");
            this.chkVisible.Name = "chkVisible";
            // 
            // tbpDescription
            // 
            this.tbpDescription.BackColor = System.Drawing.SystemColors.Control;
            this.tbpDescription.Controls.Add(this.groupBox1);
            resources.ApplyResources(this.tbpDescription, "tbpDescription");
            this.tbpDescription.Name = "tbpDescription";
            // 
            // groupBox1
            // 
            resources.ApplyResources(this.groupBox1, "groupBox1");
            this.groupBox1.Controls.Add(this.textBox_embeddedHTML);
            this.groupBox1.Controls.Add(this.button_urlBrowse);
            this.groupBox1.Controls.Add(this.textBox_url);
            this.groupBox1.Controls.Add(this.radioButton_html);
            this.groupBox1.Controls.Add(this.radioButton_url);
            this.groupBox1.Controls.Add(this.radioButton_noDescription);
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.TabStop = false;
            // 
            // textBox_embeddedHTML
            // 
            this.textBox_embeddedHTML.AcceptsReturn = true;
            this.textBox_embeddedHTML.AcceptsTab = true;
            resources.ApplyResources(this.textBox_embeddedHTML, "textBox_embeddedHTML");
            this.textBox_embeddedHTML.Name = "textBox_embeddedHTML";
            // 
            // button_urlBrowse
            // 
            resources.ApplyResources(this.button_urlBrowse, "button_urlBrowse");
            this.button_urlBrowse.Name = "button_urlBrowse";
            this.button_urlBrowse.UseMnemonic = false;
            this.button_urlBrowse.UseVisualStyleBackColor = true;
            this.button_urlBrowse.Click += new System.EventHandler(this.button_urlBrowse_Click);
            // 
            // textBox_url
            // 
            resources.ApplyResources(this.textBox_url, "textBox_url");
            this.textBox_url.Name = "textBox_url";
            this.textBox_url.KeyDown += new System.Windows.Forms.KeyEventHandler(this.OnKeyDown);
            this.textBox_url.Leave += new System.EventHandler(this.HidePic);
            this.textBox_url.Enter += new System.EventHandler(this.ShowPicBeside);
            // 
            // radioButton_html
            // 
            resources.ApplyResources(this.radioButton_html, "radioButton_html");
            this.radioButton_html.Name = "radioButton_html";
            this.radioButton_html.UseVisualStyleBackColor = true;
            this.radioButton_html.CheckedChanged += new System.EventHandler(this.radioButton_html_CheckedChanged);
            // 
            // radioButton_url
            // 
            resources.ApplyResources(this.radioButton_url, "radioButton_url");
            this.radioButton_url.Name = "radioButton_url";
            this.radioButton_url.UseVisualStyleBackColor = true;
            this.radioButton_url.CheckedChanged += new System.EventHandler(this.radioButton_url_CheckedChanged);
            // 
            // radioButton_noDescription
            // 
            resources.ApplyResources(this.radioButton_noDescription, "radioButton_noDescription");
            this.radioButton_noDescription.Checked = true;
            this.radioButton_noDescription.Name = "radioButton_noDescription";
            this.radioButton_noDescription.TabStop = true;
            this.radioButton_noDescription.UseVisualStyleBackColor = true;
            this.radioButton_noDescription.CheckedChanged += new System.EventHandler(this.radioButton_noDescription_CheckedChanged);
            // 
            // tbpExecution
            // 
            this.tbpExecution.BackColor = System.Drawing.SystemColors.Control;
            this.tbpExecution.Controls.Add(this.groupBox_executionArgs);
            this.tbpExecution.Controls.Add(this.comboBox_platform);
            this.tbpExecution.Controls.Add(this.label1);
            this.tbpExecution.Controls.Add(this.groupBox_executionType);
            resources.ApplyResources(this.tbpExecution, "tbpExecution");
            this.tbpExecution.Name = "tbpExecution";
            // 
            // groupBox_executionArgs
            // 
            resources.ApplyResources(this.groupBox_executionArgs, "groupBox_executionArgs");
            this.groupBox_executionArgs.Controls.Add(this.button_validateArguments);
            this.groupBox_executionArgs.Controls.Add(this.textBox_program);
            this.groupBox_executionArgs.Controls.Add(this.button_argumentEditor);
            this.groupBox_executionArgs.Controls.Add(this.label_arguments);
            this.groupBox_executionArgs.Controls.Add(this.textBox_arguments);
            this.groupBox_executionArgs.Controls.Add(this.button_listExpectedArgs);
            this.groupBox_executionArgs.Controls.Add(this.button_browseProgram);
            this.groupBox_executionArgs.Controls.Add(this.label_program);
            this.groupBox_executionArgs.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_executionArgs.Name = "groupBox_executionArgs";
            this.groupBox_executionArgs.TabStop = false;
            // 
            // button_validateArguments
            // 
            resources.ApplyResources(this.button_validateArguments, "button_validateArguments");
            this.button_validateArguments.Name = "button_validateArguments";
            this.button_validateArguments.UseVisualStyleBackColor = true;
            this.button_validateArguments.Click += new System.EventHandler(this.button_validateArguments_Click);
            // 
            // textBox_program
            // 
            resources.ApplyResources(this.textBox_program, "textBox_program");
            this.textBox_program.Name = "textBox_program";
            this.textBox_program.TextChanged += new System.EventHandler(this.textBox_program_TextChanged);
            this.textBox_program.KeyDown += new System.Windows.Forms.KeyEventHandler(this.OnKeyDown);
            this.textBox_program.Leave += new System.EventHandler(this.HidePic);
            this.textBox_program.Enter += new System.EventHandler(this.ShowPicBeside);
            // 
            // button_argumentEditor
            // 
            resources.ApplyResources(this.button_argumentEditor, "button_argumentEditor");
            this.button_argumentEditor.Name = "button_argumentEditor";
            this.button_argumentEditor.Click += new System.EventHandler(this.cmdArgEditor_Click);
            // 
            // label_arguments
            // 
            resources.ApplyResources(this.label_arguments, "label_arguments");
            this.label_arguments.Name = "label_arguments";
            // 
            // textBox_arguments
            // 
            resources.ApplyResources(this.textBox_arguments, "textBox_arguments");
            this.textBox_arguments.Name = "textBox_arguments";
            this.textBox_arguments.TextChanged += new System.EventHandler(this.txtProgArgs_TextChanged);
            this.textBox_arguments.KeyDown += new System.Windows.Forms.KeyEventHandler(this.OnKeyDown);
            this.textBox_arguments.Leave += new System.EventHandler(this.HidePic);
            this.textBox_arguments.Enter += new System.EventHandler(this.ShowPicBeside);
            // 
            // button_listExpectedArgs
            // 
            resources.ApplyResources(this.button_listExpectedArgs, "button_listExpectedArgs");
            this.button_listExpectedArgs.Name = "button_listExpectedArgs";
            this.button_listExpectedArgs.UseVisualStyleBackColor = true;
            this.button_listExpectedArgs.Click += new System.EventHandler(this.button_listExpectedArgs_Click);
            // 
            // button_browseProgram
            // 
            resources.ApplyResources(this.button_browseProgram, "button_browseProgram");
            this.button_browseProgram.Name = "button_browseProgram";
            this.button_browseProgram.Click += new System.EventHandler(this.button_browseProgram_Click);
            // 
            // label_program
            // 
            resources.ApplyResources(this.label_program, "label_program");
            this.label_program.Name = "label_program";
            // 
            // comboBox_platform
            // 
            resources.ApplyResources(this.comboBox_platform, "comboBox_platform");
            this.comboBox_platform.FormattingEnabled = true;
            this.comboBox_platform.Name = "comboBox_platform";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Name = "label1";
            // 
            // groupBox_executionType
            // 
            resources.ApplyResources(this.groupBox_executionType, "groupBox_executionType");
            this.groupBox_executionType.Controls.Add(this.radioButton_procedural);
            this.groupBox_executionType.Controls.Add(this.radioButton_file);
            this.groupBox_executionType.Controls.Add(this.radioButton_askQuestion);
            this.groupBox_executionType.Controls.Add(this.radioButton_launchURL);
            this.groupBox_executionType.Controls.Add(this.radioButton_customStep);
            this.groupBox_executionType.Controls.Add(this.radioButton_executable);
            this.groupBox_executionType.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.groupBox_executionType.Name = "groupBox_executionType";
            this.groupBox_executionType.TabStop = false;
            // 
            // radioButton_procedural
            // 
            resources.ApplyResources(this.radioButton_procedural, "radioButton_procedural");
            this.radioButton_procedural.Checked = true;
            this.radioButton_procedural.Name = "radioButton_procedural";
            this.radioButton_procedural.TabStop = true;
            this.radioButton_procedural.CheckedChanged += new System.EventHandler(this.radioButton_procedural_CheckedChanged);
            // 
            // radioButton_file
            // 
            resources.ApplyResources(this.radioButton_file, "radioButton_file");
            this.radioButton_file.Name = "radioButton_file";
            this.radioButton_file.CheckedChanged += new System.EventHandler(this.radioButton_file_CheckedChanged);
            // 
            // radioButton_askQuestion
            // 
            resources.ApplyResources(this.radioButton_askQuestion, "radioButton_askQuestion");
            this.radioButton_askQuestion.Name = "radioButton_askQuestion";
            this.radioButton_askQuestion.CheckedChanged += new System.EventHandler(this.radioButton_askQuestion_CheckedChanged);
            // 
            // radioButton_launchURL
            // 
            resources.ApplyResources(this.radioButton_launchURL, "radioButton_launchURL");
            this.radioButton_launchURL.Name = "radioButton_launchURL";
            this.radioButton_launchURL.CheckedChanged += new System.EventHandler(this.radioButton_launchURL_CheckedChanged);
            // 
            // radioButton_customStep
            // 
            resources.ApplyResources(this.radioButton_customStep, "radioButton_customStep");
            this.radioButton_customStep.Name = "radioButton_customStep";
            this.radioButton_customStep.CheckedChanged += new System.EventHandler(this.radioButton_program_CheckedChanged);
            // 
            // radioButton_executable
            // 
            resources.ApplyResources(this.radioButton_executable, "radioButton_executable");
            this.radioButton_executable.Name = "radioButton_executable";
            this.radioButton_executable.CheckedChanged += new System.EventHandler(this.radioButton_executable_CheckedChanged);
            // 
            // cmdApply
            // 
            resources.ApplyResources(this.cmdApply, "cmdApply");
            this.cmdApply.Name = "cmdApply";
            this.cmdApply.Click += new System.EventHandler(this.cmdApply_Click);
            // 
            // cmdCancel
            // 
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // openFileDialog
            // 
            this.openFileDialog.AddExtension = false;
            this.openFileDialog.RestoreDirectory = true;
            this.openFileDialog.SupportMultiDottedExtensions = true;
            // 
            // picTokens
            // 
            this.picTokens.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.picTokens, "picTokens");
            this.picTokens.Name = "picTokens";
            this.picTokens.TabStop = false;
            this.picTokens.Click += new System.EventHandler(this.picTokens_Click);
            // 
            // toolTip1
            // 
            this.toolTip1.ToolTipTitle = "Tokens are available.  Press Ctrl+Space for a list of available tokens";
            // 
            // frmStepType
            // 
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.cmdCancel;
            this.ControlBox = false;
            this.Controls.Add(this.picTokens);
            this.Controls.Add(this.cmdApply);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.tabControl1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmStepType";
            this.ShowInTaskbar = false;
            this.Load += new System.EventHandler(this.frmStepType_Load);
            this.Closing += new System.ComponentModel.CancelEventHandler(this.frmStepType_Closing);
            this.tabControl1.ResumeLayout(false);
            this.tbpProfile.ResumeLayout(false);
            this.groupBox2.ResumeLayout(false);
            this.groupBox2.PerformLayout();
            this.tbpDescription.ResumeLayout(false);
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.tbpExecution.ResumeLayout(false);
            this.tbpExecution.PerformLayout();
            this.groupBox_executionArgs.ResumeLayout(false);
            this.groupBox_executionArgs.PerformLayout();
            this.groupBox_executionType.ResumeLayout(false);
            this.groupBox_executionType.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.picTokens)).EndInit();
            this.ResumeLayout(false);

		}
		#endregion

		#region Form Event Handlers

		/// <summary>
		/// Maps a platform value to its resource display string. Any value outside the three cases
		/// throws, and PopulateSupportedPlatforms runs every enum value through this during
		/// construction.
		/// </summary>
		private string PlatformToString(jtxStepTypePlatform ePlatform)
		{
			string strPlatform;
			switch (ePlatform)
			{
				case jtxStepTypePlatform.jtxPlatformDesktop:
					strPlatform = Resources.StepTypePlatformDesktop;
					break;
				case jtxStepTypePlatform.jtxPlatformServer:
					strPlatform = Resources.StepTypePlatformServer;
					break;
				case jtxStepTypePlatform.jtxPlatformDesktopAndServer:
					strPlatform = Resources.StepTypePlatformBoth;
					break;
				default:
					throw new Exception(Resources.InvalidPlatformEnumeration);
			}

			return strPlatform;
		}

		/// <summary>
		/// Inverse of PlatformToString, using exact string matches against the same resources. Text
		/// that matches none of them, including an empty selection, throws; ApplyChanges catches
		/// this, shows the message and does not store.
		/// </summary>
		private jtxStepTypePlatform PlatformFromString(string strPlatform)
		{
			if(strPlatform == Resources.StepTypePlatformDesktop)
			{
				return jtxStepTypePlatform.jtxPlatformDesktop;
			}
			else if(strPlatform == Resources.StepTypePlatformServer)
			{
				return jtxStepTypePlatform.jtxPlatformServer;
			}
			else if(strPlatform == Resources.StepTypePlatformBoth)
			{
				return jtxStepTypePlatform.jtxPlatformDesktopAndServer;
			}
			
			throw new Exception(Resources.InvalidPlatformEnumeration);
		}

		/// <summary>
		/// Get the StepType being edited
		/// </summary>
		public IJTXStepType StepType
		{
			get { return m_pStepType; }
			// The setter casts to IJTXStepTypeEdit, so it throws for an object that lacks that
			// interface.
			set { m_pStepType = (IJTXStepTypeEdit) value; }
		}

		/// <summary>
		/// Returns the stored step, or null when nothing was stored, because the Closing handler
		/// releases an unstored new step. A step saved with Apply and then cancelled is still
		/// returned.
		/// </summary>
		public IJTXStepType AddStepType(IWin32Window owner)
		{
			// Initialize execution settings
			if (!radioButton_procedural.Checked && !radioButton_customStep.Checked && !radioButton_executable.Checked && !radioButton_askQuestion.Checked && !radioButton_file.Checked && !radioButton_launchURL.Checked)
				radioButton_procedural.Checked = true;

			EnableControls();

            // Preselects desktop and server for new steps; the list was filled in InitializeForm.
            if (comboBox_platform.Items.Count > 0)
            comboBox_platform.SelectedItem = PlatformToString(jtxStepTypePlatform.jtxPlatformDesktopAndServer);

			m_bEdit = false;

			txtName.Select();

			ShowDialog(owner);
			return m_pStepType;
		}
		
		/// <summary>
		/// EditStepType
		/// </summary>
		public void EditStepType(IWin32Window owner)
		{
			// Without a step set through StepType the dialog is not shown at all.
			if (m_pStepType == null)
				return;

			m_bFileChanged = false;

			m_bEdit = true;

			txtDescription.Select();
			txtName.Text = m_pStepType.Name;
			txtDescription.Text = m_pStepType.Description;
			chkVisible.Checked = m_pStepType.Visible;

			// Get the execution settings
			if (m_pStepType.ExecutionType == jtxExecutionType.jtxExecCustomStep)
			{
				// The radio button is checked before the text boxes are filled, because its
				// handler empties them and clears m_strCLSID.
				radioButton_customStep.Checked = true;
				string strProgram = m_pStepType.ProgramCalled;

				// A braced CLSID is 38 characters, with '{' at index 0 and '}' at index 37. For
				// "{...}My.Step" the first 38 characters go to m_strCLSID and "My.Step" is shown.
				// A string of exactly 38 characters is shown whole and m_strCLSID stays null.
				if (!string.IsNullOrEmpty(strProgram) && strProgram.Length > 37 && strProgram[0] == '{' && strProgram[37] == '}')
				{
					if (strProgram.Length > 38)
					{
						textBox_program.Text = strProgram.Substring(38);
						m_strCLSID = strProgram.Substring(0, 38);
					}
					else
					{
						textBox_program.Text = strProgram;
					}
				}
				else
				{
					textBox_program.Text = m_pStepType.ProgramCalled;
				}

				// The stored arguments array is turned back into one editable line of text.
				textBox_arguments.Text = TextUtilities.VariantsToString((object[])m_pStepType.Arguments);
			}
			else if (m_pStepType.ExecutionType == jtxExecutionType.jtxExecProgram)
			{
				radioButton_executable.Checked = true;
				textBox_program.Text = m_pStepType.ProgramCalled;
				textBox_arguments.Text = TextUtilities.VariantsToString((object[])m_pStepType.Arguments);
			}
			else if (m_pStepType.ExecutionType == jtxExecutionType.jtxExecProcedure)
			{
				radioButton_procedural.Checked = true;
			}
			else if (m_pStepType.ExecutionType == jtxExecutionType.jtxExecLaunchURL)
			{
				radioButton_launchURL.Checked = true;
				textBox_program.Text = m_pStepType.ProgramCalled;
			}
			else if (m_pStepType.ExecutionType == jtxExecutionType.jtxEmbeddedFile)
			{
				// Set before the radio button is checked so that ApplyChanges knows a file is
				// already stored with this step.
				m_bLoadedWithFile = true;
				radioButton_file.Checked = true;

				string strFilename = m_pStepType.ProgramCalled;
				// Shows a formatted label instead of a path. File.Exists fails on that label, so
				// ApplyChanges stores the file again only after the user browses to a new one.
				textBox_program.Text = String.Format(Resources.EmbeddedFile, strFilename);
			}
			else if (m_pStepType.ExecutionType == jtxExecutionType.jtxExecAskQuestion)
			{
				radioButton_askQuestion.Checked = true;
				textBox_program.Text = m_pStepType.ProgramCalled;
				textBox_arguments.Text = TextUtilities.VariantsToString((object[])m_pStepType.Arguments);
			}

			// Get the indicator shape
			IJTXStepType2 stepObject = (IJTXStepType2)m_pStepType;

			// If no item matches the stored shape, the selection stays at index 0 from
			// InitializeForm.
			for (int i = 0; i < cboIndicator.Items.Count; i++)
			{
				if (((DisplayItem<jtxStepTypeIndicator>)cboIndicator.Items[i]).Value == stepObject.IndicatorShape)
				{
					cboIndicator.SelectedIndex = i;
					break;
				}
			}

			// Description settings
			jtxStepDescriptionType eType = stepObject.StepDescriptionType;

			comboBox_platform.SelectedItem = PlatformToString(stepObject.SupportedPlatform);

			// Both none variants map to "no description". The URL and HTML texts are loaded
			// whenever present, so switching between those radio buttons keeps both values.
			if (eType == jtxStepDescriptionType.jtxStepDescriptionNone || eType == jtxStepDescriptionType.jtxStepDescriptionNoneLegacy)
				radioButton_noDescription.Checked = true;
			else
			{
				if (eType == jtxStepDescriptionType.jtxStepDescriptionURL)
					radioButton_url.Checked = true;
				else if (eType == jtxStepDescriptionType.jtxStepDescriptionHTML)
					radioButton_html.Checked = true;

				if (stepObject.StepDescriptionLink != null && stepObject.StepDescriptionLink.Length > 0)
					textBox_url.Text = stepObject.StepDescriptionLink;

				if (stepObject.StepDescriptionHTML != null && stepObject.StepDescriptionHTML.Length > 0)
					textBox_embeddedHTML.Text = stepObject.StepDescriptionHTML;
			}

			// Runs again after every value is loaded, because the radio handlers ran while the
			// program box was still empty, and the list and validate buttons depend on its length.
			CheckEnabledDescriptionControls();
			EnableControls();

			txtName.Enabled = true;

			ShowDialog(owner);
		}

		/// <summary>
		/// Enable or disable controls based on user settings
		/// </summary>
		private void EnableControls()
		{
			// Enables inputs per execution type. Custom step: the program box is enabled but
			// read-only and filled by browsing, and arguments and the argument editor are enabled.
			// Embedded file: the program box is read-only and browse is enabled. Ask question: the
			// program box is disabled and edited through browse. Procedural: every input is off
			// and the label keeps its last text.
			bool bUseExecutable = radioButton_executable.Checked;
			bool bUseProgramml = radioButton_customStep.Checked;
			bool bUseProcedural = radioButton_procedural.Checked;
			bool bUseURL = radioButton_launchURL.Checked;
			bool bUseFile = radioButton_file.Checked;
			bool bUseQuestion = radioButton_askQuestion.Checked;

			textBox_program.Enabled = bUseProgramml || bUseURL || bUseFile || bUseExecutable;
			textBox_program.ReadOnly = bUseFile || bUseProgramml;
			label_program.Enabled = textBox_program.Enabled;
			textBox_arguments.Enabled = bUseProgramml || bUseExecutable;
			label_arguments.Enabled = textBox_arguments.Enabled;
			button_browseProgram.Enabled = (bUseProgramml || bUseExecutable || bUseFile || bUseQuestion);

			button_argumentEditor.Enabled = bUseProgramml;
            button_listExpectedArgs.Enabled = bUseProgramml && (textBox_program.Text.Length > 0);

            // Closes the expected-arguments window once listing is no longer possible, so it does
            // not keep showing a stale step's arguments.
            if (m_simpleTextForm != null && m_simpleTextForm.Visible)
                if (!button_listExpectedArgs.Enabled)
                    m_simpleTextForm.Close();

			button_validateArguments.Enabled = bUseProgramml && (textBox_program.Text.Length > 0) && (textBox_arguments.Text.Length > 0);

			if (bUseExecutable)
			{
				label_program.Text = Resources.StepTypeExecProgram;
			}
			else if (bUseProgramml)
			{
				label_program.Text = Resources.StepTypeExecCLSID;
			}
			else if (bUseURL)
			{
				label_program.Text = Resources.StepTypeExecURL;
			}
			else if (bUseFile)
			{
				label_program.Text = Resources.StepTypeExecFilePath;
			}
			else if (bUseQuestion)
			{
				label_program.Text = Resources.StepTypeExecQuestion;
			}
		}

		/// <summary>
		/// A failed ApplyChanges leaves the dialog open so the user can correct the input.
		/// </summary>
		private void cmdOK_Click(object sender, EventArgs e)
		{
			if(ApplyChanges())
			{
				DialogResult = DialogResult.OK;
				this.Hide();
			}
		}

		private bool ApplyChanges()
		{
			// The trimmed name is written back so the user sees exactly what will be saved.
			txtName.Text = txtName.Text.Trim();

			if (txtName.Text == "")
			{
				MessageBox.Show(Resources.SpecifyName);
				txtName.Select();
				return false;
			}

			if (TextUtilities.ContainsInvalidCharacters(txtName.Text) == true)
			{
				MessageBox.Show(Resources.InvalidCharactersStepTypeName);
				txtName.Select();
				return false;
			}

			// Cleared before the step is created and set back when Store succeeds, so
			// frmStepType_Closing can release a step created here but never stored.
			if (m_pStepType == null)
				m_bStoredSuccessfully = false;

			try
			{
				// Creates the step only in add mode and only once. If an earlier apply created it
				// but failed to store, that same object is reused.
				if (!m_bEdit && m_pStepType == null)
					m_pStepType = (IJTXStepTypeEdit) m_pConfigEdit.CreateStepType();

	
				// The extended interface carries the file storage, indicator, description and
				// platform settings.
				IJTXStepTypeEdit2 stepObject2 = (IJTXStepTypeEdit2)m_pStepType;

				m_pStepType.Name = txtName.Text;
				m_pStepType.Description = txtDescription.Text;

				if(radioButton_executable.Checked)
				{
					m_pStepType.ExecutionType = jtxExecutionType.jtxExecProgram;
					m_pStepType.ProgramCalled = textBox_program.Text;
					m_pStepType.Arguments = StringToVariants(textBox_arguments.Text);
				}
				else if(radioButton_customStep.Checked)
				{
					m_pStepType.ExecutionType = jtxExecutionType.jtxExecCustomStep;

					// Rebuilds the "{CLSID}ProgID" form that EditStepType splits apart.
					if(m_strCLSID != null)
						m_pStepType.ProgramCalled = m_strCLSID + textBox_program.Text;
					else
						m_pStepType.ProgramCalled = textBox_program.Text;

					m_pStepType.Arguments = StringToVariants(textBox_arguments.Text);
				}
				else if(radioButton_procedural.Checked)
				{
					// StringToVariants("") yields an empty array, so procedural steps carry no
					// program and no arguments.
					m_pStepType.ExecutionType = jtxExecutionType.jtxExecProcedure;
					m_pStepType.ProgramCalled = "";
					m_pStepType.Arguments = StringToVariants("");
				}
				else if (radioButton_launchURL.Checked)
				{
					m_pStepType.ExecutionType = jtxExecutionType.jtxExecLaunchURL;
					m_pStepType.ProgramCalled = textBox_program.Text;
					m_pStepType.Arguments = StringToVariants("");
				}
				else if (radioButton_file.Checked)
				{
					m_pStepType.ExecutionType = jtxExecutionType.jtxEmbeddedFile;
					// The file is stored only when the box holds an existing path, or when a step
					// loaded with a file had a new one browsed. Otherwise ProgramCalled and
					// Arguments are not assigned in this branch.
					if ((m_bLoadedWithFile && m_bFileChanged) || System.IO.File.Exists(textBox_program.Text))
					{
						m_pStepType.ProgramCalled = System.IO.Path.GetFileName(textBox_program.Text);
						m_pStepType.Arguments = StringToVariants("");

						stepObject2.StoreFile(textBox_program.Text);
					}
				}
				else if (radioButton_askQuestion.Checked)
				{
					m_pStepType.ExecutionType = jtxExecutionType.jtxExecAskQuestion;
					m_pStepType.ProgramCalled = textBox_program.Text;
					m_pStepType.Arguments = StringToVariants(textBox_arguments.Text);
				}

				m_pStepType.Visible = chkVisible.Checked;

				// Get the indicator shape
				DisplayItem<jtxStepTypeIndicator> selectedIndicator = (DisplayItem<jtxStepTypeIndicator>)cboIndicator.SelectedItem;
				stepObject2.IndicatorShape = selectedIndicator.Value;

				// A step that used to embed a file and now has another execution type has its
				// stored file cleared.
				if (m_bLoadedWithFile && !radioButton_file.Checked)
				{
					// Remove the loaded file blob
					stepObject2.StoreFile("");
				}

				// Description settings
				if (radioButton_html.Checked)
				{
					// Empty HTML or URL text falls back to "no description", and the radio button
					// is switched so the form shows what was saved.
					if (textBox_embeddedHTML.Text.Length <= 0)
					{
						radioButton_noDescription.Checked = true;
						stepObject2.StepDescriptionType = jtxStepDescriptionType.jtxStepDescriptionNone;
					}
					else
					{
						stepObject2.StepDescriptionType = jtxStepDescriptionType.jtxStepDescriptionHTML;
						stepObject2.StepDescriptionHTML = textBox_embeddedHTML.Text;
					}
				}
				else if (radioButton_url.Checked)
				{
					if (textBox_url.Text.Length <= 0)
					{
						radioButton_noDescription.Checked = true;
						stepObject2.StepDescriptionType = jtxStepDescriptionType.jtxStepDescriptionNone;
					}
					else
					{
						stepObject2.StepDescriptionType = jtxStepDescriptionType.jtxStepDescriptionURL;
						stepObject2.StepDescriptionLink = textBox_url.Text;
					}
				}
				else if (radioButton_noDescription.Checked)
				{
					stepObject2.StepDescriptionType = jtxStepDescriptionType.jtxStepDescriptionNone;
				}

				// Throws on unmatched platform text; the general catch below reports it and
				// returns false.
				stepObject2.SupportedPlatform = PlatformFromString(comboBox_platform.Text);

				// Only after Store succeeds does the form switch to edit mode, so later applies
				// update this same object.
				m_pStepType.Store();

				txtName.Enabled = true;
				m_bEdit = true;
			}
			catch (COMException ex)
			{
				// For this one error code the message depends on the description length: over 250
				// characters gets the length-specific text, otherwise the invalid-column text.
				if (ex.ErrorCode == -2147216083)
				{
					if (txtDescription.Text.Length > 250)
					{
						MessageBox.Show(String.Format(Resources.DescriptionTooLong, txtDescription.Text.Length.ToString()),
							Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
					}
					else
					{
						MessageBox.Show(Resources.InvalidColumn, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
					}
				}
				else
				{
					MessageBox.Show(ex.Message);
				}

				return false;
			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				return false;
			}

			// Reached only when Store returned without throwing.
			m_bStoredSuccessfully = true;
			return true;
		}

		/// <summary>
		/// Apply keeps the dialog open whether or not the save worked.
		/// </summary>
		private void cmdApply_Click(object sender, EventArgs e)
		{
			ApplyChanges();
		}

		/// <summary>
		/// Nothing is saved here, but a step already stored by Apply stays stored.
		/// </summary>
		private void cmdCancel_Click(object sender, EventArgs e)
		{
			DialogResult = DialogResult.Cancel;
			this.Hide();
		}

		/// <summary>
		/// A radio switch raises this for both the button losing its check and the one gaining it.
		/// Only the newly checked one clears the program, arguments and CLSID; both refresh the
		/// controls.
		/// </summary>
		private void radioButton_executable_CheckedChanged(object sender, EventArgs e)
		{
			if (radioButton_executable.Checked)
			{
				textBox_program.Text = "";
				textBox_arguments.Text = "";
				m_strCLSID = null;
			}

			EnableControls();
		}

		private void radioButton_program_CheckedChanged(object sender, EventArgs e)
		{
			if (radioButton_customStep.Checked)
			{
				textBox_program.Text = "";
				textBox_arguments.Text = "";
				m_strCLSID = null;
			}

			EnableControls();
		}

		private void radioButton_procedural_CheckedChanged(object sender, EventArgs e)
		{
			if (radioButton_procedural.Checked)
			{
				textBox_program.Text = "";
				textBox_arguments.Text = "";
				m_strCLSID = null;
			}

			EnableControls();
		}

		private void radioButton_launchURL_CheckedChanged(object sender, EventArgs e)
		{
			if (radioButton_launchURL.Checked)
			{
				textBox_program.Text = "";
				textBox_arguments.Text = "";
				m_strCLSID = null;
			}

			EnableControls();
		}

		private void radioButton_file_CheckedChanged(object sender, EventArgs e)
		{
			if (radioButton_file.Checked)
			{
				textBox_program.Text = "";
				textBox_arguments.Text = "";
				m_strCLSID = null;
			}

			EnableControls();
		}

		private void radioButton_askQuestion_CheckedChanged(object sender, EventArgs e)
		{
			if (radioButton_askQuestion.Checked)
			{
				textBox_program.Text = "";
				textBox_arguments.Text = "";
				m_strCLSID = null;
			}

			EnableControls();
		}

		/// <summary>
		/// Wraps the tokens from SplitArguments in an object array for the COM Arguments property;
		/// empty or all-space text gives a zero-length array.
		/// </summary>
		private object[] StringToVariants(string strText)
		{
			System.Collections.ArrayList args = SplitArguments(strText);

			object[] arg = new object[args.Count];
			for (int i = 0; i < args.Count; i++)
			{
				arg[i] = args[i];
			}

			return arg;
		}

        /// <summary>
        /// Splits only on the space character, and quote marks stay in the tokens. Example: a "b c"
        /// d gives a, "b c", d, with the space inside the quotes kept and the run of spaces
        /// collapsed. An unclosed quote makes the rest of the string a single token.
        /// </summary>
        private System.Collections.ArrayList SplitArguments(string strArgs)
        {
            // Take out the space between the quotes, and split along the remaining spaces

            int nLength = strArgs.Length;
            List<string> ReturnStringVariants = new List<string>();
            StringBuilder sbWorking = new StringBuilder();
            bool bInQuotes = false;

            char cSplit = ' ';

            for (int nIndex = 0; nIndex < nLength; nIndex++)
            {
                char c = strArgs[nIndex];

                // Check for quotes
                if (!bInQuotes && c == '\"')
                    bInQuotes = true;
                else if (bInQuotes && c == '\"')
                    bInQuotes = false;

                if (c == cSplit)
                {
                    if (bInQuotes)
                        sbWorking.Append(c); // Hit a split inside quotes - keep it
                    else if (sbWorking.Length > 0)
                    {
                        ReturnStringVariants.Add(sbWorking.ToString());
                        sbWorking.Remove(0, sbWorking.Length);
                    }
                }
                else
                    sbWorking.Append(c);
            }

            if (sbWorking.Length > 0)
                ReturnStringVariants.Add(sbWorking.ToString());

            System.Collections.ArrayList arr = new System.Collections.ArrayList(ReturnStringVariants);

            return arr;
        }

		#region Deal with expected and validate arguments

		private void frmStepType_Load(object sender, EventArgs e)
		{
		}

		/// <summary>
		/// Adds one display string per platform enum value, in enum order.
		/// </summary>
		private void PopulateSupportedPlatforms()
		{
			foreach (jtxStepTypePlatform platform in Enum.GetValues(typeof(jtxStepTypePlatform)))
			{
				comboBox_platform.Items.Add(PlatformToString(platform));
			}
		}

		/// <summary>
		/// What this does depends on the execution type. Custom steps open a step picker,
		/// executable and file steps open a file dialog, and ask-question steps open the question
		/// editor. Other types only refresh the controls.
		/// </summary>
		private void button_browseProgram_Click(object sender, EventArgs e)
		{
			try
			{
				if(radioButton_customStep.Checked)
				{
					// Shows a busy cursor while the step picker loads; the finally block restores
					// it.
					Cursor.Current = Cursors.AppStarting;
					
					frmBrowseCustomSteps form = new frmBrowseCustomSteps();

					if(form.ShowDialog(this) == DialogResult.OK)
					{
						textBox_program.Text = form.ProgID;
						m_strCLSID = form.CLSID;

                        // Refreshes an open expected-arguments window so it describes the newly
                        // picked step.
                        if (m_simpleTextForm != null && m_simpleTextForm.Visible)
                            this.button_listExpectedArgs_Click(sender, e);
					}
				}
				else if(radioButton_executable.Checked || radioButton_file.Checked)
				{
					OpenFileDialog openDlg = new OpenFileDialog();

					openDlg.RestoreDirectory = true;
					if(openDlg.ShowDialog() == DialogResult.OK)
					{
						textBox_program.Text = openDlg.FileName;
						// Lets ApplyChanges store the file for a step that was loaded with one.
						m_bFileChanged = true;
					}
				}
				else if(radioButton_askQuestion.Checked)
				{
					AskQuestionEditor form = new AskQuestionEditor();

					// The editor is prefilled only when both the question and the responses are
					// present.
					if(textBox_program.Text.Length > 0 && textBox_arguments.Text.Length > 0)
					{
						form.Question = textBox_program.Text;
						form.Responses = textBox_arguments.Text;
					}

					if(form.ShowDialog(this) == DialogResult.OK)
					{
						textBox_program.Text = form.Question;
						textBox_arguments.Text = form.Responses;
					}
				}

				EnableControls();
			}
			catch(System.Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
			finally
			{
				Cursor.Current = Cursors.Default;
			}
		}

		private void frmStepType_Closing(object sender, System.ComponentModel.CancelEventArgs e)
		{
			// Releases only a newly created step that was never stored, so AddStepType then
			// returns null. An edited step belongs to the caller and is never released here.
			if (!m_bStoredSuccessfully && m_pStepType != null && !m_bEdit)
			{
				Marshal.ReleaseComObject(m_pStepType);
				m_pStepType = null;
			}
		}


		#endregion
		#region LaunchURL stuff
		private void radioButton_noDescription_CheckedChanged(object sender, EventArgs e)
		{
			CheckEnabledDescriptionControls();
		}

		private void radioButton_url_CheckedChanged(object sender, EventArgs e)
		{
			CheckEnabledDescriptionControls();
		}

		private void radioButton_html_CheckedChanged(object sender, EventArgs e)
		{
			CheckEnabledDescriptionControls();
		}

		/// <summary>
		/// Enables only the input for the checked description type; with no description, all three
		/// are disabled.
		/// </summary>
		private void CheckEnabledDescriptionControls()
		{
			if(radioButton_noDescription.Checked)
			{
				textBox_url.Enabled = false;
				button_urlBrowse.Enabled = false;
				textBox_embeddedHTML.Enabled = false;
			}
			else if(radioButton_url.Checked)
			{
				textBox_url.Enabled = true;
				button_urlBrowse.Enabled = true;
				textBox_embeddedHTML.Enabled = false;
			}
			else if(radioButton_html.Checked)
			{
				textBox_url.Enabled = false;
				button_urlBrowse.Enabled = false;
				textBox_embeddedHTML.Enabled = true;
			}
		}

		/// <summary>
		/// Uses the shared dialog field, so a local file path can serve as the description link.
		/// </summary>
		private void button_urlBrowse_Click(object sender, EventArgs e)
		{
			if(openFileDialog.ShowDialog(this) == DialogResult.OK)
				textBox_url.Text = openFileDialog.FileName;

		}
		#endregion
		/// <summary>
		/// Splits the arguments with StepUtilities.SplitArguments, creates the step and calls
		/// OnCreate with the database, then calls ValidateArguments. A null result from
		/// CoCreateCustomStep fails both type checks and is reported as a legacy step.
		/// </summary>
		private void button_validateArguments_Click(object sender, EventArgs e)
		{
			try
			{
				string strArgs = textBox_arguments.Text;

				if (strArgs.Length <= 0)
				{
					MessageBox.Show(this, Resources.ArgsNone, Resources.EmptyData, MessageBoxButtons.OK, MessageBoxIcon.Warning);
					return;
				}

                string[] args = StepUtilities.SplitArguments(strArgs);
								
				bool bValidated = false;
				object pObject = CoCreateCustomStep();

				if (pObject is IJTXCustomStep)
				{
					IJTXCustomStep step = pObject as IJTXCustomStep;
					step.OnCreate(m_pDatabase);

					// The older interface takes a ref object array, so the strings are copied into
					// one; the safe interface takes the string array directly.
					object[] newArgs = new object[args.Length];
					for (int i = 0; i < newArgs.Length && i < args.Length; i++)
					{
						newArgs[i] = args[i];
					}

					bValidated = step.ValidateArguments(ref newArgs);
				}
				else if (pObject is IJTXCustomStepSafe)
				{
					(pObject as IJTXCustomStepSafe).OnCreate(m_pDatabase);
					bValidated = (pObject as IJTXCustomStepSafe).ValidateArguments(args);
				}
				else
				{
					MessageBox.Show(this, Resources.StepIsLegacy, Resources.StepError, MessageBoxButtons.OK, MessageBoxIcon.Error);
					return;
				}

				if (bValidated)
				{
					MessageBox.Show(this, Resources.ArgNamesValid, "", MessageBoxButtons.OK, MessageBoxIcon.None);
				}
				else
				{
					MessageBox.Show(this, Resources.ArgNamesInvalid, "", MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(this, String.Format(Resources.UnableToValidateArgs, ex.Message), 
					Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		/// <summary>
		/// Creates the step the same way as validation and shows its ArgumentDescriptions; an
		/// object with neither interface, or none at all, gets the legacy message.
		/// </summary>
		private void button_listExpectedArgs_Click(object sender, EventArgs e)
		{
			try
			{
				object pObject = CoCreateCustomStep();

				if (pObject is IJTXCustomStep)
				{
					IJTXCustomStep step = pObject as IJTXCustomStep;
					step.OnCreate(m_pDatabase);

					showStepArgs(step.ArgumentDescriptions);
				}
				else if (pObject is IJTXCustomStepSafe)
				{
					IJTXCustomStepSafe step = pObject as IJTXCustomStepSafe;
					step.OnCreate(m_pDatabase);

					showStepArgs(step.ArgumentDescriptions);
				}
				else
				{
					MessageBox.Show(this, Resources.StepIsLegacy, Resources.StepError, MessageBoxButtons.OK, MessageBoxIcon.Error);
				}

			}
			catch (Exception ex)
			{
				MessageBox.Show(this, String.Format(Resources.UnableToValidateArgs, 
					ex.Message), Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		/// <summary>
		/// Updates and activates the window if it is still visible; otherwise a new one is created.
		/// An empty description shows the no-description text.
		/// </summary>
		private void showStepArgs(string stepArgs)
		{
            if (m_simpleTextForm != null && m_simpleTextForm.Visible)
            {
                m_simpleTextForm.FormTitle = Resources.ExpectedArguments;
                m_simpleTextForm.DisplayText = (stepArgs.Length > 0) ? (stepArgs) : (Resources.NoArgDesc);
                m_simpleTextForm.Activate();
            }
            else
            {
                m_simpleTextForm = new SimpleTextForm();
                m_simpleTextForm.FormTitle = Resources.ExpectedArguments;
                m_simpleTextForm.DisplayText = (stepArgs.Length > 0) ? (stepArgs) : (Resources.NoArgDesc);
                m_simpleTextForm.Show(this);
            }
		}

		/// <summary>
		/// Uses the same rule as EnableControls: a custom step with both a program and arguments
		/// entered.
		/// </summary>
		private void txtProgArgs_TextChanged(object sender, EventArgs e)
		{
			if (radioButton_customStep.Checked && (textBox_program.Text.Length > 0) && (textBox_arguments.Text.Length > 0))
				button_validateArguments.Enabled = true;
			else
				button_validateArguments.Enabled = false;
		}

		/// <summary>
		/// Hands the current arguments to the step's own editor and replaces the text with what it
		/// returns. The inner catch tells a step without an editor apart from other failures.
		/// </summary>
		private void cmdArgEditor_Click(object sender, EventArgs e)
		{
			try
			{
				object pObject = CoCreateCustomStep();
				string[] saArgs = StepUtilities.SplitArguments(textBox_arguments.Text);

				try
				{
					if (pObject is IJTXCustomStep)
					{
						(pObject as IJTXCustomStep).OnCreate(m_pDatabase);

						IJTXCustomStep step = pObject as IJTXCustomStep;
						object[] in_saArgs = Array.ConvertAll<string, object>(saArgs, new Converter<string, object>(delegate(String s) { return s; } ));
						object[] out_saArgs = step.InvokeEditor(0, in_saArgs);

						textBox_arguments.Text = TextUtilities.VariantsToString(out_saArgs);
                    }
					else if (pObject is IJTXCustomStepSafe)
					{
						(pObject as IJTXCustomStepSafe).OnCreate(m_pDatabase);
						textBox_arguments.Text = TextUtilities.VariantsToString(
							(pObject as IJTXCustomStepSafe).InvokeEditor(0, saArgs));
					}
					else
					{
						MessageBox.Show(this, Resources.StepIsLegacy, Resources.StepError, MessageBoxButtons.OK, MessageBoxIcon.Error);
					}
				}
				catch (NotImplementedException)
				{
					MessageBox.Show(Resources.NoEditorForStep, Resources.EditorUnavailable, 
						MessageBoxButtons.OK, MessageBoxIcon.Warning);
				}
			}
			catch (Exception ex)
			{
				MessageBox.Show(this, string.Format(Resources.UnableToInvokeEditor, ex.Message), 
					Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}

		}

		/// <summary>
		/// Resolves the program box as a ProgID first. If that fails and a CLSID is known, the
		/// object is created from the CLSID; otherwise the result is null.
		/// </summary>
		private object CoCreateCustomStep()
		{
			Type tPg = Type.GetTypeFromProgID(textBox_program.Text);
			if (tPg != null)
			{
				return Activator.CreateInstance(tPg);
			}
			else
			{
				if (m_strCLSID != null)
				{
					IJTXRuntimeUtilities utilitiesObject = new JTXUtility() as IJTXRuntimeUtilities;

					return utilitiesObject.CoCreateObject(m_strCLSID);
				}
			}

			return null;
		}

		/// <summary>
		/// Listing needs a custom step and a program name.
		/// </summary>
		private void textBox_program_TextChanged(object sender, EventArgs e)
		{
			button_listExpectedArgs.Enabled = (radioButton_customStep.Checked && !string.IsNullOrEmpty(textBox_program.Text));
		}

		/// <summary>
		/// Ctrl+Space opens the token builder anchored to the focused text box; SuppressKeyPress
		/// keeps the space out of the text.
		/// </summary>
		private void OnKeyDown(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Space && e.Control == true)
			{
				TextBox sendingTextBox = sender as TextBox;
				ControlPopupWrapper g = new ControlPopupWrapper(new TokenBuilderPopup(m_pDatabase, sendingTextBox));
				g.Show(sendingTextBox);
				e.SuppressKeyPress = true;
			}
		}

		/// <summary>
		/// Tag holds the text box that ShowPicBeside last placed the icon beside.
		/// </summary>
		private void picTokens_Click(object sender, EventArgs e)
		{
			if (picTokens.Tag != null && picTokens.Tag is TextBox)
			{
				TextBox toDisplayNextTo = picTokens.Tag as TextBox;
				ControlPopupWrapper g = new ControlPopupWrapper(new TokenBuilderPopup(m_pDatabase, toDisplayNextTo));
				g.Show(toDisplayNextTo);
			}
		}

		/// <summary>
		/// Places the token icon just left of the focused, editable text box by adding Top and Left
		/// up the parent chain until reaching the icon's own parent. Example: a box at (10,20) in a
		/// group at (5,30) on a page at (4,22) in a tab control at (12,12) gives left 31 and top
		/// 84.
		/// </summary>
		private void ShowPicBeside(object sender, EventArgs e)
		{
			TextBox txtEnterMessageText = sender as TextBox;

			if (!txtEnterMessageText.Enabled || txtEnterMessageText.ReadOnly)
				return;

			if (txtEnterMessageText != null)
			{
				picTokens.Visible = true;

				Control c = txtEnterMessageText;
	
				int top = 0;
				int left = 0;
				while (c != picTokens.Parent)
				{
					top += c.Top;
					left += c.Left;

					c = c.Parent;
				}

				picTokens.Left = left - txtEnterMessageText.Margin.Left - picTokens.Width;
				picTokens.Top = top;


				picTokens.Tag = txtEnterMessageText;
			}
		}

		/// <summary>
		/// Only hides the icon; Tag keeps the last text box.
		/// </summary>
		private void HidePic(object sender, EventArgs e)
		{
			picTokens.Visible = false;
		}

		#endregion
	}
}
