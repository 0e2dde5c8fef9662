namespace ESRI.ArcGIS.JTXUI.Commands.Forms
{
    partial class frmMultiSubscribe
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmMultiSubscribe));
            Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn1 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Subject");
            Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn2 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("Description");
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.tbcNotifications = new System.Windows.Forms.TabControl();
            this.tabPage1 = new System.Windows.Forms.TabPage();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.label1 = new System.Windows.Forms.Label();
            this.lblEmailToSubscribe = new System.Windows.Forms.Label();
            this.lstJobNotifications = new Infragistics.Win.UltraWinListView.UltraListView();
            this.tabPage2 = new System.Windows.Forms.TabPage();
            this.flowLayoutPanel2 = new System.Windows.Forms.FlowLayoutPanel();
            this.label2 = new System.Windows.Forms.Label();
            this.lblEmailToSubscribeSpat = new System.Windows.Forms.Label();
            this.lstSpatNotifications = new Infragistics.Win.UltraWinListView.UltraListView();
            this.flowLayoutPanel3 = new System.Windows.Forms.FlowLayoutPanel();
            this.tbcNotifications.SuspendLayout();
            this.tabPage1.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lstJobNotifications)).BeginInit();
            this.tabPage2.SuspendLayout();
            this.flowLayoutPanel2.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lstSpatNotifications)).BeginInit();
            this.flowLayoutPanel3.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.UseVisualStyleBackColor = true;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.UseVisualStyleBackColor = true;
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // tbcNotifications
            // 
            this.tbcNotifications.Controls.Add(this.tabPage1);
            this.tbcNotifications.Controls.Add(this.tabPage2);
            resources.ApplyResources(this.tbcNotifications, "tbcNotifications");
            this.tbcNotifications.Name = "tbcNotifications";
            this.tbcNotifications.SelectedIndex = 0;
            // 
            // tabPage1
            // 
            this.tabPage1.BackColor = System.Drawing.SystemColors.Control;
            this.tabPage1.Controls.Add(this.flowLayoutPanel1);
            resources.ApplyResources(this.tabPage1, "tabPage1");
            this.tabPage1.Name = "tabPage1";
            // 
            // flowLayoutPanel1
            // 
            resources.ApplyResources(this.flowLayoutPanel1, "flowLayoutPanel1");
            this.flowLayoutPanel1.Controls.Add(this.label1);
            this.flowLayoutPanel1.Controls.Add(this.lblEmailToSubscribe);
            this.flowLayoutPanel1.Controls.Add(this.lstJobNotifications);
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // lblEmailToSubscribe
            // 
            resources.ApplyResources(this.lblEmailToSubscribe, "lblEmailToSubscribe");
            this.lblEmailToSubscribe.Name = "lblEmailToSubscribe";
            // 
            // lstJobNotifications
            // 
            this.lstJobNotifications.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False;
            this.lstJobNotifications.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single;
            resources.ApplyResources(this.lstJobNotifications, "lstJobNotifications");
            this.lstJobNotifications.MainColumn.AllowMoving = Infragistics.Win.DefaultableBoolean.False;
            this.lstJobNotifications.MainColumn.Key = "Name";
            this.lstJobNotifications.MainColumn.Sorting = Infragistics.Win.UltraWinListView.Sorting.Ascending;
            this.lstJobNotifications.MainColumn.Text = resources.GetString("lstJobNotifications.MainColumn.Text");
            this.lstJobNotifications.Name = "lstJobNotifications";
            ultraListViewSubItemColumn1.Key = "Subject";
            resources.ApplyResources(ultraListViewSubItemColumn1, "ultraListViewSubItemColumn1");
            ultraListViewSubItemColumn1.Width = 200;
            this.lstJobNotifications.SubItemColumns.AddRange(new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn[] {
            ultraListViewSubItemColumn1});
            this.lstJobNotifications.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details;
            this.lstJobNotifications.ViewSettingsDetails.AllowColumnMoving = false;
            this.lstJobNotifications.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox;
            this.lstJobNotifications.ViewSettingsDetails.FullRowSelect = true;
            this.lstJobNotifications.ViewSettingsDetails.ImageSize = new System.Drawing.Size(0, 0);
            this.lstJobNotifications.ItemCheckStateChanged += new Infragistics.Win.UltraWinListView.ItemCheckStateChangedEventHandler(this.lstJobNotifications_ItemCheckStateChanged);
            this.lstJobNotifications.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.lstJobNotifications_ItemDoubleClick);
            // 
            // tabPage2
            // 
            this.tabPage2.BackColor = System.Drawing.SystemColors.Control;
            this.tabPage2.Controls.Add(this.flowLayoutPanel2);
            resources.ApplyResources(this.tabPage2, "tabPage2");
            this.tabPage2.Name = "tabPage2";
            // 
            // flowLayoutPanel2
            // 
            resources.ApplyResources(this.flowLayoutPanel2, "flowLayoutPanel2");
            this.flowLayoutPanel2.Controls.Add(this.label2);
            this.flowLayoutPanel2.Controls.Add(this.lblEmailToSubscribeSpat);
            this.flowLayoutPanel2.Controls.Add(this.lstSpatNotifications);
            this.flowLayoutPanel2.Name = "flowLayoutPanel2";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.Name = "label2";
            // 
            // lblEmailToSubscribeSpat
            // 
            resources.ApplyResources(this.lblEmailToSubscribeSpat, "lblEmailToSubscribeSpat");
            this.lblEmailToSubscribeSpat.Name = "lblEmailToSubscribeSpat";
            // 
            // lstSpatNotifications
            // 
            this.lstSpatNotifications.ItemSettings.AllowEdit = Infragistics.Win.DefaultableBoolean.False;
            this.lstSpatNotifications.ItemSettings.SelectionType = Infragistics.Win.UltraWinListView.SelectionType.Single;
            resources.ApplyResources(this.lstSpatNotifications, "lstSpatNotifications");
            this.lstSpatNotifications.MainColumn.AllowMoving = Infragistics.Win.DefaultableBoolean.False;
            this.lstSpatNotifications.MainColumn.Key = "Name";
            this.lstSpatNotifications.MainColumn.Sorting = Infragistics.Win.UltraWinListView.Sorting.Ascending;
            this.lstSpatNotifications.MainColumn.Text = resources.GetString("lstSpatNotifications.MainColumn.Text");
            this.lstSpatNotifications.Name = "lstSpatNotifications";
            ultraListViewSubItemColumn2.Key = "Description";
            resources.ApplyResources(ultraListViewSubItemColumn2, "ultraListViewSubItemColumn2");
            ultraListViewSubItemColumn2.Width = 200;
            this.lstSpatNotifications.SubItemColumns.AddRange(new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn[] {
            ultraListViewSubItemColumn2});
            this.lstSpatNotifications.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details;
            this.lstSpatNotifications.ViewSettingsDetails.AllowColumnMoving = false;
            this.lstSpatNotifications.ViewSettingsDetails.CheckBoxStyle = Infragistics.Win.UltraWinListView.CheckBoxStyle.CheckBox;
            this.lstSpatNotifications.ViewSettingsDetails.FullRowSelect = true;
            this.lstSpatNotifications.ViewSettingsDetails.ImageSize = new System.Drawing.Size(0, 0);
            this.lstSpatNotifications.ItemCheckStateChanged += new Infragistics.Win.UltraWinListView.ItemCheckStateChangedEventHandler(this.lstSpatNotifications_ItemCheckStateChanged);
            this.lstSpatNotifications.ItemDoubleClick += new Infragistics.Win.UltraWinListView.ItemDoubleClickEventHandler(this.lstSpatNotifications_ItemDoubleClick);
            // 
            // flowLayoutPanel3
            // 
            this.flowLayoutPanel3.Controls.Add(this.cmdCancel);
            this.flowLayoutPanel3.Controls.Add(this.cmdOK);
            resources.ApplyResources(this.flowLayoutPanel3, "flowLayoutPanel3");
            this.flowLayoutPanel3.Name = "flowLayoutPanel3";
            // 
            // frmMultiSubscribe
            // 
            this.AcceptButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdCancel;
            this.ControlBox = false;
            this.Controls.Add(this.flowLayoutPanel3);
            this.Controls.Add(this.tbcNotifications);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.Name = "frmMultiSubscribe";
            this.ShowInTaskbar = false;
            this.Load += new System.EventHandler(this.frmMultiSubscribe_Load);
            this.tbcNotifications.ResumeLayout(false);
            this.tabPage1.ResumeLayout(false);
            this.flowLayoutPanel1.ResumeLayout(false);
            this.flowLayoutPanel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lstJobNotifications)).EndInit();
            this.tabPage2.ResumeLayout(false);
            this.flowLayoutPanel2.ResumeLayout(false);
            this.flowLayoutPanel2.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lstSpatNotifications)).EndInit();
            this.flowLayoutPanel3.ResumeLayout(false);
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.Button cmdOK;
        private System.Windows.Forms.Button cmdCancel;
        private System.Windows.Forms.TabControl tbcNotifications;
        private System.Windows.Forms.TabPage tabPage1;
        private System.Windows.Forms.TabPage tabPage2;
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel1;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label lblEmailToSubscribe;
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel2;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label lblEmailToSubscribeSpat;
        private Infragistics.Win.UltraWinListView.UltraListView lstSpatNotifications;
        private Infragistics.Win.UltraWinListView.UltraListView lstJobNotifications;
        private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel3;
    }
}
