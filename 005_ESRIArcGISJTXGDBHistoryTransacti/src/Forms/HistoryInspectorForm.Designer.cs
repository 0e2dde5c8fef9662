using System;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms
{
    /// <summary>
    /// Summary description for History Control.
    /// </summary>
    partial class HistoryInspectorForm : System.Windows.Forms.UserControl, ESRI.ArcGIS.Framework.IDockableWindowDef
    {
    /// <summary> 
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components = null;
    private System.Windows.Forms.ComboBox cboLayerSelection;
    private System.Windows.Forms.Label lblLayerSelection;
    private System.Windows.Forms.Panel pnlTop;
    private System.Windows.Forms.Label label1;
    private System.Windows.Forms.CheckBox chkShowAfterGeometry;
    private System.Windows.Forms.CheckBox chkShowBeforeGeometry;
    private System.Windows.Forms.CheckBox chkHighlight;
    private System.Windows.Forms.FlowLayoutPanel flowLayoutPanel1;

    public HistoryInspectorForm()
    { InitializeComponent(); }

    protected override void Dispose( bool disposing )
    {
      if( disposing )
      {
        if (components != null) 
        {
          components.Dispose();
        }
        
        if ( disposing )
        {
          try
          {
            ((ESRI.ArcGIS.Carto.IActiveViewEvents_Event)m_activeView).AfterDraw -= m_afterDraw;
          }
          catch {}
        }
      }
      base.Dispose( disposing );
    }

    #region Component Designer generated code
    /// <summary> 
    /// Required method for Designer support - do not modify 
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(HistoryInspectorForm));
      this.treeView1 = new System.Windows.Forms.TreeView();
      this.contextMenu1 = new System.Windows.Forms.ContextMenu();
      this.mnuItemApplyBeforeVals = new System.Windows.Forms.MenuItem();
      this.mnuItemApplyAfterVals = new System.Windows.Forms.MenuItem();
      this.splitter1 = new System.Windows.Forms.Splitter();
      this.pnlTransactionInfo = new System.Windows.Forms.Panel();
      this.dataGrid1 = new System.Windows.Forms.DataGrid();
      this.panel2 = new System.Windows.Forms.Panel();
      this.lblTransTypeValue = new System.Windows.Forms.Label();
      this.lblDateValue = new System.Windows.Forms.Label();
      this.lblLoggedByValue = new System.Windows.Forms.Label();
      this.lblJobIDValue = new System.Windows.Forms.Label();
      this.lblClassValue = new System.Windows.Forms.Label();
      this.lblTransType = new System.Windows.Forms.Label();
      this.lblDate = new System.Windows.Forms.Label();
      this.lblLoggedBy = new System.Windows.Forms.Label();
      this.lblJobID = new System.Windows.Forms.Label();
      this.lblClass = new System.Windows.Forms.Label();
      this.lblLayerSelection = new System.Windows.Forms.Label();
      this.cboLayerSelection = new System.Windows.Forms.ComboBox();
      this.bannerNoLinkProps = new System.Windows.Forms.Button();
      this.pnlTop = new System.Windows.Forms.Panel();
      this.chkHighlight = new System.Windows.Forms.CheckBox();
      this.label1 = new System.Windows.Forms.Label();
      this.chkShowAfterGeometry = new System.Windows.Forms.CheckBox();
      this.chkShowBeforeGeometry = new System.Windows.Forms.CheckBox();
      this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
      this.pnlTransactionInfo.SuspendLayout();
      ((System.ComponentModel.ISupportInitialize)(this.dataGrid1)).BeginInit();
      this.panel2.SuspendLayout();
      this.pnlTop.SuspendLayout();
      this.flowLayoutPanel1.SuspendLayout();
      this.SuspendLayout();
      // 
      // treeView1
      // 
      resources.ApplyResources(this.treeView1, "treeView1");
      this.treeView1.HideSelection = false;
      this.treeView1.ItemHeight = 16;
      this.treeView1.Name = "treeView1";
      this.treeView1.BeforeExpand += new System.Windows.Forms.TreeViewCancelEventHandler(this.treeView1_BeforeExpand);
      this.treeView1.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.treeView1_AfterSelect);
      this.treeView1.MouseDown += new System.Windows.Forms.MouseEventHandler(this.treeView1_MouseDown);
      this.treeView1.KeyUp += new System.Windows.Forms.KeyEventHandler(this.treeView1_KeyUp);
      this.treeView1.Click += new System.EventHandler(this.treeView1_Click);
      // 
      // contextMenu1
      // 
      this.contextMenu1.MenuItems.AddRange(new System.Windows.Forms.MenuItem[] {
            this.mnuItemApplyBeforeVals,
            this.mnuItemApplyAfterVals});
      // 
      // mnuItemApplyBeforeVals
      // 
      this.mnuItemApplyBeforeVals.Index = 0;
      resources.ApplyResources(this.mnuItemApplyBeforeVals, "mnuItemApplyBeforeVals");
      this.mnuItemApplyBeforeVals.Click += new System.EventHandler(this.mnuItemApplyVals_Click);
      // 
      // mnuItemApplyAfterVals
      // 
      this.mnuItemApplyAfterVals.Index = 1;
      resources.ApplyResources(this.mnuItemApplyAfterVals, "mnuItemApplyAfterVals");
      this.mnuItemApplyAfterVals.Click += new System.EventHandler(this.mnuItemApplyAfterVals_Click);
      // 
      // splitter1
      // 
      this.splitter1.BackColor = System.Drawing.SystemColors.ActiveBorder;
      this.splitter1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      resources.ApplyResources(this.splitter1, "splitter1");
      this.splitter1.Name = "splitter1";
      this.splitter1.TabStop = false;
      // 
      // pnlTransactionInfo
      // 
      this.pnlTransactionInfo.Controls.Add(this.dataGrid1);
      this.pnlTransactionInfo.Controls.Add(this.panel2);
      resources.ApplyResources(this.pnlTransactionInfo, "pnlTransactionInfo");
      this.pnlTransactionInfo.Name = "pnlTransactionInfo";
      // 
      // dataGrid1
      // 
      this.dataGrid1.AllowNavigation = false;
      this.dataGrid1.AllowSorting = false;
      resources.ApplyResources(this.dataGrid1, "dataGrid1");
      this.dataGrid1.BackgroundColor = System.Drawing.SystemColors.Window;
      this.dataGrid1.CaptionBackColor = System.Drawing.SystemColors.Window;
      this.dataGrid1.CaptionForeColor = System.Drawing.SystemColors.ControlText;
      this.dataGrid1.CaptionVisible = false;
      this.dataGrid1.DataMember = "";
      this.dataGrid1.GridLineColor = System.Drawing.SystemColors.ControlText;
      this.dataGrid1.HeaderForeColor = System.Drawing.SystemColors.ControlText;
      this.dataGrid1.Name = "dataGrid1";
      this.dataGrid1.ParentRowsVisible = false;
      this.dataGrid1.ReadOnly = true;
      this.dataGrid1.RowHeadersVisible = false;
      // 
      // panel2
      // 
      this.panel2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      this.panel2.Controls.Add(this.lblTransTypeValue);
      this.panel2.Controls.Add(this.lblDateValue);
      this.panel2.Controls.Add(this.lblLoggedByValue);
      this.panel2.Controls.Add(this.lblJobIDValue);
      this.panel2.Controls.Add(this.lblClassValue);
      this.panel2.Controls.Add(this.lblTransType);
      this.panel2.Controls.Add(this.lblDate);
      this.panel2.Controls.Add(this.lblLoggedBy);
      this.panel2.Controls.Add(this.lblJobID);
      this.panel2.Controls.Add(this.lblClass);
      resources.ApplyResources(this.panel2, "panel2");
      this.panel2.Name = "panel2";
      // 
      // lblTransTypeValue
      // 
      resources.ApplyResources(this.lblTransTypeValue, "lblTransTypeValue");
      this.lblTransTypeValue.Name = "lblTransTypeValue";
      // 
      // lblDateValue
      // 
      resources.ApplyResources(this.lblDateValue, "lblDateValue");
      this.lblDateValue.Name = "lblDateValue";
      // 
      // lblLoggedByValue
      // 
      resources.ApplyResources(this.lblLoggedByValue, "lblLoggedByValue");
      this.lblLoggedByValue.Name = "lblLoggedByValue";
      // 
      // lblJobIDValue
      // 
      resources.ApplyResources(this.lblJobIDValue, "lblJobIDValue");
      this.lblJobIDValue.Name = "lblJobIDValue";
      // 
      // lblClassValue
      // 
      resources.ApplyResources(this.lblClassValue, "lblClassValue");
      this.lblClassValue.Name = "lblClassValue";
      // 
      // lblTransType
      // 
      resources.ApplyResources(this.lblTransType, "lblTransType");
      this.lblTransType.Name = "lblTransType";
      // 
      // lblDate
      // 
      resources.ApplyResources(this.lblDate, "lblDate");
      this.lblDate.Name = "lblDate";
      // 
      // lblLoggedBy
      // 
      resources.ApplyResources(this.lblLoggedBy, "lblLoggedBy");
      this.lblLoggedBy.Name = "lblLoggedBy";
      // 
      // lblJobID
      // 
      resources.ApplyResources(this.lblJobID, "lblJobID");
      this.lblJobID.Name = "lblJobID";
      // 
      // lblClass
      // 
      resources.ApplyResources(this.lblClass, "lblClass");
      this.lblClass.Name = "lblClass";
      // 
      // lblLayerSelection
      // 
      resources.ApplyResources(this.lblLayerSelection, "lblLayerSelection");
      this.lblLayerSelection.Name = "lblLayerSelection";
      // 
      // cboLayerSelection
      // 
      this.cboLayerSelection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      this.cboLayerSelection.FormattingEnabled = true;
      this.cboLayerSelection.Items.AddRange(new object[] {
            resources.GetString("cboLayerSelection.Items"),
            resources.GetString("cboLayerSelection.Items1")});
      resources.ApplyResources(this.cboLayerSelection, "cboLayerSelection");
      this.cboLayerSelection.Name = "cboLayerSelection";
      this.cboLayerSelection.SelectedIndexChanged += new System.EventHandler(this.cboLayerSelection_SelectedIndexChanged);
      // 
      // bannerNoLinkProps
      // 
      this.bannerNoLinkProps.BackColor = System.Drawing.Color.Beige;
      resources.ApplyResources(this.bannerNoLinkProps, "bannerNoLinkProps");
      this.bannerNoLinkProps.Name = "bannerNoLinkProps";
      this.bannerNoLinkProps.UseVisualStyleBackColor = false;
      // 
      // pnlTop
      // 
      this.pnlTop.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
      this.pnlTop.Controls.Add(this.flowLayoutPanel1);
      this.pnlTop.Controls.Add(this.lblLayerSelection);
      this.pnlTop.Controls.Add(this.cboLayerSelection);
      resources.ApplyResources(this.pnlTop, "pnlTop");
      this.pnlTop.Name = "pnlTop";
      // 
      // chkHighlight
      // 
      resources.ApplyResources(this.chkHighlight, "chkHighlight");
      this.chkHighlight.Name = "chkHighlight";
      this.chkHighlight.UseVisualStyleBackColor = true;
      this.chkHighlight.CheckedChanged += new System.EventHandler(this.chkHighlight_CheckedChanged);
      // 
      // label1
      // 
      resources.ApplyResources(this.label1, "label1");
      this.label1.Name = "label1";
      // 
      // chkShowAfterGeometry
      // 
      resources.ApplyResources(this.chkShowAfterGeometry, "chkShowAfterGeometry");
      this.chkShowAfterGeometry.Checked = true;
      this.chkShowAfterGeometry.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chkShowAfterGeometry.Name = "chkShowAfterGeometry";
      this.chkShowAfterGeometry.UseVisualStyleBackColor = true;
      this.chkShowAfterGeometry.CheckedChanged += new System.EventHandler(this.chkShowAfterGeometry_CheckedChanged);
      // 
      // chkShowBeforeGeometry
      // 
      resources.ApplyResources(this.chkShowBeforeGeometry, "chkShowBeforeGeometry");
      this.chkShowBeforeGeometry.Checked = true;
      this.chkShowBeforeGeometry.CheckState = System.Windows.Forms.CheckState.Checked;
      this.chkShowBeforeGeometry.Name = "chkShowBeforeGeometry";
      this.chkShowBeforeGeometry.UseVisualStyleBackColor = true;
      this.chkShowBeforeGeometry.CheckedChanged += new System.EventHandler(this.chkShowBeforeGeometry_CheckedChanged);
      // 
      // flowLayoutPanel1
      // 
      this.flowLayoutPanel1.Controls.Add(this.label1);
      this.flowLayoutPanel1.Controls.Add(this.chkShowBeforeGeometry);
      this.flowLayoutPanel1.Controls.Add(this.chkShowAfterGeometry);
      this.flowLayoutPanel1.Controls.Add(this.chkHighlight);
      resources.ApplyResources(this.flowLayoutPanel1, "flowLayoutPanel1");
      this.flowLayoutPanel1.Name = "flowLayoutPanel1";
      // 
      // HistoryInspectorForm
      // 
      this.Controls.Add(this.pnlTransactionInfo);
      this.Controls.Add(this.splitter1);
      this.Controls.Add(this.treeView1);
      this.Controls.Add(this.pnlTop);
      this.Controls.Add(this.bannerNoLinkProps);
      this.MinimumSize = new System.Drawing.Size(350, 100);
      this.Name = "HistoryInspectorForm";
      resources.ApplyResources(this, "$this");
      this.Load += new System.EventHandler(this.HistoryInspectorForm_Load);
      this.pnlTransactionInfo.ResumeLayout(false);
      ((System.ComponentModel.ISupportInitialize)(this.dataGrid1)).EndInit();
      this.panel2.ResumeLayout(false);
      this.pnlTop.ResumeLayout(false);
      this.pnlTop.PerformLayout();
      this.flowLayoutPanel1.ResumeLayout(false);
      this.flowLayoutPanel1.PerformLayout();
      this.ResumeLayout(false);

    }

    #region IDockableWindowDef Members

    string ESRI.ArcGIS.Framework.IDockableWindowDef.Name
    {
      get { return this.Name; }
    }

    #endregion
    #endregion
  }
}
