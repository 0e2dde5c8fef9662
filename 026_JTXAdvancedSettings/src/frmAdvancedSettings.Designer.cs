using System;

namespace JTXAdvancedSettings
{
    partial class frmAdvancedSettings
    {
        /// <summary>
        ///  Required designer variable.
        ///  </summary>
        private System.ComponentModel.Container components = null;

        /// <summary>
        ///  Clean up any resources being used.
        ///  </summary>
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
        ///  Required method for Designer support - do not modify
        ///  the contents of this method with the code editor.
        ///  </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmAdvancedSettings));
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.grpLogging = new System.Windows.Forms.GroupBox();
            this.lblLogLevel = new System.Windows.Forms.Label();
            this.numLogLevel = new System.Windows.Forms.NumericUpDown();
            this.grpFolders = new System.Windows.Forms.GroupBox();
            this.txtJobsFolder = new System.Windows.Forms.TextBox();
            this.txtLogFolder = new System.Windows.Forms.TextBox();
            this.txtDatabaseFolder = new System.Windows.Forms.TextBox();
            this.lblJobsFolder = new System.Windows.Forms.Label();
            this.lblLogFolder = new System.Windows.Forms.Label();
            this.lblDatabasePath = new System.Windows.Forms.Label();
            this.lblPackagesFolder = new System.Windows.Forms.Label();
            this.txtPackagesFolder = new System.Windows.Forms.TextBox();
            this.grpLogging.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.numLogLevel)).BeginInit();
            this.grpFolders.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdCancel
            // 
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // grpLogging
            // 
            this.grpLogging.Controls.Add(this.lblLogLevel);
            this.grpLogging.Controls.Add(this.numLogLevel);
            resources.ApplyResources(this.grpLogging, "grpLogging");
            this.grpLogging.Name = "grpLogging";
            this.grpLogging.TabStop = false;
            // 
            // lblLogLevel
            // 
            resources.ApplyResources(this.lblLogLevel, "lblLogLevel");
            this.lblLogLevel.Name = "lblLogLevel";
            // 
            // numLogLevel
            // 
            resources.ApplyResources(this.numLogLevel, "numLogLevel");
            this.numLogLevel.Maximum = new decimal(new int[] {
            5,
            0,
            0,
            0});
            this.numLogLevel.Name = "numLogLevel";
            // 
            // grpFolders
            // 
            this.grpFolders.Controls.Add(this.txtPackagesFolder);
            this.grpFolders.Controls.Add(this.lblPackagesFolder);
            this.grpFolders.Controls.Add(this.txtJobsFolder);
            this.grpFolders.Controls.Add(this.txtLogFolder);
            this.grpFolders.Controls.Add(this.txtDatabaseFolder);
            this.grpFolders.Controls.Add(this.lblJobsFolder);
            this.grpFolders.Controls.Add(this.lblLogFolder);
            this.grpFolders.Controls.Add(this.lblDatabasePath);
            resources.ApplyResources(this.grpFolders, "grpFolders");
            this.grpFolders.Name = "grpFolders";
            this.grpFolders.TabStop = false;
            // 
            // txtJobsFolder
            // 
            resources.ApplyResources(this.txtJobsFolder, "txtJobsFolder");
            this.txtJobsFolder.Name = "txtJobsFolder";
            // 
            // txtLogFolder
            // 
            resources.ApplyResources(this.txtLogFolder, "txtLogFolder");
            this.txtLogFolder.Name = "txtLogFolder";
            // 
            // txtDatabaseFolder
            // 
            resources.ApplyResources(this.txtDatabaseFolder, "txtDatabaseFolder");
            this.txtDatabaseFolder.Name = "txtDatabaseFolder";
            // 
            // lblJobsFolder
            // 
            resources.ApplyResources(this.lblJobsFolder, "lblJobsFolder");
            this.lblJobsFolder.Name = "lblJobsFolder";
            // 
            // lblLogFolder
            // 
            resources.ApplyResources(this.lblLogFolder, "lblLogFolder");
            this.lblLogFolder.Name = "lblLogFolder";
            // 
            // lblDatabasePath
            // 
            resources.ApplyResources(this.lblDatabasePath, "lblDatabasePath");
            this.lblDatabasePath.Name = "lblDatabasePath";
            // 
            // lblPackagesFolder
            // 
            resources.ApplyResources(this.lblPackagesFolder, "lblPackagesFolder");
            this.lblPackagesFolder.Name = "lblPackagesFolder";
            // 
            // txtPackagesFolder
            // 
            resources.ApplyResources(this.txtPackagesFolder, "txtPackagesFolder");
            this.txtPackagesFolder.Name = "txtPackagesFolder";
            // 
            // frmAdvancedSettings
            // 
            resources.ApplyResources(this, "$this");
            this.Controls.Add(this.grpFolders);
            this.Controls.Add(this.grpLogging);
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOK);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmAdvancedSettings";
            this.Load += new System.EventHandler(this.frmAdvancedSettings_Load);
            this.grpLogging.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.numLogLevel)).EndInit();
            this.grpFolders.ResumeLayout(false);
            this.grpFolders.PerformLayout();
            this.ResumeLayout(false);

        }
        #endregion

        private System.Windows.Forms.Button cmdOK;
        private System.Windows.Forms.Button cmdCancel;
        private System.Windows.Forms.GroupBox grpLogging;
        private System.Windows.Forms.Label lblLogLevel;
        private System.Windows.Forms.NumericUpDown numLogLevel;
        private System.Windows.Forms.GroupBox grpFolders;
        private System.Windows.Forms.Label lblDatabasePath;
        private System.Windows.Forms.Label lblLogFolder;
        private System.Windows.Forms.Label lblJobsFolder;
        private System.Windows.Forms.TextBox txtDatabaseFolder;
        private System.Windows.Forms.TextBox txtLogFolder;
        private System.Windows.Forms.TextBox txtJobsFolder;
        private System.Windows.Forms.TextBox txtPackagesFolder;
        private System.Windows.Forms.Label lblPackagesFolder;
    }
}
