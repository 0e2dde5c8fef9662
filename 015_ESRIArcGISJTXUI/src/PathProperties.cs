/*
 * Holds one workflow path between two steps and edits it in a modal dialog. The caller sets
 * PathObject first, which fills the name box, the checkbox and the return-code list from the Path;
 * ShowProperties then loads statuses, users and groups from ConfigurationCache, restores the
 * assignment and operator, and shows the form. On OK, cmdOK_Click writes the edits back into that
 * same Path object. ShowProperties returns true only when OK succeeded and some edit set Modified.
 * The checkbox is the inverse of Path.Default: checked means the path needs return codes.
 */
using System;
using System.Text;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Data for one path: step IDs, a name, a default flag, the return codes that choose it, a
    /// comparison operator, an assignment and a status.
    /// </summary>
    internal class Path
    {
        /// <summary>
        /// True means the path needs no return codes; a new Path starts as default.
        /// </summary>
        private bool m_bDefault;
        /// <summary>
        /// Stays null until SetValues is called.
        /// </summary>
        private int[] m_lRetVals;
        private string m_strName;

        // The Source Step ID
        public int SourceStep;

        // The Target Step ID
        public int TargetStep;

        /// <summary>
        /// Text of the item chosen in cboOperator; null or empty makes the dialog select the first
        /// operator.
        /// </summary>
        public string Operator { get; set; }
        // Assigned To
        public string AssignedTo = "";
        /// <summary>
        /// Read together with AssignedTo when the assignment tree is restored.
        /// </summary>
        public jtxAssignmentType AssignedType;
        // The Assigned Status
        public long StatusID;

        public Path()
        {
            m_bDefault = true;
        }

        // Is this the default path?
        public bool Default
        {
            get { return m_bDefault; }
            set { m_bDefault = value; }
        }

        // Get the Return Code for this path
        public int[] GetValues()
        {
            return m_lRetVals;
        }

        // Sets the Return Code for this path
        public void SetValues(int[] lVals)
        {
            m_lRetVals = lVals;
        }

        // Sets the Path Name
        public void SetPathName(string strName)
        {
            m_strName = strName;
        }

        // Returns the Path Name
        public string GetPathName()
        {
            return m_strName;
        }

        /// <summary>
        /// Any name other than the empty string is returned as is, so null comes back as null; with
        /// an empty name the result is the empty string whether or not the path is default.
        /// </summary>
        public string LabelValue(string sSource)
        {
            if (m_strName != "")
                return m_strName;
            
            if (m_bDefault)
                return "";

            return m_strName;
        }
    }

    /// <summary>
    /// Modal editor for a Path; edits reach the Path only through cmdOK_Click.
    /// </summary>
    internal class PathProperties : System.Windows.Forms.Form
    {
        private CheckBox chkDefault;
        private ListBox lstRetCodes;
        private Button AddAddRetCode;
        private Label label1;
        private GroupBox fraRetCodes;
        private Button ButtonRemoveRetCode;
        private Button cmdOK;
        private Button cmdCancel;
        private GroupBox grpProfile;
        private TextBox txtPathName;
        private Label lblPathName;
        private NumericUpDown numReturnCode;
        private GroupBox groupBox1;
        private JobAssignmentTreeDropDown assignmentTree;
        private Label label2;
        private ComboBox comboBox_workflowStatus;
        private Label label3;
        private ComboBox cboOperator;
        private Label label4;
        private System.ComponentModel.Container components;
        /// <summary>
        /// When false, OK shows a privilege message and leaves the dialog open.
        /// </summary>
        private bool m_bCanUpdate;
        private Path m_pPath;
        /// <summary>
        /// Set by every edit handler; OK copies assignment, status and operator back only when it
        /// is true.
        /// </summary>
        public bool Modified;
        private bool m_bCheckPrivileges;
        private bool m_bPathAssignable;
        private bool m_bCanAssignAnyPath;
        private bool m_bCanEdit;
        private System.Collections.Generic.List<string> m_shownUserList;
        private System.Collections.Generic.List<string> m_shownGroupList;
        // Flag to determine if the form has been cancelled
        public bool Cancelled = true;
        /// <summary>
        /// True only when the operator is "="; any other operator allows a single return code.
        /// </summary>
        private bool m_allowMulti = true;

        public PathProperties(bool bCanUpdate, bool bCheckPrivileges, bool bPathAssignable)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            m_bCheckPrivileges = bCheckPrivileges;
            m_bPathAssignable = bPathAssignable;
            m_bCanUpdate = bCanUpdate;
        }

        /// <summary>
        /// The status combo follows bIsConfig, not editable.
        /// </summary>
        public void SetEditable(bool editable, bool bIsConfig)
        {
            m_bCanEdit = editable;
            txtPathName.Enabled = editable;
            chkDefault.Enabled = editable;
            AddAddRetCode.Enabled = editable;
            ButtonRemoveRetCode.Enabled = editable;
            numReturnCode.Enabled = editable;
            lstRetCodes.Enabled = editable;
            cboOperator.Enabled = editable;
            assignmentTree.Enabled = editable; ;
            comboBox_workflowStatus.Enabled = bIsConfig;
        }
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// PathObject must be set first, since this reads m_pPath.
        /// </summary>
        public bool ShowProperties(System.Windows.Forms.IWin32Window owner)
        {
            // Can enable the assignment tree even after SetEditable(false) disabled it.
            if ((m_bPathAssignable) && ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_ASSIGN_ANY_PATH))
                assignmentTree.Enabled = true;

            // Clears the flag raised by the PathObject setter when it changed the checkbox and
            // name text.
            Modified = false;

            // The return-code frame is usable only while the checkbox is checked.
            fraRetCodes.Enabled = chkDefault.Checked;

            LoadStatuses((int) m_pPath.StatusID);
            LoadUsersAndGroups();

            assignmentTree.SetAssignment(m_pPath.AssignedType, m_pPath.AssignedTo);

            string typeOperator = m_pPath.Operator;
            if (string.IsNullOrEmpty(typeOperator))
                cboOperator.SelectedIndex = 0;
            else
                cboOperator.SelectedItem = typeOperator;

            var selectedOp = cboOperator.SelectedItem.ToString();
            m_allowMulti = (selectedOp == "=");
            // A non-"=" operator that already has a code cannot take another.
            if (!m_allowMulti && lstRetCodes.Items.Count > 0)
            {
                AddAddRetCode.Enabled = false;
            }

            // Attached after the initial selection so restoring the saved operator does not clear
            // the list.
            cboOperator.SelectedValueChanged += cboOperator_SelectedValueChanged;

            ShowDialog(owner);
            return !Cancelled && Modified;
        }

        /// <summary>
        /// Changing the operator empties the list; a lone code is first copied into numReturnCode
        /// so it can be added again. For example, list [3] and "=" switched to another operator
        /// gives numReturnCode 3, an empty list, Add enabled, and OK disabled while the box is
        /// checked.
        /// </summary>
        void cboOperator_SelectedValueChanged(object sender, EventArgs e)
        {
            Modified = true;
            var selectedOp = cboOperator.SelectedItem.ToString();
            m_allowMulti = (selectedOp == "=");
            if (lstRetCodes.Items.Count == 1)
            {
                // Items are strings from the PathObject setter or ints from Add; ToString then
                // Parse reads both.
                numReturnCode.Value = int.Parse(lstRetCodes.Items[0].ToString());
            }
            lstRetCodes.Items.Clear();
            AddAddRetCode.Enabled = true;
            UpdateOKState();
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(PathProperties));
            this.chkDefault = new System.Windows.Forms.CheckBox();
            this.lstRetCodes = new System.Windows.Forms.ListBox();
            this.AddAddRetCode = new System.Windows.Forms.Button();
            this.label1 = new System.Windows.Forms.Label();
            this.fraRetCodes = new System.Windows.Forms.GroupBox();
            this.cboOperator = new System.Windows.Forms.ComboBox();
            this.label4 = new System.Windows.Forms.Label();
            this.numReturnCode = new System.Windows.Forms.NumericUpDown();
            this.ButtonRemoveRetCode = new System.Windows.Forms.Button();
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.grpProfile = new System.Windows.Forms.GroupBox();
            this.txtPathName = new System.Windows.Forms.TextBox();
            this.lblPathName = new System.Windows.Forms.Label();
            this.groupBox1 = new System.Windows.Forms.GroupBox();
            this.label3 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.comboBox_workflowStatus = new System.Windows.Forms.ComboBox();
            this.assignmentTree = new ESRI.ArcGIS.JTXUI.Forms.JobAssignmentTreeDropDown();
            this.fraRetCodes.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numReturnCode)).BeginInit();
            this.grpProfile.SuspendLayout();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // chkDefault
            // 
            resources.ApplyResources(this.chkDefault, "chkDefault");
            this.chkDefault.Name = "chkDefault";
            this.chkDefault.CheckedChanged += new System.EventHandler(this.chkDefault_CheckedChanged);
            // 
            // lstRetCodes
            // 
            resources.ApplyResources(this.lstRetCodes, "lstRetCodes");
            this.lstRetCodes.Name = "lstRetCodes";
            // 
            // AddAddRetCode
            // 
            resources.ApplyResources(this.AddAddRetCode, "AddAddRetCode");
            this.AddAddRetCode.Name = "AddAddRetCode";
            this.AddAddRetCode.Click += new System.EventHandler(this.AddAddRetCode_Click);
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // fraRetCodes
            // 
            this.fraRetCodes.Controls.Add(this.cboOperator);
            this.fraRetCodes.Controls.Add(this.label4);
            this.fraRetCodes.Controls.Add(this.numReturnCode);
            this.fraRetCodes.Controls.Add(this.ButtonRemoveRetCode);
            this.fraRetCodes.Controls.Add(this.lstRetCodes);
            this.fraRetCodes.Controls.Add(this.AddAddRetCode);
            this.fraRetCodes.Controls.Add(this.label1);
            resources.ApplyResources(this.fraRetCodes, "fraRetCodes");
            this.fraRetCodes.Name = "fraRetCodes";
            this.fraRetCodes.TabStop = false;
            // 
            // cboOperator
            // 
            this.cboOperator.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboOperator.FormattingEnabled = true;
            this.cboOperator.Items.AddRange(new object[] {
            resources.GetString("cboOperator.Items"),
            resources.GetString("cboOperator.Items1"),
            resources.GetString("cboOperator.Items2"),
            resources.GetString("cboOperator.Items3"),
            resources.GetString("cboOperator.Items4"),
            resources.GetString("cboOperator.Items5")});
            resources.ApplyResources(this.cboOperator, "cboOperator");
            this.cboOperator.Name = "cboOperator";
            // 
            // label4
            // 
            resources.ApplyResources(this.label4, "label4");
            this.label4.Name = "label4";
            // 
            // numReturnCode
            // 
            resources.ApplyResources(this.numReturnCode, "numReturnCode");
            this.numReturnCode.Maximum = new decimal(new int[] {
            2147483647,
            0,
            0,
            0});
            this.numReturnCode.Minimum = new decimal(new int[] {
            -2147483648,
            0,
            0,
            -2147483648});
            this.numReturnCode.Name = "numReturnCode";
            // 
            // ButtonRemoveRetCode
            // 
            resources.ApplyResources(this.ButtonRemoveRetCode, "ButtonRemoveRetCode");
            this.ButtonRemoveRetCode.Name = "ButtonRemoveRetCode";
            this.ButtonRemoveRetCode.Click += new System.EventHandler(this.ButtonRemoveRetCode_Click);
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // grpProfile
            // 
            this.grpProfile.Controls.Add(this.txtPathName);
            this.grpProfile.Controls.Add(this.lblPathName);
            this.grpProfile.Controls.Add(this.chkDefault);
            resources.ApplyResources(this.grpProfile, "grpProfile");
            this.grpProfile.Name = "grpProfile";
            this.grpProfile.TabStop = false;
            // 
            // txtPathName
            // 
            resources.ApplyResources(this.txtPathName, "txtPathName");
            this.txtPathName.Name = "txtPathName";
            this.txtPathName.TextChanged += new System.EventHandler(this.txtPathName_TextChanged);
            // 
            // lblPathName
            // 
            resources.ApplyResources(this.lblPathName, "lblPathName");
            this.lblPathName.Name = "lblPathName";
            // 
            // groupBox1
            // 
            this.groupBox1.Controls.Add(this.label3);
            this.groupBox1.Controls.Add(this.label2);
            this.groupBox1.Controls.Add(this.comboBox_workflowStatus);
            this.groupBox1.Controls.Add(this.assignmentTree);
            resources.ApplyResources(this.groupBox1, "groupBox1");
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.TabStop = false;
            // 
            // label3
            // 
            resources.ApplyResources(this.label3, "label3");
            this.label3.Name = "label3";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // comboBox_workflowStatus
            // 
            this.comboBox_workflowStatus.FormattingEnabled = true;
            resources.ApplyResources(this.comboBox_workflowStatus, "comboBox_workflowStatus");
            this.comboBox_workflowStatus.Name = "comboBox_workflowStatus";
            this.comboBox_workflowStatus.SelectedIndexChanged += new System.EventHandler(this.comboBox_workflowStatus_SelectedIndexChanged);
            // 
            // assignmentTree
            // 
            resources.ApplyResources(this.assignmentTree, "assignmentTree");
            this.assignmentTree.Name = "assignmentTree";
            this.assignmentTree.AssignmentChanged += new ESRI.ArcGIS.JTXUI.Forms.JobAssignmentTreeDropDown.AssignmentChangedEventHandler(this.assignmentTree_AssignmentChanged);
            // 
            // PathProperties
            // 
            this.AcceptButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.cmdCancel;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.grpProfile);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.fraRetCodes);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "PathProperties";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.fraRetCodes.ResumeLayout(false);
            this.fraRetCodes.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numReturnCode)).EndInit();
            this.grpProfile.ResumeLayout(false);
            this.grpProfile.PerformLayout();
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);

        }

        private void chkDefault_CheckedChanged(object sender, System.EventArgs e)
        {
            fraRetCodes.Enabled = chkDefault.Checked;
            UpdateOKState();
            Modified = true;
        }

        /// <summary>
        /// A duplicate code is ignored silently, though Modified is still set. For example, with
        /// [1, 2], adding 2 leaves the list unchanged.
        /// </summary>
        private void AddAddRetCode_Click(object sender, System.EventArgs e)
        {
            Modified = true;
            // The control's range is the Int32 range, so the cast fits.
            int iRetVal = (int)numReturnCode.Value;

            // Make sure ret code isn't already in list
            for (int idx = 0; idx < lstRetCodes.Items.Count; idx++)
            {
                int iExistVal = int.Parse(lstRetCodes.Items[idx].ToString());
                if (iRetVal == iExistVal)
                    return;
            }

            lstRetCodes.Items.Add(iRetVal);

            // Single-code operators lock Add once one code is in the list.
            if (!m_allowMulti)
            {
                AddAddRetCode.Enabled = false;
            }
            UpdateOKState();
        }

        private void ButtonRemoveRetCode_Click(object sender, System.EventArgs e)
        {
            // Set even when nothing is selected and nothing gets removed.
            Modified = true;
            if (lstRetCodes.SelectedIndex < 0)
                return;

            lstRetCodes.Items.RemoveAt(lstRetCodes.SelectedIndex);
            // Add comes back when several codes are allowed or the list is now empty.
            AddAddRetCode.Enabled = m_allowMulti || (lstRetCodes.Items.Count == 0);
            UpdateOKState();
        }

        private void cmdOK_Click(object sender, System.EventArgs e)
        {
            try
            {
                // The name is written before the privilege check, so it reaches the Path even when
                // the update is refused.
                m_pPath.SetPathName(txtPathName.Text);

                if (!m_bCanUpdate)
                {
                    MessageBox.Show(Properties.Resources.InsufficientPrivilege);
                    return;
                }

                if (Modified)
                {
                    // Types of Assignment
                    m_pPath.AssignedType = assignmentTree.AssignmentType;
                    m_pPath.AssignedTo = assignmentTree.AssignedTo;
                    // When the selected entry's text is empty (the blank first entry), StatusID
                    // keeps its old value.
                    if (comboBox_workflowStatus.SelectedItem != null &&
                        !string.IsNullOrEmpty(comboBox_workflowStatus.SelectedItem.ToString()))
                        m_pPath.StatusID = ((StatusEntry)comboBox_workflowStatus.SelectedItem).Status.ID;
                    m_pPath.Operator = cboOperator.SelectedItem.ToString();
                }

                // If there are no return code values then it is the default path
                if (lstRetCodes.Items.Count == 0)
                {
                    m_pPath.Default = true;
                    Cancelled = false;
                    // Success is shown by Cancelled, not by DialogResult, which is Cancel on every
                    // exit.
                    this.DialogResult = DialogResult.Cancel;
                    this.Hide();
                    return;
                }

                // Inverted: a checked box means a non-default path.
                m_pPath.Default = !chkDefault.Checked;

                // A default path keeps whatever values it held before.
                if (!m_pPath.Default)
                {
                    int[] lRetVals = new int[lstRetCodes.Items.Count];
                    // Get the Return Code values from the list box
                    for (int idx = 0; idx < lstRetCodes.Items.Count; idx++)
                    {
                        lRetVals[idx] = int.Parse(lstRetCodes.Items[idx].ToString() );
                    }

                    m_pPath.SetValues(lRetVals);
                }

                Cancelled = false;
                this.DialogResult = DialogResult.Cancel;
                this.Hide();
            }
            catch (System.Exception e1)
            {
                // Any failure shows its message and keeps the dialog open, with Cancelled
                // unchanged.
                MessageBox.Show(e1.Message);
            }
        }

        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            // Cancelled is not changed here.
            this.Hide();
        }

        private void txtPathName_TextChanged(object sender, System.EventArgs e)
        {
            Modified = true;
        }

        public Path PathObject
        {
            get { return m_pPath; }
            // Setting this changes the checkbox and name text, which fires their handlers and sets
            // Modified; ShowProperties resets it afterwards.
            set
            {
                m_pPath = value;

                // Get the Return Code values
                int[] lRetVals = m_pPath.GetValues();

                // Reset the list box
                lstRetCodes.Items.Clear();

                // Fill it up if paths are not the default path
                if (m_pPath.Default)
                {
                    chkDefault.Checked = false;
                }
                else
                {
                    chkDefault.Checked = true;
                    // Codes are stored in the list as strings.
                    for (int idx = 0; idx < lRetVals.Length; idx++)
                        lstRetCodes.Items.Add(lRetVals[idx].ToString());
                }

                txtPathName.Text = m_pPath.GetPathName();
                UpdateOKState();
            }
        }

        /// <summary>
        /// A blank entry comes first; the entry whose ID equals currentStatus is selected, and if
        /// no ID matches nothing is selected.
        /// </summary>
        private void LoadStatuses(int currentStatus)
        {
            System.Collections.Generic.IEnumerator<IJTXStatus> enumStat = ConfigurationCache.GetStatuses().Values.GetEnumerator();
            enumStat.Reset();
            comboBox_workflowStatus.Items.Clear();
            // Add a blank entry so there is no default choice
            comboBox_workflowStatus.Items.Add(new StatusEntry(null));
            while (enumStat.MoveNext())
            {
                var index = comboBox_workflowStatus.Items.Add(new StatusEntry(enumStat.Current));
                if (enumStat.Current.ID == currentStatus)
                {
                    comboBox_workflowStatus.SelectedIndex = index;
                }
            }
        }

        /// <summary>
        /// Users are shown by FullName and groups by Name, each list rebuilt from the cache on
        /// every call.
        /// </summary>
        private void LoadUsersAndGroups()
        {
            if (m_shownUserList == null) m_shownUserList = new System.Collections.Generic.List<string>();
            if (m_shownGroupList == null) m_shownGroupList = new System.Collections.Generic.List<string>();

            m_shownUserList.Clear();
            m_shownGroupList.Clear();

            // load all user groups
            System.Collections.Generic.List<IJTXUserGroup>.Enumerator groupEnum = ConfigurationCache.GetGroups().GetEnumerator();
            while (groupEnum.MoveNext())
            {
                m_shownGroupList.Add(groupEnum.Current.Name);
            }

            // load all users
            System.Collections.Generic.Dictionary<string, IJTXUser>.Enumerator userEnum = ConfigurationCache.GetUsers().GetEnumerator();
            while (userEnum.MoveNext())
            {
                m_shownUserList.Add(userEnum.Current.Value.FullName);
            }

            assignmentTree.LoadItems(m_shownUserList, m_shownGroupList);
        }

        private void assignmentTree_AssignmentChanged()
        {
            Modified = true;
        }

        private void comboBox_workflowStatus_SelectedIndexChanged(object sender, EventArgs e)
        {
            Modified = true;
        }

        /// <summary>
        /// OK is disabled only when the box is checked and the list is empty; with the box
        /// unchecked it stays enabled even with no codes.
        /// </summary>
        void UpdateOKState()
        {
            cmdOK.Enabled = !chkDefault.Checked || (lstRetCodes.Items.Count > 0);
        }
    }
}
