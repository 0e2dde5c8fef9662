/*
 * Lets the user pick an existing geodatabase version or create a new one for a job, then reports
 * the chosen version and its parent through Version and ParentVersion. The constructor reads every
 * version of the versioned workspace into a list view and tags each row with the full version
 * name. The caller must assign Job before the create button is pressed, because creating a version
 * goes through that job and reads its parent version. OK resolves the one selected row back to an
 * IVersion to find its parent. Create makes a public version from the job, logs it, sends a
 * notification and closes with OK.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Security.Principal;

using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for promptManageVersions.
    /// </summary>
    public class promptManageVersions : System.Windows.Forms.Form
    {
        #region local members
        /// <summary>
        /// Passed to the notification that is sent after a version is created.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXDatabase m_ipDatabase = null;
        /// <summary>
        /// Set only through the Job property; button_create_Click reads its version name and
        /// creates the new version through it.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXJob m_ipJob = null;
        /// <summary>
        /// Workspace whose versions are listed; it is cast to IVersionedWorkspace here and again in
        /// SelectVersion to look up the chosen version.
        /// </summary>
        private ESRI.ArcGIS.Geodatabase.IWorkspace m_ipJTXDataWorkspace = null;

        private List<string> m_versionList = null;
        private System.ComponentModel.IContainer components;

        private Infragistics.Win.UltraWinListView.UltraListView m_versionListView;
        private Button button_create;
        private Button button_okay;
        private Button button_cancel;

        /// <summary>
        /// Outputs of the dialog, read through Version and ParentVersion; both stay empty strings
        /// until a selection, a creation or a Job assignment fills them.
        /// </summary>
        private string m_strSelectedVersion = "";
        private string m_strParentVersion = "";
        #endregion

        #region Constructor
        public promptManageVersions(ESRI.ArcGIS.JTX.IJTXDatabase ipDatabase, ESRI.ArcGIS.Geodatabase.IWorkspace ipJTXDataWorkspace, bool bCanCreateVersion)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            // Replaces the designer's fixed header texts with resource strings; the keys must
            // match the keys given to the sub-item columns in InitializeComponent.
            m_versionListView.MainColumn.Text = Properties.Resources.ManageVersionsNameCol;
            m_versionListView.SubItemColumns["SubItemColumn 0"].Text = Properties.Resources.ManageVersionsOwnerCol;
            m_versionListView.SubItemColumns["SubItemColumn 1"].Text = Properties.Resources.ManageVersionsAccessCol;

            m_ipDatabase = ipDatabase;
            m_ipJTXDataWorkspace = ipJTXDataWorkspace;
            // The cast throws InvalidCastException if the workspace does not implement
            // IVersionedWorkspace.
            IEnumVersionInfo ipEnumVersionInfo = ((IVersionedWorkspace)ipJTXDataWorkspace).Versions;
            PopulateVersionList(ipEnumVersionInfo, bCanCreateVersion);
        }

        private void PopulateVersionList(IEnumVersionInfo ipEnumVersionInfo, bool bCanCreateVersion)
        {
            IVersionInfo pVersionInfo = null;
            m_versionList = new List<string>();
            // Reset so the loop starts from the first version even if the enumerator was read
            // before.
            ipEnumVersionInfo.Reset();
            while ((pVersionInfo = ipEnumVersionInfo.Next()) != null)
            {
                string strFullName = pVersionInfo.VersionName;
                // Splits at the last dot, so "A.B.C" gives owner "A.B" and name "C".
                string strOwner = strFullName.Substring(0, strFullName.LastIndexOf('.'));
                string strName = strFullName.Substring(strFullName.LastIndexOf('.') + 1);
                string strAccess = "";

                m_versionList.Add(strFullName);
                // An access value outside the three cases leaves the access column empty.
                switch (pVersionInfo.Access)
                {
                    case esriVersionAccess.esriVersionAccessPrivate:
                        strAccess = Properties.Resources.VersionAccessPrivate;
                        break;
                    case esriVersionAccess.esriVersionAccessProtected:
                        strAccess = Properties.Resources.VersionAccessProtected;
                        break;
                    case esriVersionAccess.esriVersionAccessPublic:
                        strAccess = Properties.Resources.VersionAccessPublic;
                        break;
                }

                string[] strSubItems = new string[2];
                strSubItems[0] = strOwner;
                strSubItems[1] = strAccess;

                Infragistics.Win.UltraWinListView.UltraListViewItem listViewItem = new Infragistics.Win.UltraWinListView.UltraListViewItem(strName, strSubItems);
                // The row shows only the short name, so the full name is kept in Tag for
                // SelectVersion to read back.
                listViewItem.Tag = strFullName;
                m_versionListView.Items.Add(listViewItem);
            }

            // The caller can turn creation off; existing versions are still listed and can still
            // be selected.
            if (bCanCreateVersion == false)
            {
                button_create.Enabled = false;
            }
        }

        /// <summary>
        /// Returns false unless exactly one row is selected; on success it stores the full name and
        /// the parent version's name, or an empty string when the version has no parent.
        /// </summary>
        private bool SelectVersion()
        {
            if (m_versionListView.SelectedItems.Count == 1)
            {
                m_strSelectedVersion = (string)m_versionListView.SelectedItems[0].Tag;
                IVersion pVersion = ((IVersionedWorkspace)m_ipJTXDataWorkspace).FindVersion(m_strSelectedVersion);
                m_strParentVersion = (pVersion.HasParent()) ? pVersion.VersionInfo.Parent.VersionName : "";
                return true;
            }
            else
                return false;
        }

        private void button_create_Click(object sender, EventArgs e)
        {
            promptCreateVersion promptCreVersDlg = new promptCreateVersion();
            // Proposes a default name for the new version: when the job's version already exists
            // its owner prefix is stripped, so "OWNER.Edits" becomes "Edits"; otherwise the job's
            // version name is offered unchanged.
            if ((m_ipJob).VersionExists())
            {
                string currVersName = m_ipJob.VersionName;
                string[] VersNameSplit = currVersName.Split('.');
                String newVersName = null;
                if ((VersNameSplit != null) && (VersNameSplit.GetLength(0) > 0))
                {
                    newVersName = VersNameSplit[VersNameSplit.GetLength(0) - 1];
                }
                else
                {
                    newVersName = currVersName;
                }
                promptCreVersDlg.VersionName = newVersName;
            }
            else
                promptCreVersDlg.VersionName = m_ipJob.VersionName;

            if (promptCreVersDlg.ShowDialog(this) == DialogResult.OK)
            {
                // The chosen name is written to the job before CreateVersion, which creates the
                // version from the job.
                m_ipJob.VersionName = promptCreVersDlg.VersionName;
                try
                {
                    IVersion pNewVersion = m_ipJob.CreateVersion(esriVersionAccess.esriVersionAccessPublic);
                    m_strSelectedVersion = pNewVersion.VersionName;
                    m_strParentVersion = m_ipJob.ParentVersion;
                    //log version created and publish version creation message
                    IPropertySet pPropertySet = new PropertySetClass();
                    // The [VERSION] property carries the new version name into both the job log
                    // entry and the notification.
                    pPropertySet.SetProperty("[VERSION]", pNewVersion.VersionName);

                    IJTXActivityType pActivityType = ConfigurationCache.GetActivityType(Constants.ACTTYPE_CREATE_VERSION);
                    // Logging is skipped when no create-version activity type is configured, but
                    // the notification is still sent.
                    if (pActivityType != null)
                        m_ipJob.LogJobAction(pActivityType, pPropertySet, pNewVersion.VersionName);

                    JobUtilities.SendNotification(Constants.NOTIF_VERSION_CREATED, m_ipDatabase, m_ipJob, pPropertySet);

                    // A modal caller sees OK here, and Version and ParentVersion hold the new
                    // version's values.
                    DialogResult = DialogResult.OK;
                    this.Close();

                }
                catch (Exception e1)
                {
                    // On failure the dialog stays open, so the user can try again or pick an
                    // existing version.
                    MessageBox.Show(this, e1.Message,
                        Properties.Resources.VersionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }
        }

        public string Version
        {
            get { return m_strSelectedVersion; }
            set { m_strSelectedVersion = value; }
        }

        public string ParentVersion
        {
            get { return m_strParentVersion; }
        }

        /// <summary>
        /// Write-only; assigning a job also seeds ParentVersion from the job, and that value stays
        /// until OK or a successful create replaces it.
        /// </summary>
        public ESRI.ArcGIS.JTX.IJTXJob Job
        {
            set
            {
                m_ipJob = value;
                m_strParentVersion = m_ipJob.ParentVersion;
            }
        }

        private void button_cancel_Click(object sender, EventArgs e)
        {
            // The designer also gives this button DialogResult.Cancel and makes it the form's
            // CancelButton, so Escape closes with Cancel as well.
            DialogResult = DialogResult.Cancel;
            Close();
        }

        /// <summary>
        /// OK needs exactly one selected row; otherwise a notice is shown and the dialog stays
        /// open.
        /// </summary>
        private void button_okay_Click(object sender, EventArgs e)
        {
            if (SelectVersion())
            {
                DialogResult = DialogResult.OK;
                this.Close();
            }
            else
            {
                MessageBox.Show(this, Properties.Resources.SelectOneVersion,
                    Properties.Resources.InputNotice, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }
        #endregion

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
        }


        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(promptManageVersions));
            Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn1 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("SubItemColumn 0");
            Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn2 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("SubItemColumn 1");
            this.m_versionListView = new Infragistics.Win.UltraWinListView.UltraListView();
            this.button_create = new System.Windows.Forms.Button();
            this.button_okay = new System.Windows.Forms.Button();
            this.button_cancel = new System.Windows.Forms.Button();
            ((System.ComponentModel.ISupportInitialize)(this.m_versionListView)).BeginInit();
            this.SuspendLayout();
            // 
            // m_versionListView
            // 
            resources.ApplyResources(this.m_versionListView, "m_versionListView");
            this.m_versionListView.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False;
            this.m_versionListView.MainColumn.AllowMoving = Infragistics.Win.DefaultableBoolean.True;
            this.m_versionListView.MainColumn.AllowSizing = Infragistics.Win.DefaultableBoolean.True;
            this.m_versionListView.MainColumn.AllowSorting = Infragistics.Win.DefaultableBoolean.True;
            this.m_versionListView.MainColumn.Text = "Name";
            this.m_versionListView.MainColumn.Width = 110;
            this.m_versionListView.Name = "m_versionListView";
            ultraListViewSubItemColumn1.Key = "SubItemColumn 0";
            ultraListViewSubItemColumn1.Text = "Owner";
            ultraListViewSubItemColumn1.Width = 90;
            ultraListViewSubItemColumn2.Key = "SubItemColumn 1";
            ultraListViewSubItemColumn2.Text = "Access";
            ultraListViewSubItemColumn2.Width = 90;
            this.m_versionListView.SubItemColumns.AddRange(new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn[] {
            ultraListViewSubItemColumn1,
            ultraListViewSubItemColumn2});
            this.m_versionListView.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details;
            this.m_versionListView.ViewSettingsDetails.ImageSize = new System.Drawing.Size(0, 0);
            // 
            // button_create
            // 
            resources.ApplyResources(this.button_create, "button_create");
            this.button_create.Name = "button_create";
            this.button_create.UseVisualStyleBackColor = true;
            this.button_create.Click += new System.EventHandler(this.button_create_Click);
            // 
            // button_okay
            // 
            resources.ApplyResources(this.button_okay, "button_okay");
            this.button_okay.Name = "button_okay";
            this.button_okay.UseVisualStyleBackColor = true;
            this.button_okay.Click += new System.EventHandler(this.button_okay_Click);
            // 
            // button_cancel
            // 
            resources.ApplyResources(this.button_cancel, "button_cancel");
            this.button_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.button_cancel.Name = "button_cancel";
            this.button_cancel.UseVisualStyleBackColor = true;
            this.button_cancel.Click += new System.EventHandler(this.button_cancel_Click);
            // 
            // promptManageVersions
            // 
            this.AcceptButton = this.button_okay;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.button_cancel;
            this.ControlBox = false;
            this.Controls.Add(this.button_cancel);
            this.Controls.Add(this.button_okay);
            this.Controls.Add(this.button_create);
            this.Controls.Add(this.m_versionListView);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "promptManageVersions";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            ((System.ComponentModel.ISupportInitialize)(this.m_versionListView)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
