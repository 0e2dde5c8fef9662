using System.ComponentModel;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI {
  partial class ActivityTypeList {
    /// <summary> 
    /// Required designer variable.
    /// </summary>
    private Container components = null;

    /// <summary> 
    /// Clean up any resources being used.
    /// </summary>
    /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    protected override void Dispose(bool disposing) {
      if (disposing) {
        if (components != null) {
          components.Dispose();
        }

        if (m_pConfigEdit != null) {
          System.Runtime.InteropServices.Marshal.ReleaseComObject(m_pConfigEdit);
          m_pConfigEdit = null;
        }
      }
      base.Dispose(disposing);
    }

    #region Component Designer generated code
    /// <summary> 
    /// Required method for Designer support - do not modify 
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent() {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ActivityTypeList));
      this.cmdDelete = new System.Windows.Forms.Button();
      this.cmdEdit = new System.Windows.Forms.Button();
      this.cmdAdd = new System.Windows.Forms.Button();
      this.lvwActivityTypes = new System.Windows.Forms.ListView();
      this.clmName = new System.Windows.Forms.ColumnHeader();
      this.clmDesc = new System.Windows.Forms.ColumnHeader();
      this.clmMessage = new System.Windows.Forms.ColumnHeader();
      this.SuspendLayout();
      // 
      // cmdDelete
      // 
      resources.ApplyResources(this.cmdDelete, "cmdDelete");
      this.cmdDelete.Name = "cmdDelete";
      this.cmdDelete.Click += new System.EventHandler(this.cmdDelete_Click);
      // 
      // cmdEdit
      // 
      resources.ApplyResources(this.cmdEdit, "cmdEdit");
      this.cmdEdit.Name = "cmdEdit";
      this.cmdEdit.Click += new System.EventHandler(this.cmdEdit_Click);
      // 
      // cmdAdd
      // 
      resources.ApplyResources(this.cmdAdd, "cmdAdd");
      this.cmdAdd.Name = "cmdAdd";
      this.cmdAdd.Click += new System.EventHandler(this.cmdAdd_Click);
      // 
      // lvwActivityTypes
      // 
      resources.ApplyResources(this.lvwActivityTypes, "lvwActivityTypes");
      this.lvwActivityTypes.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.clmName,
            this.clmDesc,
            this.clmMessage});
      this.lvwActivityTypes.FullRowSelect = true;
      this.lvwActivityTypes.HideSelection = false;
      this.lvwActivityTypes.Name = "lvwActivityTypes";
      this.lvwActivityTypes.UseCompatibleStateImageBehavior = false;
      this.lvwActivityTypes.View = System.Windows.Forms.View.Details;
      this.lvwActivityTypes.SelectedIndexChanged += new System.EventHandler(this.lvwActivityTypes_SelectedIndexChanged);
      this.lvwActivityTypes.DoubleClick += new System.EventHandler(this.lvwActivityTypes_DoubleClick);
      this.lvwActivityTypes.ColumnClick += new System.Windows.Forms.ColumnClickEventHandler(this.lvwActivityTypes_ColumnClick);
      // 
      // clmName
      // 
      resources.ApplyResources(this.clmName, "clmName");
      // 
      // clmDesc
      // 
      resources.ApplyResources(this.clmDesc, "clmDesc");
      // 
      // clmMessage
      // 
      resources.ApplyResources(this.clmMessage, "clmMessage");
      // 
      // ActivityTypeList
      // 
      this.Controls.Add(this.cmdDelete);
      this.Controls.Add(this.cmdEdit);
      this.Controls.Add(this.cmdAdd);
      this.Controls.Add(this.lvwActivityTypes);
      this.Name = "ActivityTypeList";
      resources.ApplyResources(this, "$this");
      this.Load += new System.EventHandler(this.ActivityTypeList_Load);
      this.ResumeLayout(false);
    
    }

    private Button cmdDelete;
    private Button cmdEdit;
    private Button cmdAdd;
    private System.Windows.Forms.ColumnHeader clmName;
    private System.Windows.Forms.ColumnHeader clmDesc;
    #endregion
    private ESRI.ArcGIS.JTX.IJTXDatabase m_db;
    private ESRI.ArcGIS.JTX.IJTXConfigurationEdit m_pConfigEdit;
    private System.Windows.Forms.ListView lvwActivityTypes;
    private ListViewColumnSorter lvwColumnSorter;
    private System.Windows.Forms.ColumnHeader clmMessage;
  }
}
