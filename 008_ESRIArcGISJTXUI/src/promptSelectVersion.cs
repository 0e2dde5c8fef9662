/*
 * Shows a caller-supplied list of geodatabase versions and returns the full name of the version
 * the user picks through Version. Each row displays the short name, owner and access level, and
 * keeps the full name in its Tag. OK starts disabled, and the selection-changed handler enables it
 * only while exactly one row is selected. Double-clicking a row accepts it at once. Version stays
 * an empty string if the dialog is cancelled.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Security.Principal;

using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Carto;

using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for promptSelectVersion.
    /// </summary>
    public class promptSelectVersion : System.Windows.Forms.Form
    {
        #region local members
        private List<string> m_versionList = null;

        private System.ComponentModel.IContainer components;

        private Infragistics.Win.UltraWinListView.UltraListView m_versionListView;
        private Button button_cancel;
        private Button button_okay;

        /// <summary>
        /// Returned by Version; empty until OK or a double-click sets it.
        /// </summary>
        private string m_strSelectedVersion = "";
        #endregion

        #region Constructor
        public promptSelectVersion(ESRI.ArcGIS.Geodatabase.IEnumVersionInfo ipEnumVersionInfo)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            // Headers come from resources; the keys must match those set on the columns in
            // InitializeComponent.
            m_versionListView.MainColumn.Text = Properties.Resources.ManageVersionsNameCol;
            m_versionListView.SubItemColumns["SubItemColumn 0"].Text = Properties.Resources.ManageVersionsOwnerCol;
            m_versionListView.SubItemColumns["SubItemColumn 1"].Text = Properties.Resources.ManageVersionsAccessCol;
            // Stays disabled until m_versionListView_ItemSelectionChanged sees exactly one
            // selected row.
            button_okay.Enabled = false;
            button_cancel.Enabled = true;
            PopulateVersionList(ipEnumVersionInfo);
        }

        public string Version
        {
            get { return m_strSelectedVersion; }
        }

        private void PopulateVersionList(IEnumVersionInfo ipEnumVersionInfo)
        {
            IVersionInfo pVersionInfo = null;
            m_versionList = new List<string>();
            // Reset so enumeration starts at the first version.
            ipEnumVersionInfo.Reset();
            while((pVersionInfo = ipEnumVersionInfo.Next())!= null)
            {
                string strFullName = pVersionInfo.VersionName;
                // Unlike promptManageVersions, this splits at the first dot, so "A.B.C" gives
                // owner "A" and name "B.C".
                string strOwner = strFullName.Substring(0, strFullName.IndexOf('.'));
                string strName = strFullName.Substring(strFullName.IndexOf('.') + 1);
                string strAccess = "";

                m_versionList.Add(strFullName);
                // Access values outside the three cases leave the access column empty.
                switch(pVersionInfo.Access)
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

                string [] strSubItems = new string[2];
                strSubItems[0] = strOwner;
                strSubItems[1] = strAccess;

                Infragistics.Win.UltraWinListView.UltraListViewItem listViewItem = new Infragistics.Win.UltraWinListView.UltraListViewItem(strName, strSubItems);
                // The full name is kept in Tag because the row text holds only the short name.
                listViewItem.Tag = strFullName;
                m_versionListView.Items.Add(listViewItem);
            }
        }

        private void button_okay_Click(object sender, EventArgs e)
        {
            // Re-checks the count; with zero or several rows selected a notice is shown and the
            // dialog stays open.
            if (m_versionListView.SelectedItems.Count == 1)
            {
                m_strSelectedVersion = (string)m_versionListView.SelectedItems[0].Tag;
                DialogResult = DialogResult.OK;
                this.Close();
            }
            else
            {
                MessageBox.Show(this, Properties.Resources.SelectOneVersion,
                    Properties.Resources.SelectOneVersion, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
        }

        private void button_cancel_Click(object sender, EventArgs e)
        {
            // This form sets no CancelButton, so Escape is not mapped to this button.
            DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void m_versionListView_ItemSelectionChanged(object sender, Infragistics.Win.UltraWinListView.ItemSelectionChangedEventArgs e)
        {
            // Keeps OK enabled only while exactly one row is selected; selecting a second row or
            // clearing the selection disables it again.
            button_okay.Enabled = (m_versionListView.SelectedItems.Count == 1);
        }

        private void m_versionListView_ItemDoubleClick(object sender, Infragistics.Win.UltraWinListView.ItemDoubleClickEventArgs e)
        {
            // A double-click bypasses the OK button and its count check, and takes the clicked row
            // even if other rows are also selected.
            if (e.Item != null)
            {
                m_strSelectedVersion = (string)e.Item.Tag;
                DialogResult = DialogResult.OK;
                this.Close();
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(promptSelectVersion));
            Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn1 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("SubItemColumn 0");
            Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn2 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("SubItemColumn 1");
            this.m_versionListView = new Infragistics.Win.UltraWinListView.UltraListView();
            this.button_cancel = new System.Windows.Forms.Button();
            this.button_okay = new System.Windows.Forms.Button();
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
            this.m_versionListView.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.m_versionListView_ItemSelectionChanged);
            this.m_versionListView.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.m_versionListView_ItemDoubleClick);
            // 
            // button_cancel
            // 
            resources.ApplyResources(this.button_cancel, "button_cancel");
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
            // promptSelectVersion
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ControlBox = false;
            this.Controls.Add(this.button_cancel);
            this.Controls.Add(this.button_okay);
            this.Controls.Add(this.m_versionListView);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "promptSelectVersion";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            ((System.ComponentModel.ISupportInitialize)(this.m_versionListView)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }
}
