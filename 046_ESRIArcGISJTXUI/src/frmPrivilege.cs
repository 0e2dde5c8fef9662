/*
 * A modal dialog that creates a new job-tracking privilege, or shows an existing one for viewing
 * or editing, and manages which user groups hold it. AddPrivilege and ViewEditPrivilege set the
 * mode flags and open the dialog; frmPrivilege_Load then fetches the configuration and creates two
 * pending-change tables. The Add and Remove buttons change only the list and those tables.
 * ApplyChanges, run by Apply or OK, stores the name and description, then has RenewGroups write
 * the pending group changes. The closing handler releases a newly created privilege whose store
 * did not succeed.
 */
using System;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;

using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
	internal class frmPrivilege : Form
	{
		// Local Variables
		private string m_strName;
		private string m_strDescription;
		private IJTXDatabase m_db;
		private IJTXPrivilege2 m_pPriv;
		private bool m_bViewEdit;
		private bool m_bEditMode;
		private bool m_bManageGroupXREF;
		private IJTXConfiguration m_pConfig;
		private IJTXConfigurationEdit m_pConfigEdit;
        /// <summary>
        /// Pending group assignments, keyed by group UID with case-insensitive comparison. They are
        /// filled by the Add and Remove handlers and emptied by RenewGroups.
        /// </summary>
        private System.Collections.Hashtable m_pAddGroups;
        private System.Collections.Hashtable m_pRemGroups;
		private TabControl tabControl1;
		private TabPage tbpProfile;
		private TabPage tbpGroups;
		private Button cmdApply;
		private Button cmdCancel;
		private Button cmdOK;
		private TextBox txtDescription;
		private Label lblDesc;
		private TextBox txtName;
		private Label lblName;
		private Button cmdRemove;
		private Button cmdAdd;
		private ListView lvwGroups;
		private ColumnHeader clmGroupName;
		private System.ComponentModel.Container components = null;
        /// <summary>
        /// Starts true. ApplyChanges clears it only while no privilege object exists yet, so the
        /// closing handler knows when to release an unstored new privilege.
        /// </summary>
        private bool m_bStoredSuccessfully = true;

		public frmPrivilege(IJTXDatabase database)
		{
			InitializeComponent();

			m_db = database;
		}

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

		private void InitializeComponent() {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmPrivilege));
			this.tabControl1 = new System.Windows.Forms.TabControl();
			this.tbpProfile = new System.Windows.Forms.TabPage();
			this.txtDescription = new System.Windows.Forms.TextBox();
			this.lblDesc = new System.Windows.Forms.Label();
			this.txtName = new System.Windows.Forms.TextBox();
			this.lblName = new System.Windows.Forms.Label();
			this.tbpGroups = new System.Windows.Forms.TabPage();
			this.cmdRemove = new System.Windows.Forms.Button();
			this.cmdAdd = new System.Windows.Forms.Button();
			this.lvwGroups = new System.Windows.Forms.ListView();
			this.clmGroupName = new System.Windows.Forms.ColumnHeader();
			this.cmdApply = new System.Windows.Forms.Button();
			this.cmdCancel = new System.Windows.Forms.Button();
			this.cmdOK = new System.Windows.Forms.Button();
			this.tabControl1.SuspendLayout();
			this.tbpProfile.SuspendLayout();
			this.tbpGroups.SuspendLayout();
			this.SuspendLayout();
			// 
			// tabControl1
			// 
            resources.ApplyResources(this.tabControl1, "tabControl1");
			this.tabControl1.Controls.Add(this.tbpProfile);
			this.tabControl1.Controls.Add(this.tbpGroups);
			this.tabControl1.Name = "tabControl1";
			this.tabControl1.SelectedIndex = 0;
			// 
			// tbpProfile
			// 
            resources.ApplyResources(this.tbpProfile, "tbpProfile");
			this.tbpProfile.Controls.Add(this.txtDescription);
			this.tbpProfile.Controls.Add(this.lblDesc);
			this.tbpProfile.Controls.Add(this.txtName);
			this.tbpProfile.Controls.Add(this.lblName);
			this.tbpProfile.Name = "tbpProfile";
			// 
			// txtDescription
			// 
            resources.ApplyResources(this.txtDescription, "txtDescription");
			this.txtDescription.Name = "txtDescription";
			// 
			// lblDesc
			// 
            resources.ApplyResources(this.lblDesc, "lblDesc");
			this.lblDesc.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblDesc.Name = "lblDesc";
			// 
			// txtName
			// 
            resources.ApplyResources(this.txtName, "txtName");
			this.txtName.Name = "txtName";
			// 
			// lblName
			// 
            resources.ApplyResources(this.lblName, "lblName");
			this.lblName.FlatStyle = System.Windows.Forms.FlatStyle.System;
			this.lblName.Name = "lblName";
			// 
			// tbpGroups
			// 
            resources.ApplyResources(this.tbpGroups, "tbpGroups");
			this.tbpGroups.Controls.Add(this.cmdRemove);
			this.tbpGroups.Controls.Add(this.cmdAdd);
			this.tbpGroups.Controls.Add(this.lvwGroups);
			this.tbpGroups.Name = "tbpGroups";
			// 
			// cmdRemove
			// 
            resources.ApplyResources(this.cmdRemove, "cmdRemove");
			this.cmdRemove.Name = "cmdRemove";
			this.cmdRemove.Click += new System.EventHandler(this.cmdRemove_Click);
			// 
			// cmdAdd
			// 
            resources.ApplyResources(this.cmdAdd, "cmdAdd");
			this.cmdAdd.Name = "cmdAdd";
			this.cmdAdd.Click += new System.EventHandler(this.cmdAdd_Click);
			// 
			// lvwGroups
			// 
			this.lvwGroups.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.clmGroupName});
			this.lvwGroups.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None;
			this.lvwGroups.HideSelection = false;
			resources.ApplyResources(this.lvwGroups, "lvwGroups");
			this.lvwGroups.Name = "lvwGroups";
			this.lvwGroups.Sorting = System.Windows.Forms.SortOrder.Ascending;
			this.lvwGroups.UseCompatibleStateImageBehavior = false;
			this.lvwGroups.View = System.Windows.Forms.View.Details;
			// 
			// clmGroupName
			// 
            resources.ApplyResources(this.clmGroupName, "clmGroupName");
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
			// frmPrivilege
			// 
            resources.ApplyResources(this, "$this");
			this.CancelButton = this.cmdCancel;
			this.ControlBox = false;
			this.Controls.Add(this.cmdApply);
			this.Controls.Add(this.cmdCancel);
			this.Controls.Add(this.cmdOK);
			this.Controls.Add(this.tabControl1);
			this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "frmPrivilege";
			this.ShowInTaskbar = false;
			this.Load += new System.EventHandler(this.frmPrivilege_Load);
            this.Closing += new System.ComponentModel.CancelEventHandler(this.frmPrivilege_Closing);
			this.tabControl1.ResumeLayout(false);
			this.tbpProfile.ResumeLayout(false);
			this.tbpProfile.PerformLayout();
			this.tbpGroups.ResumeLayout(false);
			this.ResumeLayout(false);

		}

		public IJTXPrivilege2 Privilege
		{
			get {return m_pPriv;}
			set {m_pPriv = value;}
		}
		/// <summary>
		/// Returns the created privilege after the dialog closes. This is null if the user never
		/// applied successfully, because the closing handler releases and nulls an unstored one.
		/// </summary>
		public IJTXPrivilege AddPrivilege(bool bManageGroupXREF)
		{
			txtName.Select();
			m_bManageGroupXREF = bManageGroupXREF;
			ShowDialog();

			return m_pPriv;
		}
		/// <summary>
		/// Privilege must be set before this call; with no privilege it returns without showing
		/// anything. The name is always locked, and the description can be edited only when
		/// bEditable is true.
		/// </summary>
		public void ViewEditPrivilege(bool bEditable, bool bManageGroupXREF)
		{
			try
			{
				if (m_pPriv == null)
					return;
				m_bEditMode = bEditable;
				m_bManageGroupXREF = bManageGroupXREF;
				txtDescription.Select();
				m_bViewEdit = true;
				txtName.Text = m_pPriv.Name;
				txtDescription.Text = m_pPriv.Description;
				txtDescription.Enabled = bEditable;
				txtName.Enabled = false;

				IJTXUserGroupSet pGrSet = m_pPriv.UserGroups;
				for(int i = 0; i < pGrSet.Count; i++)
				{
					IJTXUserGroup2 pGr = (IJTXUserGroup2)pGrSet[i];
					ListViewItem lvitem = lvwGroups.Items.Add(pGr.Name);
					lvitem.Tag = pGr.UID;
				}
				cmdAdd.Enabled = 	m_bManageGroupXREF;
				cmdRemove.Enabled = m_bManageGroupXREF;
				lvwGroups.Enabled = m_bManageGroupXREF;

				// Apply is useful if either the profile fields or the group links can change.
				cmdApply.Enabled = m_bEditMode || m_bManageGroupXREF;

				this.ShowDialog();

			}
			catch (Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
		}

		private void cmdAdd_Click(object sender, System.EventArgs e)
		{
			try
			{
				// The names already listed are passed to the chooser. They are keyed by display
				// text, so two listed items with the same text would make Add throw into the catch
				// below.
				System.Collections.Generic.Dictionary<string, string> assignedGr = new System.Collections.Generic.Dictionary<string, string>();
				int count = lvwGroups.Items.Count;
				for(int i = 0; i < count; i++)
				{
					assignedGr.Add(lvwGroups.Items[i].Text,lvwGroups.Items[i].Text);    
				}
				frmChoose frmC = new frmChoose(m_db);
                IJTXUserGroup[] groupsArr = frmC.ChooseUserGroups(assignedGr);
                if (groupsArr != null)
                {
                    for (int i = 0; i < groupsArr.Length; i++)
                    {
                        IJTXUserGroup2 pGr = (IJTXUserGroup2)groupsArr[i];
                        ListViewItem lvitem = lvwGroups.Items.Add(pGr.Name);
                        lvitem.Tag = pGr.UID;
                        // A group that was queued for removal and is now chosen again is simply
                        // taken off the removal queue. The privilege still holds it in the
                        // database, so no assignment is queued.
                        if (m_pRemGroups.Contains(pGr.UID))
                        {
                            // This was at one point selected to be removed, and now it was added back. So do nothing
                            m_pRemGroups.Remove(pGr.UID);
                            continue;
                        }
                        m_pAddGroups.Add(pGr.UID, pGr);
                    }
                }
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
		}

		private bool ApplyChanges()
		{
			try
			{
				// Profile fields are saved in add mode, or in view/edit mode only when editing is
				// allowed. A view-only dialog skips to the group changes.
				if (!m_bViewEdit || m_bEditMode)
				{
					txtName.Text = txtName.Text.Trim();
					if (txtName.Text == "")
					{
						MessageBox.Show(Resources.SpecifyName);
						return false;
					}
                    // Cleared before creating the privilege and set back to true only at the end, so
                    // a failed create or first store leaves the closing handler able to release the
                    // object.
                    if (m_pPriv == null)
                        m_bStoredSuccessfully = false;
					// The privilege is created only on the first successful pass in add mode.
					// Later Apply or OK clicks update and store the same object instead of
					// creating another.
					if (!m_bViewEdit && m_pPriv == null)
						m_pPriv = (IJTXPrivilege2)m_pConfigEdit.CreatePrivilege();
					((IJTXPrivilegeConfig)m_pPriv).Name = txtName.Text;
					((IJTXPrivilegeConfig)m_pPriv).Description = txtDescription.Text;
					((IJTXPrivilegeConfig)m_pPriv).Store();
					// Once stored, the name stays locked for the rest of the dialog.
					txtName.Enabled = false;
				}

				// RenewGroups uses m_pPriv.UID, so it runs only after the privilege exists and has
				// been stored above.
				if (m_bManageGroupXREF)
				{
					//refresh user groups
					RenewGroups();
				}
			}
			catch (System.Runtime.InteropServices.COMException e)
			{
                if (e.ErrorCode == -2147216083)
                {// feedback when user enters a name with a single quote
                    MessageBox.Show(Resources.InvalidColumn, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
                else
                {
                    MessageBox.Show(e.Message);
                }
				return false;
			}
			catch(Exception e)
			{
				MessageBox.Show(e.Message, Resources.Error, MessageBoxButtons.OK,   MessageBoxIcon.Exclamation);
				return false;
			}
            // Reached only when nothing above threw. RenewGroups shows its own errors, so a failed
            // group update still counts as success here.
            m_bStoredSuccessfully = true;
			return true;
		}

		private void cmdApply_Click(object sender, System.EventArgs e)
		{
			ApplyChanges();
		}

		private void cmdCancel_Click(object sender, System.EventArgs e)
		{
			// Setting DialogResult ends ShowDialog, and nothing is stored. If the form closes, the
			// closing handler may release an unstored new privilege.
			DialogResult = DialogResult.Cancel;
            this.Hide();
		}

		private void cmdOK_Click(object sender, System.EventArgs e)
		{
			// The dialog stays open when storing fails, so the user can correct the name.
			if (ApplyChanges())
			{
                this.DialogResult = DialogResult.OK;
                this.Hide();
			
            }
		}

		private void cmdRemove_Click(object sender, System.EventArgs e)
		{
			try
			{
				if (lvwGroups.SelectedItems.Count == 0)
					return;

                // Index 0 is always taken because each removal shrinks SelectedItems. Each item's
                // Tag holds the group UID, which is used to look up the group object.
                while(lvwGroups.SelectedItems.Count > 0)
                {
                    object orid = lvwGroups.SelectedItems[0].Tag;
                    IJTXUserGroup2 pGrp = (IJTXUserGroup2)((IJTXConfiguration2)m_pConfig).GetUserGroupByUID(orid);
                    // Removing a group that was added during this session just cancels the pending
                    // add.
                    if (m_pAddGroups.Contains(pGrp.UID))
                    {
                        m_pAddGroups.Remove(pGrp.UID);
                    }
                    else
                    {
                        m_pRemGroups.Add(pGrp.UID, pGrp);
                    }
                    lvwGroups.Items.Remove(lvwGroups.SelectedItems[0]);
                }
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
		}

		private void frmPrivilege_Load(object sender, System.EventArgs e)
		{
			try
			{
				m_pConfig = m_db.ConfigurationManager;
				m_pConfigEdit = (IJTXConfigurationEdit)m_pConfig;
				// These tables exist only after Load runs, which happens when ShowDialog first
				// shows the form. The button handlers rely on them.
				m_pAddGroups =new System.Collections.Hashtable(StringComparer.OrdinalIgnoreCase);
                m_pRemGroups = new System.Collections.Hashtable(StringComparer.OrdinalIgnoreCase);
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.Message);
			}
		}

        private void frmPrivilege_Closing(object sender, System.ComponentModel.CancelEventArgs e)
        {
            // Only a privilege created in add mode and not yet stored is released. In view/edit
            // mode the flag is never cleared because m_pPriv already exists.
            if (!m_bStoredSuccessfully && (m_pPriv != null) && (!m_bEditMode))
            {
                // release the unsaved privilege
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_pPriv);
                m_pPriv = null;
            }
        }

        /// <summary>
        /// Assignments are written first, then removals. Each table is cleared only after its loop
        /// finishes, so if a call throws, every entry of that table is kept and retried on the next
        /// Apply.
        /// </summary>
        private void RenewGroups()
        {
            try
            {
                if (m_pAddGroups.Count > 0)
                {
                    System.Collections.IEnumerator pEnumGr = m_pAddGroups.Values.GetEnumerator();
                    while (pEnumGr.MoveNext())
                    {
                        IJTXUserGroupConfig2 pGroup = (IJTXUserGroupConfig2)pEnumGr.Current;
                        pGroup.AssignPrivilegeToGroup2(m_pPriv.UID);
                    }
                    m_pAddGroups.Clear();
                }

                if (m_pRemGroups.Count > 0)
                {
                    System.Collections.IEnumerator pEnumGr = m_pRemGroups.Values.GetEnumerator();
                    while (pEnumGr.MoveNext())
                    {
                        IJTXUserGroupConfig2 pGroup = (IJTXUserGroupConfig2)pEnumGr.Current;
                        pGroup.RemovePrivilegeFromGroup2(m_pPriv.UID);
                    }
                    m_pRemGroups.Clear();
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
        }
    }
}
