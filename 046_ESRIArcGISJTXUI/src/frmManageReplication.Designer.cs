namespace ESRI.ArcGIS.JTXUI
{
    partial class frmManageReplication
    {
        private System.ComponentModel.IContainer components = null;

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmManageReplication));
            this.toolStrip1 = new System.Windows.Forms.ToolStrip();
            this.btnCreateReplica = new System.Windows.Forms.ToolStripButton();
            this.btnSync = new System.Windows.Forms.ToolStripButton();
            this.btnAddRow = new System.Windows.Forms.ToolStripButton();
            this.btnDelete = new System.Windows.Forms.ToolStripButton();
            this.btnSave = new System.Windows.Forms.ToolStripButton();
            this.dataGridView = new System.Windows.Forms.DataGridView();
            this.colDatabaseName = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colServer = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colInstance = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colVersion = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colServerURL = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.colMaster = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.colReplicaType = new System.Windows.Forms.DataGridViewCheckBoxColumn();
            this.colLastSync = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.toolStrip1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView)).BeginInit();
            this.SuspendLayout();
            // 
            // toolStrip1
            // 
            this.toolStrip1.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.btnCreateReplica,
            this.btnSync,
            this.btnAddRow,
            this.btnDelete,
            this.btnSave});
            resources.ApplyResources(this.toolStrip1, "toolStrip1");
            this.toolStrip1.Name = "toolStrip1";
            // 
            // btnCreateReplica
            // 
            this.btnCreateReplica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnCreateReplica.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.ReplicaCreate16;
            resources.ApplyResources(this.btnCreateReplica, "btnCreateReplica");
            this.btnCreateReplica.Name = "btnCreateReplica";
            this.btnCreateReplica.Click += new System.EventHandler(this.btnCreateReplica_Click);
            // 
            // btnSync
            // 
            this.btnSync.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnSync.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.ReplicaSynchronize16;
            resources.ApplyResources(this.btnSync, "btnSync");
            this.btnSync.Name = "btnSync";
            this.btnSync.Click += new System.EventHandler(this.btnSync_Click);
            // 
            // btnAddRow
            // 
            this.btnAddRow.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnAddRow.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.GenericAddGreen16;
            resources.ApplyResources(this.btnAddRow, "btnAddRow");
            this.btnAddRow.Name = "btnAddRow";
            this.btnAddRow.Click += new System.EventHandler(this.btnAddRow_Click);
            // 
            // btnDelete
            // 
            this.btnDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnDelete.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.GenericDeleteRed16;
            resources.ApplyResources(this.btnDelete, "btnDelete");
            this.btnDelete.Name = "btnDelete";
            this.btnDelete.Click += new System.EventHandler(this.btnDelete_Click);
            // 
            // btnSave
            // 
            this.btnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image;
            this.btnSave.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.GenericSave16;
            resources.ApplyResources(this.btnSave, "btnSave");
            this.btnSave.Name = "btnSave";
            this.btnSave.Click += new System.EventHandler(this.btnSave_Click);
            // 
            // dataGridView
            // 
            this.dataGridView.AllowUserToAddRows = false;
            this.dataGridView.AllowUserToDeleteRows = false;
            this.dataGridView.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.dataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dataGridView.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.colDatabaseName,
            this.colServer,
            this.colInstance,
            this.colVersion,
            this.colServerURL,
            this.colMaster,
            this.colReplicaType,
            this.colLastSync});
            resources.ApplyResources(this.dataGridView, "dataGridView");
            this.dataGridView.Name = "dataGridView";
            this.dataGridView.UserDeletingRow += new System.Windows.Forms.DataGridViewRowCancelEventHandler(this.dataGridView_UserDeletingRow);
            this.dataGridView.RowsAdded += new System.Windows.Forms.DataGridViewRowsAddedEventHandler(this.dataGridView_RowsAdded);
            this.dataGridView.CellEndEdit += new System.Windows.Forms.DataGridViewCellEventHandler(this.dataGridView_CellEndEdit);
            // 
            // colDatabaseName
            // 
            this.colDatabaseName.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colDatabaseName.FillWeight = 99.61926F;
            resources.ApplyResources(this.colDatabaseName, "colDatabaseName");
            this.colDatabaseName.Name = "colDatabaseName";
            // 
            // colServer
            // 
            this.colServer.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            resources.ApplyResources(this.colServer, "colServer");
            this.colServer.Name = "colServer";
            // 
            // colInstance
            // 
            this.colInstance.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            resources.ApplyResources(this.colInstance, "colInstance");
            this.colInstance.Name = "colInstance";
            // 
            // colVersion
            // 
            this.colVersion.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            resources.ApplyResources(this.colVersion, "colVersion");
            this.colVersion.Name = "colVersion";
            // 
            // colServerURL
            // 
            this.colServerURL.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colServerURL.FillWeight = 101.5228F;
            resources.ApplyResources(this.colServerURL, "colServerURL");
            this.colServerURL.Name = "colServerURL";
            // 
            // colMaster
            // 
            this.colMaster.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colMaster.FillWeight = 99.61926F;
            resources.ApplyResources(this.colMaster, "colMaster");
            this.colMaster.Name = "colMaster";
            // 
            // colReplicaType
            // 
            this.colReplicaType.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colReplicaType.FillWeight = 99.61926F;
            resources.ApplyResources(this.colReplicaType, "colReplicaType");
            this.colReplicaType.Name = "colReplicaType";
            this.colReplicaType.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            // 
            // colLastSync
            // 
            this.colLastSync.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill;
            this.colLastSync.FillWeight = 99.61926F;
            resources.ApplyResources(this.colLastSync, "colLastSync");
            this.colLastSync.Name = "colLastSync";
            this.colLastSync.ReadOnly = true;
            this.colLastSync.Resizable = System.Windows.Forms.DataGridViewTriState.True;
            // 
            // frmManageReplication
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.dataGridView);
            this.Controls.Add(this.toolStrip1);
            this.Name = "frmManageReplication";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.toolStrip1.ResumeLayout(false);
            this.toolStrip1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.dataGridView)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

        private System.Windows.Forms.ToolStrip toolStrip1;
        private System.Windows.Forms.ToolStripButton btnCreateReplica;
        private System.Windows.Forms.ToolStripButton btnSync;
        private System.Windows.Forms.ToolStripButton btnDelete;
        private System.Windows.Forms.ToolStripButton btnSave;
        private System.Windows.Forms.DataGridView dataGridView;
        private System.Windows.Forms.ToolStripButton btnAddRow;
        private System.Windows.Forms.DataGridViewTextBoxColumn colDatabaseName;
        private System.Windows.Forms.DataGridViewTextBoxColumn colServer;
        private System.Windows.Forms.DataGridViewTextBoxColumn colInstance;
        private System.Windows.Forms.DataGridViewTextBoxColumn colVersion;
        private System.Windows.Forms.DataGridViewTextBoxColumn colServerURL;
        private System.Windows.Forms.DataGridViewCheckBoxColumn colMaster;
        private System.Windows.Forms.DataGridViewCheckBoxColumn colReplicaType;
        private System.Windows.Forms.DataGridViewTextBoxColumn colLastSync;
    }
}
