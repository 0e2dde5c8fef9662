namespace ESRI.ArcGIS.JTXExt
{
    partial class StoreTAWorkflowDialog
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(StoreTAWorkflowDialog));
            this.Cancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnAddNew = new System.Windows.Forms.Button();
            this.clbTAWorkflowList = new System.Windows.Forms.CheckedListBox();
            this.SuspendLayout();
            // 
            // Cancel
            // 
            resources.ApplyResources(this.Cancel, "Cancel");
            this.Cancel.Name = "Cancel";
            this.Cancel.UseVisualStyleBackColor = true;
            this.Cancel.Click += new System.EventHandler(this.Cancel_Click);
            // 
            // btnOK
            // 
            resources.ApplyResources(this.btnOK, "btnOK");
            this.btnOK.Name = "btnOK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnAddNew
            // 
            resources.ApplyResources(this.btnAddNew, "btnAddNew");
            this.btnAddNew.Name = "btnAddNew";
            this.btnAddNew.UseVisualStyleBackColor = true;
            this.btnAddNew.Click += new System.EventHandler(this.btnAddNew_Click);
            // 
            // clbTAWorkflowList
            // 
            resources.ApplyResources(this.clbTAWorkflowList, "clbTAWorkflowList");
            this.clbTAWorkflowList.CheckOnClick = true;
            this.clbTAWorkflowList.FormattingEnabled = true;
            this.clbTAWorkflowList.Name = "clbTAWorkflowList";
            // 
            // StoreTAWorkflowDialog
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ControlBox = false;
            this.Controls.Add(this.clbTAWorkflowList);
            this.Controls.Add(this.btnAddNew);
            this.Controls.Add(this.btnOK);
            this.Controls.Add(this.Cancel);
            this.Name = "StoreTAWorkflowDialog";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);

        }

        #endregion

        private System.Windows.Forms.Button Cancel;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnAddNew;
        public System.Windows.Forms.CheckedListBox clbTAWorkflowList;
    }
}
