/*
 * Builds the argument list for a workflow step that launches a geoprocessing tool, through a modal
 * dialog. The constructor fills the system-toolbox list. `ShowDialog(argsIn, out argsOut)` then
 * restores a saved toolbox, tool, parameter values, output parameter and log flag by driving the
 * same event handlers the user would trigger. Choosing a toolbox loads its tools into `cboTools`,
 * and choosing a tool loads its parameters into the grid. `m_pCurrentTool` holds the tool shared
 * across these steps. `cmdOK_Click` turns the final state into `m_Arguments`, which `ShowDialog`
 * hands back once the modal loop ends.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.DataSourcesGDB;

using ESRI.ArcGIS.JTXUI.JTXShared;

namespace ESRI.ArcGIS.JTXUI.StepEditorForms
{
    public class LaunchGPToolArgEditor : Form
    {
        #region Private Fields

        /// <summary>
        /// Argument names read by `ShowDialog` and `LoadParameters` and written by `cmdOK_Click`;
        /// both sides must use the same names for saved arguments to reload.
        /// </summary>
        private const string ARG_TOOLBOXPATH  = "toolboxpath";
        private const string ARG_TOOLBOX      = "toolbox";
        private const string ARG_TOOL         = "tool";
        private const string ARG_PARAM        = "param";
        private const string ARG_ATTACH       = "attach";
        private const string ARG_OUT_PARAM    = "outParam";

        // Collection of arguments to return to the editor
        private List<object> m_Arguments = new List<object>();

        /// <summary>
        /// Tool whose parameters fill the grid. `LoadToolList` resets it to null, and it is
        /// reassigned when a tool is opened; `cmdOK_Click` reads its `Name` for the tool argument.
        /// </summary>
        private IGPTool    m_pCurrentTool;
        /// <summary>
        /// Used for logging; failures from loading toolboxes or tools are reported here rather than
        /// thrown.
        /// </summary>
        private IJTXDatabase m_pDatabase;

        // Utilities
        private IJTXSystemUtilities3 systemUtils = new JTXUtilityClass() as IJTXSystemUtilities3;

        // Designer fields
        private IContainer components;
        private Button cmdOK;
        private Button cmdCancel;
        private GroupBox grpOptions;
        private Label lblToolbox;
        private TextBox txtToolbox;
        private Label lblTool;
        private DataGridView gridParameters;
        private DataGridViewTextBoxColumn clmParamName;
        private DataGridViewTextBoxColumn clmParamValue;
        private CheckBox chkAttachLog;
        private Label lblParameters;
        private ComboBox cboOutParam;
        private Label label1;
        private ComboBox cboSystemToolboxes;
        private RadioButton rdoToolbox;
        private RadioButton rdoSystem;
        private ComboBox cboTools;
        #endregion

        #region Constructor and Destructor

        /// <summary>
        /// Lists every toolbox in the system toolbox folder as a `DisplayItem` showing the file
        /// name without extension, with the full path as its value. If opening the folder fails,
        /// the combo stays empty and a message is logged; if adding one item fails, that item is
        /// skipped and the loop continues.
        /// </summary>
        public LaunchGPToolArgEditor(IJTXDatabase pDB)
        {
            // Required designer constructor
            InitializeComponent();

            // Now set up the editor
            m_pDatabase = pDB;

            try
            {
                var tbxfact = new ToolboxWorkspaceFactoryClass();
                var tws = tbxfact.OpenFromFile(systemUtils.GetToolboxPath(), 0) as IToolboxWorkspace;

                var tbxNames = tws.ToolboxNames;
                IGPToolboxName pToolboxName;
                while ((pToolboxName = tbxNames.Next()) != null)
                {
                    string name = Path.GetFileNameWithoutExtension(pToolboxName.PathName);
                    try
                    {
                        cboSystemToolboxes.Items.Add(new DisplayItem<string>(name, pToolboxName.PathName));
                    }
                    catch { }
                }
            }
            catch {
                m_pDatabase.LogMessage(3, 1000, "Failed to load system toolboxes");
            }
        }
        /// <summary>
        /// Writes only when a database was supplied, so it is quiet when the form is built with a
        /// null database.
        /// </summary>
        private void LogDebugMessage(string msg)
        {
            if (m_pDatabase != null)
                m_pDatabase.LogMessage(5, 1000,
                    msg);
        }

        /// <summary>
        /// Standard designer disposal of the component container before the base form is disposed.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
        #endregion

        #region ShowDialog

        /// <summary>
        /// Fills the dialog from saved arguments, shows it modally and returns the arguments
        /// `cmdOK_Click` built. On Cancel, `m_Arguments` is not filled, so `argsOut` is empty.
        /// `toolboxpath` wins over `toolbox` when both are present.
        /// </summary>
        public DialogResult ShowDialog(object[] argsIn, out object[] argsOut)
        {
            // Populate dialog from arguments
            var strToolbox = "";
            Boolean isShortName = false;
            string val;
            if (StepUtilities.GetArgument(ref argsIn, ARG_TOOLBOXPATH, true, out val))
            {
                strToolbox = val;
                // Checking this radio fires `rdoToolbox_CheckedChanged`, which switches to the
                // text box before the next line sets its text. Setting the text then raises
                // `TextChanged`, which loads the tool list for that path.
                rdoToolbox.Checked = true;
                txtToolbox.Text = strToolbox;
            }
            else if (StepUtilities.GetArgument(ref argsIn, ARG_TOOLBOX, true, out val))
            {
                // could be workspace short name
                strToolbox = val;
                // toolboxes have extension, workspaces don't, so add for later helper calls..
                if (string.IsNullOrEmpty(Path.GetExtension(strToolbox)))
                {
                    // A short name such as `MyTools` becomes `MyTools.tbx`, so it can match the
                    // end of a system toolbox's full path and be opened by `GetGPTool` from the
                    // system folder.
                    strToolbox += ".tbx";
                }

                isShortName = true;

                // Matching is a case-insensitive suffix test on the stored full path. The handler
                // is called by hand because setting `SelectedItem` in code does not raise
                // `SelectionChangeCommitted`.
                var match = cboSystemToolboxes.Items.OfType<DisplayItem<string>>().FirstOrDefault(x => x.Value.EndsWith(strToolbox, StringComparison.OrdinalIgnoreCase));
                if (match != null)
                {
                    cboSystemToolboxes.SelectedItem = match;
                    cboSystemToolboxes_SelectionChangeCommitted(this, new EventArgs());
                }
            }
                
            var strTool = "";
            if (StepUtilities.GetArgument(ref argsIn, ARG_TOOL, true, out val))
            {
                strTool = val;
            }

            if (!string.IsNullOrEmpty(strTool))
            {
                try
                {
                    // The tool is opened directly from the toolbox, so the saved parameters can
                    // load even if no combo entry matches below.
                    m_pCurrentTool = GetGPTool(strToolbox, strTool,  isShortName);
                }
                catch { }

                if (m_pCurrentTool != null)
                {
                    // Tool combo entries are matched by the file-name part of their name string,
                    // compared case-insensitively with the saved tool name.
                    var match = cboTools.Items.OfType<DisplayItem<IGPToolName>>()
                        .FirstOrDefault(x => (x.Value as IName)?.NameString is string name &&
                        Path.GetFileName(name).Equals(strTool, StringComparison.OrdinalIgnoreCase));

                    if (match != null)
                    {
                        cboTools.SelectedItem = match;
                        // This handler reloads the grid with the tool's defaults only. The
                        // `LoadParameters` call that follows must come after it so the saved
                        // values overwrite those defaults.
                        cboTools_SelectionChangeCommitted(this, new EventArgs());
                    }

                    try
                    {
                        LoadParameters(m_pCurrentTool.ParameterInfo, argsIn);
                    } catch { }
                }
            }

            // The attach flag has no value, so its presence alone decides the check box.
            chkAttachLog.Checked = StepUtilities.GetArgument(ref argsIn, ARG_ATTACH, true, out val);

            ShowDialog();

            argsOut = m_Arguments.ToArray();

            return DialogResult;
        }

        #endregion

        #region Private Methods

        /// <summary>
        /// Rebuilds the grid with one row per tool parameter. The value cell shows the parameter's
        /// default text unless a saved `param` pair names the parameter by `Name` or `DisplayName`;
        /// if several pairs match, the last one wins. The cell's `Tag` keeps the default text so
        /// `cmdOK_Click` can tell edited values from defaults. With `args` null, only defaults are
        /// shown.
        /// </summary>
        private void LoadParameters(IArray pArray, object[] args)
        {
            ClearParameters();
            string[] argNames = null;
            string[] argVals = null;
            string strOutParam = null;

            if (args != null)
            {
                StepUtilities.GetDoubleArguments(ref args, ARG_PARAM, true, out argNames, out argVals);
                StepUtilities.GetArgument(ref args, ARG_OUT_PARAM, true, out strOutParam);
            }
            for (int x = 0; x < pArray.Count; x++)
            {
                int rowIndex = gridParameters.Rows.Add();
                DataGridViewRow row = gridParameters.Rows[rowIndex];
                IGPParameter pParameter = (IGPParameter)pArray.get_Element(x);
                IGPParameterEdit pParameterEdit = (IGPParameterEdit)pParameter;

                row.Cells[0].Value = pParameter.Name;

                var pVal = "";
                if (pParameter.Value != null)
                    pVal = pParameter.Value.GetAsText();

                if (args != null)
                {
                    for (var i = 0; i < argNames.Length; i++)
                    {
                        if (argNames[i] == pParameter.Name || argNames[i] == pParameter.DisplayName)
                            pVal = argVals[i];
                    }
                }

                row.Cells[1].Value = pVal;
                row.Cells[1].Tag = ""; // Setting default value to blank
                if (pParameter.Value != null)
                    row.Cells[1].Tag = pParameter.Value.GetAsText(); // Setting Default Value

                // Only output parameters of type GPLong or GPString are offered as the output
                // parameter, and a saved `outParam` with the same name is reselected.
                if (pParameter.Direction == esriGPParameterDirection.esriGPParameterDirectionOutput)
                {
                    if (pParameter.DataType.Name == "GPLong" || pParameter.DataType.Name == "GPString")
                    {
                        string val = pParameter.Name;
                        var ix = cboOutParam.Items.Add(val);
                        if (!string.IsNullOrEmpty(strOutParam) && val == strOutParam)
                            cboOutParam.SelectedIndex = ix;
                    }
                }
            }
        }

        /// <summary>
        /// Empties the grid and leaves the output combo with just the None entry selected.
        /// `cmdOK_Click` treats that entry as no output parameter.
        /// </summary>
        private void ClearParameters()
        {
            gridParameters.Rows.Clear();
            cboOutParam.Items.Clear();
            cboOutParam.Items.Add(JTXShared.Properties.Resources.None);
            cboOutParam.SelectedIndex = 0;
        }
        #endregion

        #region Events

        /// <summary>
        /// Both radio buttons are wired to this handler, so it runs for the one being unchecked and
        /// the one being checked. Each run shows the active source and reloads the tool list from
        /// it.
        /// </summary>
        private void rdoToolbox_CheckedChanged(object sender, EventArgs e)
        {
            txtToolbox.Visible = rdoToolbox.Checked;
            cboSystemToolboxes.Visible = rdoSystem.Checked;

            if (rdoSystem.Checked)
            {
                cboSystemToolboxes_SelectionChangeCommitted(this, new EventArgs());
            }
            else
            {
                txtToolbox_TextChanged(this, new EventArgs());
            }
        }

        /// <summary>
        /// Splits the stored full path into folder and toolbox file name for `GetToolbox`. With no
        /// selection, it just empties the tool list.
        /// </summary>
        private void cboSystemToolboxes_SelectionChangeCommitted(object sender, EventArgs e)
        {
            ClearParameters();

            var item = cboSystemToolboxes.SelectedItem as DisplayItem<string>;
            if (item == null)
            {
                LoadToolList(null);
                return;
            }

            var fullName = item.Value;
            var tbxPath = Path.GetDirectoryName(fullName);
            var tbxName = Path.GetFileName(fullName);
            try
            {
                var tbx = GetToolbox(tbxPath, tbxName);
                LoadToolList(tbx);
            }
            catch
            {
                m_pDatabase.LogMessage(3, 1000, "Failed to load tools from system toolbox " + fullName);
            }
        }

        /// <summary>
        /// Runs on every change to the text, so partial paths are common. A toolbox that cannot be
        /// opened just empties the tool list without logging; only a failure to list the tools of
        /// an opened toolbox is logged.
        /// </summary>
        private void txtToolbox_TextChanged(object sender, EventArgs e)
        {
            ClearParameters();

            if (String.IsNullOrEmpty(txtToolbox.Text))
            {
                // Empty out the tool list
                LoadToolList(null);
                return;
            }

            var tbxPath = Path.GetDirectoryName(txtToolbox.Text);
            var tbxName = Path.GetFileName(txtToolbox.Text);
            IGPToolbox tbx;

            try
            {
                tbx = GetToolbox(tbxPath, tbxName);
            }
            catch
            {
                LoadToolList(null);
                return;
            }

            try
            {
                LoadToolList(tbx);
            }
            catch
            {
                m_pDatabase.LogMessage(3, 1000, "Failed to load tools from non-system toolbox " + txtToolbox.Text);
            }
        }

        /// <summary>
        /// Opens the chosen tool name as an `IGPTool` and shows its default parameter values. The
        /// toolbox path is worked out only for the failure message.
        /// </summary>
        private void cboTools_SelectionChangeCommitted(object sender, EventArgs e)
        {
            var tbxPath = rdoSystem.Checked ? (cboSystemToolboxes.SelectedItem as DisplayItem<string>)?.Value : txtToolbox.Text;
            var tool = (cboTools.SelectedItem as DisplayItem<IGPToolName>)?.Value;

            try
            {
                m_pCurrentTool = (tool as IName)?.Open() as IGPTool;
                if (m_pCurrentTool == null)
                {
                    m_pDatabase.LogMessage(3, 1000, "No current tool - unable to load parameters");
                }
                else
                {
                    LoadParameters(m_pCurrentTool.ParameterInfo, null);
                }
            }
            catch
            {
                m_pDatabase.LogMessage(3, 1000, "Failed to load parameters from selected tool " + cboTools.Text + " in toolbox " + tbxPath);
            }
        }

        /// <summary>
        /// The system choice is saved as the toolbox file name without extension, which
        /// `ShowDialog` later turns back into a `.tbx` name. Any other toolbox is saved as its full
        /// path.
        /// </summary>
        private void cmdOK_Click(object sender, EventArgs e)
        {
            // Build the arguments to return to the editor
            if (rdoSystem.Checked)
            {
                var tbx = Path.GetFileNameWithoutExtension((cboSystemToolboxes.SelectedItem as DisplayItem<string>)?.Value) ?? "";
                m_Arguments.Add(StepUtilities.CreateSingleArgument(ARG_TOOLBOX, tbx));
            }
            else
            {
                m_Arguments.Add(StepUtilities.CreateSingleArgument(ARG_TOOLBOXPATH, txtToolbox.Text));
            }
            m_Arguments.Add(StepUtilities.CreateSingleArgument(ARG_TOOL, m_pCurrentTool?.Name ?? ""));

            if (chkAttachLog.Checked)
                m_Arguments.Add(StepUtilities.CreateFlagArgument(ARG_ATTACH));

            // A parameter is saved only when its cell text differs from the default kept in `Tag`.
            // For example, a default of 10 edited to 20 writes `param` with 20, while an untouched
            // 10 writes nothing. Clearing a cell whose default is non-empty saves an empty value.
            for (int x = 0; x < gridParameters.Rows.Count; x++)
            {
                var tag = gridParameters.Rows[x].Cells[1].Tag;
                var val = gridParameters.Rows[x].Cells[1].Value;

                var tval = tag == null ? "" : (string)tag;
                var rval = val == null ? "" : (string)val;

                if (tval != rval)
                {
                    m_Arguments.Add(StepUtilities.CreateDoubleArgument(ARG_PARAM,
                        gridParameters.Rows[x].Cells[0].Value.ToString(), rval));
                }
            }
            var outParamVal = cboOutParam.SelectedItem?.ToString() ?? JTXShared.Properties.Resources.None;
            if (outParamVal != JTXShared.Properties.Resources.None)
            {
                m_Arguments.Add(StepUtilities.CreateSingleArgument(ARG_OUT_PARAM, outParamVal));
            }

            // Setting `DialogResult` on the modal form ends the `ShowDialog` call in the
            // argument-taking overload, which then reads `m_Arguments`.
            DialogResult = DialogResult.OK;

            this.Hide();
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            DialogResult = DialogResult.Cancel;
            this.Hide();
        }
        #endregion

        /// <summary>
        /// Returns null rather than throwing when the toolbox or tool name is empty, the path
        /// cannot be split, or opening fails. A short name is looked up in the system toolbox
        /// folder; otherwise the value is split into its containing folder and file name.
        /// </summary>
        public IGPTool GetGPTool(string strToolbox, string strTool, Boolean isShortName)
        {
            if ((string.IsNullOrEmpty(strToolbox)) || (string.IsNullOrEmpty(strTool)))
            {
                return null;
            }

            // if can open as short name, do so, otherwise use long.
            string tbxPath;
            string tbxName;
            if (isShortName)
            {
                tbxPath = systemUtils.GetToolboxPath();
                tbxName = strToolbox;
            }
            else
            {
                tbxPath = Path.GetDirectoryName(strToolbox);
                tbxName = Path.GetFileName(strToolbox);
            }

            try
            {
                if ((string.IsNullOrEmpty(tbxPath)) || (string.IsNullOrEmpty(tbxName)))
                {
                    return null;
                }

                return GetToolbox(tbxPath, tbxName).OpenTool(strTool);
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Picks a workspace factory from the container's extension and opens the named toolbox
        /// inside it. For example, `Data\Tools.gdb\MyBox` splits into `Data\Tools.gdb`, which ends
        /// in `.gdb`, so a file geodatabase factory opens it and `OpenToolbox("MyBox")` is called.
        /// Any other folder is opened as a toolbox folder. Exceptions reach the caller.
        /// </summary>
        private static IGPToolbox GetToolbox(string strToolboxPath, string strToolboxName)
        {
            IWorkspaceFactory wsFact;

            if (strToolboxPath.EndsWith(".gdb", StringComparison.OrdinalIgnoreCase))
            {
                wsFact = new FileGDBWorkspaceFactoryClass();
            }
            else if (strToolboxPath.EndsWith(".sde", StringComparison.OrdinalIgnoreCase))
            {
                wsFact = new SdeWorkspaceFactoryClass();
            }
            else if (strToolboxPath.EndsWith(".mdb", StringComparison.OrdinalIgnoreCase))
            {
                wsFact = new AccessWorkspaceFactoryClass();
            }
            else
            {
                wsFact = new ToolboxWorkspaceFactoryClass();
            }

            var tw = wsFact.OpenFromFile(strToolboxPath, 0) as IToolboxWorkspace;

            return tw.OpenToolbox(strToolboxName);
        }

        /// <summary>
        /// Clearing the current tool here keeps `cmdOK_Click` from saving a tool that belongs to a
        /// previous toolbox. Entries show the tool's display name and keep the tool name object for
        /// `cboTools_SelectionChangeCommitted`.
        /// </summary>
        private void LoadToolList(IGPToolbox tbx)
        {
            cboTools.Items.Clear();
            cboTools.SelectedItem = null;
            m_pCurrentTool = null;

            if (tbx == null)
                return;

            var toolNames = tbx.ToolNames;
            IGPToolName gpToolName;
            while ((gpToolName = toolNames.Next()) != null)
            {
                try
                {
                    cboTools.Items.Add(new DisplayItem<IGPToolName>(gpToolName.DisplayName, gpToolName));
                }
                catch
                {
                }
            }
        }

        #region Designer

        /// <summary>
        /// Designer layout. `rdoSystem` starts checked and both radios share one `CheckedChanged`
        /// handler. The system toolbox combo is sorted, so its order differs from the order of
        /// enumeration.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(LaunchGPToolArgEditor));
            cmdOK = new Button();
            cmdCancel = new Button();
            grpOptions = new GroupBox();
            cboTools = new ComboBox();
            cboSystemToolboxes = new ComboBox();
            rdoToolbox = new RadioButton();
            rdoSystem = new RadioButton();
            cboOutParam = new ComboBox();
            label1 = new Label();
            chkAttachLog = new CheckBox();
            lblParameters = new Label();
            gridParameters = new DataGridView();
            clmParamName = new DataGridViewTextBoxColumn();
            clmParamValue = new DataGridViewTextBoxColumn();
            lblTool = new Label();
            lblToolbox = new Label();
            txtToolbox = new TextBox();
            grpOptions.SuspendLayout();
            ((ISupportInitialize)gridParameters).BeginInit();
            SuspendLayout();
            // 
            // cmdOK
            // 
            resources.ApplyResources(cmdOK, "cmdOK");
            cmdOK.Name = "cmdOK";
            cmdOK.UseVisualStyleBackColor = true;
            cmdOK.Click += new EventHandler(cmdOK_Click);
            // 
            // cmdCancel
            // 
            resources.ApplyResources(cmdCancel, "cmdCancel");
            cmdCancel.DialogResult = DialogResult.Cancel;
            cmdCancel.Name = "cmdCancel";
            cmdCancel.UseVisualStyleBackColor = true;
            cmdCancel.Click += new EventHandler(cmdCancel_Click);
            // 
            // grpOptions
            // 
            grpOptions.Controls.Add(cboTools);
            grpOptions.Controls.Add(cboSystemToolboxes);
            grpOptions.Controls.Add(rdoToolbox);
            grpOptions.Controls.Add(rdoSystem);
            grpOptions.Controls.Add(cboOutParam);
            grpOptions.Controls.Add(label1);
            grpOptions.Controls.Add(chkAttachLog);
            grpOptions.Controls.Add(lblParameters);
            grpOptions.Controls.Add(gridParameters);
            grpOptions.Controls.Add(lblTool);
            grpOptions.Controls.Add(lblToolbox);
            grpOptions.Controls.Add(txtToolbox);
            resources.ApplyResources(grpOptions, "grpOptions");
            grpOptions.Name = "grpOptions";
            grpOptions.TabStop = false;
            // 
            // cboTools
            // 
            cboTools.DropDownStyle = ComboBoxStyle.DropDownList;
            cboTools.FormattingEnabled = true;
            resources.ApplyResources(cboTools, "cboTools");
            cboTools.Name = "cboTools";
            cboTools.SelectionChangeCommitted += new EventHandler(cboTools_SelectionChangeCommitted);
            // 
            // cboSystemToolboxes
            // 
            cboSystemToolboxes.DropDownStyle = ComboBoxStyle.DropDownList;
            cboSystemToolboxes.FormattingEnabled = true;
            resources.ApplyResources(cboSystemToolboxes, "cboSystemToolboxes");
            cboSystemToolboxes.Name = "cboSystemToolboxes";
            cboSystemToolboxes.Sorted = true;
            cboSystemToolboxes.SelectionChangeCommitted += new EventHandler(cboSystemToolboxes_SelectionChangeCommitted);
            // 
            // rdoToolbox
            // 
            resources.ApplyResources(rdoToolbox, "rdoToolbox");
            rdoToolbox.Name = "rdoToolbox";
            rdoToolbox.UseVisualStyleBackColor = true;
            rdoToolbox.CheckedChanged += new EventHandler(rdoToolbox_CheckedChanged);
            // 
            // rdoSystem
            // 
            resources.ApplyResources(rdoSystem, "rdoSystem");
            rdoSystem.Checked = true;
            rdoSystem.Name = "rdoSystem";
            rdoSystem.TabStop = true;
            rdoSystem.UseVisualStyleBackColor = true;
            rdoSystem.CheckedChanged += new EventHandler(rdoToolbox_CheckedChanged);
            // 
            // cboOutParam
            // 
            cboOutParam.DropDownStyle = ComboBoxStyle.DropDownList;
            cboOutParam.FormattingEnabled = true;
            resources.ApplyResources(cboOutParam, "cboOutParam");
            cboOutParam.Name = "cboOutParam";
            // 
            // label1
            // 
            resources.ApplyResources(label1, "label1");
            label1.Name = "label1";
            // 
            // chkAttachLog
            // 
            resources.ApplyResources(chkAttachLog, "chkAttachLog");
            chkAttachLog.Name = "chkAttachLog";
            chkAttachLog.UseVisualStyleBackColor = true;
            // 
            // lblParameters
            // 
            resources.ApplyResources(lblParameters, "lblParameters");
            lblParameters.Name = "lblParameters";
            // 
            // gridParameters
            // 
            gridParameters.AllowUserToAddRows = false;
            gridParameters.AllowUserToDeleteRows = false;
            gridParameters.AllowUserToOrderColumns = true;
            gridParameters.AllowUserToResizeRows = false;
            gridParameters.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            gridParameters.Columns.AddRange(new DataGridViewColumn[] { clmParamName, clmParamValue });
            resources.ApplyResources(gridParameters, "gridParameters");
            gridParameters.Name = "gridParameters";
            gridParameters.RowHeadersVisible = false;
            // 
            // clmParamName
            // 
            resources.ApplyResources(clmParamName, "clmParamName");
            clmParamName.Name = "clmParamName";
            clmParamName.ReadOnly = true;
            // 
            // clmParamValue
            // 
            resources.ApplyResources(clmParamValue, "clmParamValue");
            clmParamValue.Name = "clmParamValue";
            // 
            // lblTool
            // 
            resources.ApplyResources(lblTool, "lblTool");
            lblTool.Name = "lblTool";
            // 
            // lblToolbox
            // 
            resources.ApplyResources(lblToolbox, "lblToolbox");
            lblToolbox.Name = "lblToolbox";
            // 
            // txtToolbox
            // 
            resources.ApplyResources(txtToolbox, "txtToolbox");
            txtToolbox.Name = "txtToolbox";
            txtToolbox.TextChanged += new EventHandler(txtToolbox_TextChanged);
            // 
            // LaunchGPToolArgEditor
            // 
            AcceptButton = cmdOK;
            resources.ApplyResources(this, "$this");
            AutoScaleMode = AutoScaleMode.Font;
            CancelButton = cmdCancel;
            Controls.Add(grpOptions);
            Controls.Add(cmdOK);
            Controls.Add(cmdCancel);
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = false;
            MinimizeBox = false;
            Name = "LaunchGPToolArgEditor";
            ShowIcon = false;
            ShowInTaskbar = false;
            grpOptions.ResumeLayout(false);
            grpOptions.PerformLayout();
            ((ISupportInitialize)gridParameters).EndInit();
            ResumeLayout(false);
        }

        #endregion
    }
}
