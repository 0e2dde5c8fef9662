namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
	partial class QueryFieldChooserControl
	{
		private System.ComponentModel.IContainer components = null;

		protected override void Dispose(bool disposing)
		{
			if (disposing && (components != null))
			{
				components.Dispose();
			}
			base.Dispose(disposing);
		}

		#region Component Designer generated code

		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(QueryFieldChooserControl));
			Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn ultraListViewSubItemColumn1 = new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn("from_table");
			this.button_removeAllSelectedDisplayFields = new System.Windows.Forms.Button();
			this.button_removeSelectedDisplayFields = new System.Windows.Forms.Button();
			this.listView_selectedDisplayFields = new Infragistics.Win.UltraWinListView.UltraListView();
			this.label5 = new System.Windows.Forms.Label();
			this.treeView_availableDisplayFields = new System.Windows.Forms.TreeView();
			this.tblLayout = new System.Windows.Forms.TableLayoutPanel();
			this.tableLayoutPanel1 = new System.Windows.Forms.TableLayoutPanel();
			((System.ComponentModel.ISupportInitialize)(this.listView_selectedDisplayFields)).BeginInit();
			this.tblLayout.SuspendLayout();
			this.tableLayoutPanel1.SuspendLayout();
			this.SuspendLayout();
			// 
			// button_removeAllSelectedDisplayFields
			// 
			resources.ApplyResources(this.button_removeAllSelectedDisplayFields, "button_removeAllSelectedDisplayFields");
			this.button_removeAllSelectedDisplayFields.Name = "button_removeAllSelectedDisplayFields";
			this.button_removeAllSelectedDisplayFields.UseVisualStyleBackColor = true;
			this.button_removeAllSelectedDisplayFields.Click += new System.EventHandler(this.button_removeAllSelectedDisplayFields_Click);
			// 
			// button_removeSelectedDisplayFields
			// 
			resources.ApplyResources(this.button_removeSelectedDisplayFields, "button_removeSelectedDisplayFields");
			this.button_removeSelectedDisplayFields.Name = "button_removeSelectedDisplayFields";
			this.button_removeSelectedDisplayFields.UseVisualStyleBackColor = true;
			this.button_removeSelectedDisplayFields.Click += new System.EventHandler(this.button_removeSelectedDisplayFields_Click);
			// 
			// listView_selectedDisplayFields
			// 
			this.listView_selectedDisplayFields.AllowDrop = true;
			this.tableLayoutPanel1.SetColumnSpan(this.listView_selectedDisplayFields, 2);
			resources.ApplyResources(this.listView_selectedDisplayFields, "listView_selectedDisplayFields");
			this.listView_selectedDisplayFields.ItemSettings.HideSelection = false;
			this.listView_selectedDisplayFields.MainColumn.Key = "field";
			this.listView_selectedDisplayFields.MainColumn.Text = "Field";
			this.listView_selectedDisplayFields.MainColumn.Width = 180;
			this.listView_selectedDisplayFields.Name = "listView_selectedDisplayFields";
			ultraListViewSubItemColumn1.Key = "from_table";
			ultraListViewSubItemColumn1.Text = "From Table";
			ultraListViewSubItemColumn1.Width = 120;
			this.listView_selectedDisplayFields.SubItemColumns.AddRange(new Infragistics.Win.UltraWinListView.UltraListViewSubItemColumn[] {
            ultraListViewSubItemColumn1});
			this.listView_selectedDisplayFields.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.Details;
			this.listView_selectedDisplayFields.ViewSettingsDetails.AllowColumnMoving = false;
			this.listView_selectedDisplayFields.ViewSettingsDetails.FullRowSelect = true;
			this.listView_selectedDisplayFields.ViewSettingsDetails.ImageSize = new System.Drawing.Size(0, 0);
			this.listView_selectedDisplayFields.DragDrop += new System.Windows.Forms.DragEventHandler(this.listView_selectedDisplayFields_DragDrop);
			this.listView_selectedDisplayFields.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.listView_selectedDisplayFields_ItemSelectionChanged);
			this.listView_selectedDisplayFields.DragEnter += new System.Windows.Forms.DragEventHandler(this.listView_selectedDisplayFields_DragEnter);
			// 
			// label5
			// 
			resources.ApplyResources(this.label5, "label5");
			this.tblLayout.SetColumnSpan(this.label5, 2);
			this.label5.Name = "label5";
			// 
			// treeView_availableDisplayFields
			// 
			this.treeView_availableDisplayFields.AllowDrop = true;
			resources.ApplyResources(this.treeView_availableDisplayFields, "treeView_availableDisplayFields");
			this.treeView_availableDisplayFields.HideSelection = false;
			this.treeView_availableDisplayFields.Name = "treeView_availableDisplayFields";
			this.treeView_availableDisplayFields.NodeMouseDoubleClick += new System.Windows.Forms.TreeNodeMouseClickEventHandler(this.treeView_availableDisplayFields_NodeMouseDoubleClick);
			this.treeView_availableDisplayFields.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.treeView_availableDisplayFields_KeyPress);
			this.treeView_availableDisplayFields.ItemDrag += new System.Windows.Forms.ItemDragEventHandler(this.treeView_availableDisplayFields_ItemDrag);
			// 
			// tblLayout
			// 
			resources.ApplyResources(this.tblLayout, "tblLayout");
			this.tblLayout.Controls.Add(this.treeView_availableDisplayFields, 0, 1);
			this.tblLayout.Controls.Add(this.tableLayoutPanel1, 1, 1);
			this.tblLayout.Controls.Add(this.label5, 0, 0);
			this.tblLayout.Name = "tblLayout";
			// 
			// tableLayoutPanel1
			// 
			resources.ApplyResources(this.tableLayoutPanel1, "tableLayoutPanel1");
			this.tableLayoutPanel1.Controls.Add(this.listView_selectedDisplayFields, 0, 0);
			this.tableLayoutPanel1.Controls.Add(this.button_removeAllSelectedDisplayFields, 1, 1);
			this.tableLayoutPanel1.Controls.Add(this.button_removeSelectedDisplayFields, 0, 1);
			this.tableLayoutPanel1.Name = "tableLayoutPanel1";
			// 
			// QueryFieldChooserControl
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.tblLayout);
			this.Name = "QueryFieldChooserControl";
			this.Load += new System.EventHandler(this.QueryFieldChooserControl_Load);
			((System.ComponentModel.ISupportInitialize)(this.listView_selectedDisplayFields)).EndInit();
			this.tblLayout.ResumeLayout(false);
			this.tblLayout.PerformLayout();
			this.tableLayoutPanel1.ResumeLayout(false);
			this.ResumeLayout(false);
		}

		#endregion

		protected System.Windows.Forms.Button button_removeAllSelectedDisplayFields;
		protected System.Windows.Forms.Button button_removeSelectedDisplayFields;
		protected Infragistics.Win.UltraWinListView.UltraListView listView_selectedDisplayFields;
		protected System.Windows.Forms.Label label5;
		protected System.Windows.Forms.TreeView treeView_availableDisplayFields;
		private System.Windows.Forms.TableLayoutPanel tblLayout;
		private System.Windows.Forms.TableLayoutPanel tableLayoutPanel1;
	}
}
