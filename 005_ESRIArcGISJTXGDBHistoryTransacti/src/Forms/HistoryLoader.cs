/*
 * Gathers history query criteria in a modal dialog: a layer name, plus at least one of a date
 * range, a job (by ID or by name) and a logging user, plus either all layers or a chosen set. The
 * caller reads the results back through read-only properties. Setting Map rebuilds a checkbox tree
 * that holds only archiving feature layers and the group layers that contain them. Database must
 * be set before the logged-by box is first ticked, because that is when the user list is filled.
 * Every control change calls SetOKEnabled, so OK stays disabled until the criteria are consistent.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms
{
  public class HistoryLoader : Form
  {
    /// <summary>
    /// Source of the user list for cboLoggedBy; while null that list stays empty.
    /// </summary>
    private IJTXDatabase m_database;
    private IMap m_activeMap;

    private System.ComponentModel.IContainer components = null;
    private System.Windows.Forms.TextBox txtLayerName;
    private System.Windows.Forms.Label lblLayerName;
    private System.Windows.Forms.GroupBox groupBox1;
    private System.Windows.Forms.Label lblTo;
    private System.Windows.Forms.DateTimePicker dtpTo;
    private System.Windows.Forms.DateTimePicker dtpFrom;
    private System.Windows.Forms.CheckBox chkDateRange;
    private System.Windows.Forms.ComboBox cboLoggedBy;
    private System.Windows.Forms.Label lblLoggedBy;
    private System.Windows.Forms.CheckBox chkLoggedBy;
    private System.Windows.Forms.CheckBox chkJob;
    private System.Windows.Forms.RadioButton rbSelectedLayers;
    private System.Windows.Forms.RadioButton rbAllVisibleLayers;
    private System.Windows.Forms.TreeView trvLayers;
    private System.Windows.Forms.Button cmdCancel;
    private System.Windows.Forms.Button cmdOK;
    private System.Windows.Forms.GroupBox groupBox2;
    private System.Windows.Forms.RadioButton rbJobName;
    private System.Windows.Forms.RadioButton rbJobID;
    private System.Windows.Forms.TextBox txtJobName;
    private System.Windows.Forms.TextBox txtJobID;

    public HistoryLoader()
    {
      InitializeComponent();
    }

    public IJTXDatabase Database 
    { 
      get {return m_database;}
      set {m_database = value; }
    }

    public IMap Map
    {
      get {return m_activeMap;}
      set
      {
        m_activeMap = value;
        // Assigning the map rebuilds the layer tree at once, and assigning null leaves it empty.
        PopulateLayers();
      }
    }

    public bool UsesLoggedBy
    {
      get
      {
        return (chkLoggedBy.Checked && cboLoggedBy.SelectedIndex >= 0);
      }
    }

    public String LoggedBy
    {
      get
      {
        // Reads the selection whatever chkLoggedBy's state. It returns the user's UserName, not
        // the FullName shown in the list, or an empty string when nothing is selected.
        if (cboLoggedBy.SelectedIndex >= 0)
          return ((UserObj)(cboLoggedBy.SelectedItem)).user.UserName;

        return "";
      }
    }

    public bool UsesDateRange
    {
      get {return chkDateRange.Checked;}
    }

    public DateTime FromDate
    {
      get {return dtpFrom.Value.Date;}
    }

    public DateTime ToDate
    {
      // Example: a To value of 10 March 15:30 becomes 10 March 00:00, then 11 March 00:00, then 10
      // March 23:59. The whole end day is covered up to its last minute.
      get { return dtpTo.Value.Date.AddDays(1).Date.AddMinutes(-1); }
    }

    public bool UsesJobID
    {
      get
      {
        return chkJob.Checked && rbJobID.Checked;
      }
    }

    public int JobID
    {
      get 
      {
        int iVal;
        if (Int32.TryParse(txtJobID.Text, out iVal))
          return iVal;
        
        // -1 marks text that is not an integer. SetOKEnabled also blocks 0 and negatives while job
        // ID mode is on.
        return -1;
      }
    }

    public bool UsesJobName
    {
      get
      {
        return chkJob.Checked && rbJobName.Checked;
      }
    }

    public string JobName
    {
      get { return txtJobName.Text; }
    }

    public bool AllLayers
    {
      get {return rbAllVisibleLayers.Checked;}
    }

    public List<IFeatureLayer> SelectedLayers
    {
      get
      {
        List<IFeatureLayer> layers = new List<IFeatureLayer>();
        // Builds a new list on each read by walking the whole tree.
        AddLayers(trvLayers.Nodes, ref layers);

        return layers;
      }
    }

    public String LayerName
    {
      get { return txtLayerName.Text; }
    }

    /// <summary>
    /// Depth-first walk. Only nodes whose Tag is an IFeatureLayer are added, so group nodes
    /// contribute only through their children.
    /// </summary>
    private void AddLayers(TreeNodeCollection nodes, ref List<IFeatureLayer> layers)
    {
      for (int i = 0; i < nodes.Count; i++)
      {
        // With AllLayers every node counts whatever its check state. Otherwise only checked ones
        // do; a group's children are visited whether or not the group itself is checked.
        if (nodes[i].Checked || AllLayers)
        {
          if (nodes[i].Tag is IFeatureLayer)
            layers.Add((IFeatureLayer)nodes[i].Tag);
        }

        AddLayers(nodes[i].Nodes, ref layers);
      }

    }

    private void chkDateRange_CheckedChanged(object sender, EventArgs e)
    {
      dtpFrom.Enabled = chkDateRange.Checked;
      dtpTo.Enabled = chkDateRange.Checked;
      lblTo.Enabled = chkDateRange.Checked;

      // Unticking the range also drops its From <= To check from the OK rule.
      SetOKEnabled();
    }

    private void cmdOK_Click(object sender, EventArgs e)
    {
      this.DialogResult = DialogResult.OK;
      // Hiding rather than closing keeps the controls alive, so the properties can still be read
      // after the dialog returns.
      this.Hide();
    }

    private void cmdCancel_Click(object sender, EventArgs e)
    {
      this.DialogResult = DialogResult.Cancel;
      this.Hide();
    }

    private void chkJob_CheckedChanged(object sender, EventArgs e)
    {
      rbJobID.Enabled = chkJob.Checked;
      // The text box is enabled only for the active radio button, and only while the job filter is
      // on.
      txtJobID.Enabled = chkJob.Checked && rbJobID.Checked;

      rbJobName.Enabled = chkJob.Checked;
      txtJobName.Enabled = chkJob.Checked && rbJobName.Checked;

      if (chkJob.Checked)
        txtJobID.Focus();

      SetOKEnabled();
    }


    private void chkLoggedBy_CheckedChanged(object sender, EventArgs e)
    {
      lblLoggedBy.Enabled = chkLoggedBy.Checked;
      cboLoggedBy.Enabled = chkLoggedBy.Checked;

      // The list is filled once, the first time the box is toggled with a database set. A later
      // Database change does not refresh it.
      if ((cboLoggedBy.Items.Count == 0) && (m_database != null))
      {
        IJTXUserSet userSet = m_database.ConfigurationManager.Users;
        for (int i = 0; i < userSet.Count; i++)
          cboLoggedBy.Items.Add(new UserObj(userSet[i]));
      }

      SetOKEnabled();
    }

    private void trvLayers_AfterSelect(object sender, TreeViewEventArgs e)
    {
      
    }

    private void PopulateLayers()
    {
      trvLayers.Nodes.Clear();

      if (trvLayers.Nodes.Count == 0 && m_activeMap != null)
      {
        // Top-level layers are added in map order; a layer with no archiving content adds nothing.
        for (int i = 0; i < m_activeMap.LayerCount; i++)
          PopulateLayer(m_activeMap.get_Layer(i), trvLayers.Nodes);
      }
    }

    private void rbAllVisibleLayers_CheckedChanged(object sender, EventArgs e)
    {
      trvLayers.Enabled = rbSelectedLayers.Checked;
      SetOKEnabled();
    }

    /// <summary>
    /// OK requires a non-empty layer name and at least one filter ticked. Each ticked filter must
    /// also be valid. Example: job ID mode with text "0" parses, but fails the jobID &gt; 0 test,
    /// so OK stays off.
    /// </summary>
    private void SetOKEnabled()
    {
      bool enabled = false;
      enabled = !string.IsNullOrEmpty(txtLayerName.Text);
      enabled &= chkDateRange.Checked || chkJob.Checked || chkLoggedBy.Checked;

      enabled &= (!chkDateRange.Checked || dtpFrom.Value.Date <= dtpTo.Value.Date);

      int jobID = -1;
      // TryParse fills jobID for the next line. When job ID mode is off, both lines short-circuit
      // and jobID is unused.
      enabled &= (!chkJob.Checked || !rbJobID.Checked || Int32.TryParse(txtJobID.Text, out jobID));
      enabled &= (!chkJob.Checked || !rbJobID.Checked || jobID > 0);

      enabled &= (!chkJob.Checked || !rbJobName.Checked || !string.IsNullOrEmpty(txtJobName.Text));

      enabled &= (!chkLoggedBy.Checked || cboLoggedBy.SelectedIndex >= 0);
      // Only in selected-layers mode must at least one checked feature layer exist; all-layers
      // mode skips this test.
      enabled &= (!rbSelectedLayers.Checked || (SelectedLayerCount > 0));

      cmdOK.Enabled = enabled;
    }

    private int SelectedLayerCount
    {
      get
      {
        int count = 0;
        CountLayers(trvLayers.Nodes, ref count);
        return count;
      }
    }

    /// <summary>
    /// Counts the checked feature layer nodes, as SelectedLayers lists them, and descends whatever
    /// the parent's state.
    /// </summary>
    private void CountLayers(TreeNodeCollection nodes, ref int count)
    {
      for (int i = 0; i < nodes.Count; i++)
      {
        if (nodes[i].Checked && nodes[i].Tag is IFeatureLayer)
          count++;

        CountLayers(nodes[i].Nodes, ref count);
      }
    }


    /// <summary>
    /// Returns true when anything was added under nodes. A feature layer is added only if its
    /// feature class is archiving. A group node is built first and attached only if some descendant
    /// was added, so groups with no archiving layers never appear.
    /// </summary>
    private bool PopulateLayer(ILayer layer, TreeNodeCollection nodes)
    {
      bool retVal = false;

      if (layer is IFeatureLayer)
      {
        IArchivableObject archivable = ((IFeatureLayer)layer).FeatureClass as IArchivableObject;
        if (archivable != null && archivable.IsArchiving)
        {
          // The layer goes in Tag, where AddLayers and CountLayers read it back.
          nodes.Add(layer.Name).Tag = layer;
          retVal = true;
        }
      }
      else if (layer is IGroupLayer)
      {
        TreeNode newNode = new TreeNode(layer.Name);
        newNode.Tag = layer;
        ICompositeLayer compLayer = (ICompositeLayer)layer;
        for (int i = 0; i < compLayer.Count; i++)
        {
          if (PopulateLayer(compLayer.get_Layer(i), newNode.Nodes))
            retVal = true;
        }

        if (retVal)
          nodes.Add(newNode);
      }

      return retVal;
    }

    private void radioButton1_CheckedChanged(object sender, EventArgs e)
    {
      // Wired to rbSelectedLayers. Both radio buttons have handlers, so the tree's enabled state
      // follows either change.
      trvLayers.Enabled = rbSelectedLayers.Checked;
      SetOKEnabled();
    }

    private void txtLayerName_TextChanged(object sender, EventArgs e)
    {
      SetOKEnabled();
    }

    private void dtpFrom_ValueChanged(object sender, EventArgs e)
    {
      SetOKEnabled();
    }

    private void dtpTo_ValueChanged(object sender, EventArgs e)
    {
      SetOKEnabled();
    }

    private void txtJobID_TextChanged(object sender, EventArgs e)
    {
      SetOKEnabled();
    }

    private void cboLoggedBy_SelectedIndexChanged(object sender, EventArgs e)
    {
      SetOKEnabled();
    }

    private void trvLayers_AfterCheck(object sender, TreeViewEventArgs e)
    {
      SetOKEnabled();
    }

    private void HistoryLoader_Load(object sender, EventArgs e)
    {

    }

    private class UserObj
    {
      /// <summary>
      /// Wraps a user so the combo box shows FullName while LoggedBy reads UserName.
      /// </summary>
      public IJTXUser user;

      public UserObj(IJTXUser jtxUser)
      {
        user = jtxUser;
      }

      public override string ToString()
      {
        return user.FullName;
      }
    }

    private void txtJobName_TextChanged(object sender, EventArgs e)
    {
      SetOKEnabled();
    }

    private void rbJobID_CheckedChanged(object sender, EventArgs e)
    {
      // Both radio handlers set both boxes from the current state, since each fires on check and
      // on uncheck.
      txtJobID.Enabled = rbJobID.Checked;

      txtJobName.Enabled = rbJobName.Checked;

      SetOKEnabled();
    }

    private void rbJobName_CheckedChanged(object sender, EventArgs e)
    {
      txtJobID.Enabled = rbJobID.Checked;

      txtJobName.Enabled = rbJobName.Checked;

      SetOKEnabled();
    }

    protected override void Dispose(bool disposing)
    {
      if (disposing && (components != null))
      {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    /// <summary>
    /// ApplyResources supplies text and layout for each control. rbJobID and rbAllVisibleLayers
    /// start checked, the tree shows checkboxes, and OK and Cancel are the Enter and Escape
    /// buttons.
    /// </summary>
    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(HistoryLoader));
      this.txtLayerName = new System.Windows.Forms.TextBox();
      this.lblLayerName = new System.Windows.Forms.Label();
      this.groupBox1 = new System.Windows.Forms.GroupBox();
      this.groupBox2 = new System.Windows.Forms.GroupBox();
      this.rbJobName = new System.Windows.Forms.RadioButton();
      this.rbJobID = new System.Windows.Forms.RadioButton();
      this.txtJobName = new System.Windows.Forms.TextBox();
      this.txtJobID = new System.Windows.Forms.TextBox();
      this.trvLayers = new System.Windows.Forms.TreeView();
      this.rbSelectedLayers = new System.Windows.Forms.RadioButton();
      this.rbAllVisibleLayers = new System.Windows.Forms.RadioButton();
      this.cboLoggedBy = new System.Windows.Forms.ComboBox();
      this.lblLoggedBy = new System.Windows.Forms.Label();
      this.chkLoggedBy = new System.Windows.Forms.CheckBox();
      this.chkJob = new System.Windows.Forms.CheckBox();
      this.lblTo = new System.Windows.Forms.Label();
      this.dtpTo = new System.Windows.Forms.DateTimePicker();
      this.dtpFrom = new System.Windows.Forms.DateTimePicker();
      this.chkDateRange = new System.Windows.Forms.CheckBox();
      this.cmdCancel = new System.Windows.Forms.Button();
      this.cmdOK = new System.Windows.Forms.Button();
      this.groupBox1.SuspendLayout();
      this.groupBox2.SuspendLayout();
      this.SuspendLayout();
      // 
      // txtLayerName
      // 
      resources.ApplyResources(this.txtLayerName, "txtLayerName");
      this.txtLayerName.Name = "txtLayerName";
      this.txtLayerName.TextChanged += new System.EventHandler(this.txtLayerName_TextChanged);
      // 
      // lblLayerName
      // 
      resources.ApplyResources(this.lblLayerName, "lblLayerName");
      this.lblLayerName.Name = "lblLayerName";
      // 
      // groupBox1
      // 
      this.groupBox1.Controls.Add(this.groupBox2);
      this.groupBox1.Controls.Add(this.trvLayers);
      this.groupBox1.Controls.Add(this.rbSelectedLayers);
      this.groupBox1.Controls.Add(this.rbAllVisibleLayers);
      this.groupBox1.Controls.Add(this.cboLoggedBy);
      this.groupBox1.Controls.Add(this.lblLoggedBy);
      this.groupBox1.Controls.Add(this.chkLoggedBy);
      this.groupBox1.Controls.Add(this.chkJob);
      this.groupBox1.Controls.Add(this.lblTo);
      this.groupBox1.Controls.Add(this.dtpTo);
      this.groupBox1.Controls.Add(this.dtpFrom);
      this.groupBox1.Controls.Add(this.chkDateRange);
      resources.ApplyResources(this.groupBox1, "groupBox1");
      this.groupBox1.Name = "groupBox1";
      this.groupBox1.TabStop = false;
      // 
      // groupBox2
      // 
      this.groupBox2.Controls.Add(this.rbJobName);
      this.groupBox2.Controls.Add(this.rbJobID);
      this.groupBox2.Controls.Add(this.txtJobName);
      this.groupBox2.Controls.Add(this.txtJobID);
      resources.ApplyResources(this.groupBox2, "groupBox2");
      this.groupBox2.Name = "groupBox2";
      this.groupBox2.TabStop = false;
      // 
      // rbJobName
      // 
      resources.ApplyResources(this.rbJobName, "rbJobName");
      this.rbJobName.Name = "rbJobName";
      this.rbJobName.UseVisualStyleBackColor = true;
      this.rbJobName.CheckedChanged += new System.EventHandler(this.rbJobName_CheckedChanged);
      // 
      // rbJobID
      // 
      resources.ApplyResources(this.rbJobID, "rbJobID");
      this.rbJobID.Checked = true;
      this.rbJobID.Name = "rbJobID";
      this.rbJobID.TabStop = true;
      this.rbJobID.UseVisualStyleBackColor = true;
      this.rbJobID.CheckedChanged += new System.EventHandler(this.rbJobID_CheckedChanged);
      // 
      // txtJobName
      // 
      resources.ApplyResources(this.txtJobName, "txtJobName");
      this.txtJobName.Name = "txtJobName";
      this.txtJobName.TextChanged += new System.EventHandler(this.txtJobName_TextChanged);
      // 
      // txtJobID
      // 
      resources.ApplyResources(this.txtJobID, "txtJobID");
      this.txtJobID.Name = "txtJobID";
      this.txtJobID.TextChanged += new System.EventHandler(this.txtJobID_TextChanged);
      // 
      // trvLayers
      // 
      this.trvLayers.CheckBoxes = true;
      resources.ApplyResources(this.trvLayers, "trvLayers");
      this.trvLayers.Name = "trvLayers";
      this.trvLayers.AfterCheck += new System.Windows.Forms.TreeViewEventHandler(this.trvLayers_AfterCheck);
      this.trvLayers.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.trvLayers_AfterSelect);
      // 
      // rbSelectedLayers
      // 
      resources.ApplyResources(this.rbSelectedLayers, "rbSelectedLayers");
      this.rbSelectedLayers.Name = "rbSelectedLayers";
      this.rbSelectedLayers.UseVisualStyleBackColor = true;
      this.rbSelectedLayers.CheckedChanged += new System.EventHandler(this.radioButton1_CheckedChanged);
      // 
      // rbAllVisibleLayers
      // 
      resources.ApplyResources(this.rbAllVisibleLayers, "rbAllVisibleLayers");
      this.rbAllVisibleLayers.Checked = true;
      this.rbAllVisibleLayers.Name = "rbAllVisibleLayers";
      this.rbAllVisibleLayers.TabStop = true;
      this.rbAllVisibleLayers.UseVisualStyleBackColor = true;
      this.rbAllVisibleLayers.CheckedChanged += new System.EventHandler(this.rbAllVisibleLayers_CheckedChanged);
      // 
      // cboLoggedBy
      // 
      this.cboLoggedBy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
      resources.ApplyResources(this.cboLoggedBy, "cboLoggedBy");
      this.cboLoggedBy.FormattingEnabled = true;
      this.cboLoggedBy.Name = "cboLoggedBy";
      this.cboLoggedBy.SelectedIndexChanged += new System.EventHandler(this.cboLoggedBy_SelectedIndexChanged);
      // 
      // lblLoggedBy
      // 
      resources.ApplyResources(this.lblLoggedBy, "lblLoggedBy");
      this.lblLoggedBy.Name = "lblLoggedBy";
      // 
      // chkLoggedBy
      // 
      resources.ApplyResources(this.chkLoggedBy, "chkLoggedBy");
      this.chkLoggedBy.Name = "chkLoggedBy";
      this.chkLoggedBy.UseVisualStyleBackColor = true;
      this.chkLoggedBy.CheckedChanged += new System.EventHandler(this.chkLoggedBy_CheckedChanged);
      // 
      // chkJob
      // 
      resources.ApplyResources(this.chkJob, "chkJob");
      this.chkJob.Name = "chkJob";
      this.chkJob.UseVisualStyleBackColor = true;
      this.chkJob.CheckedChanged += new System.EventHandler(this.chkJob_CheckedChanged);
      // 
      // lblTo
      // 
      resources.ApplyResources(this.lblTo, "lblTo");
      this.lblTo.Name = "lblTo";
      // 
      // dtpTo
      // 
      resources.ApplyResources(this.dtpTo, "dtpTo");
      this.dtpTo.Format = System.Windows.Forms.DateTimePickerFormat.Short;
      this.dtpTo.Name = "dtpTo";
      this.dtpTo.ValueChanged += new System.EventHandler(this.dtpTo_ValueChanged);
      // 
      // dtpFrom
      // 
      resources.ApplyResources(this.dtpFrom, "dtpFrom");
      this.dtpFrom.Format = System.Windows.Forms.DateTimePickerFormat.Short;
      this.dtpFrom.Name = "dtpFrom";
      this.dtpFrom.ValueChanged += new System.EventHandler(this.dtpFrom_ValueChanged);
      // 
      // chkDateRange
      // 
      resources.ApplyResources(this.chkDateRange, "chkDateRange");
      this.chkDateRange.Name = "chkDateRange";
      this.chkDateRange.UseVisualStyleBackColor = true;
      this.chkDateRange.CheckedChanged += new System.EventHandler(this.chkDateRange_CheckedChanged);
      // 
      // cmdCancel
      // 
      this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
      resources.ApplyResources(this.cmdCancel, "cmdCancel");
      this.cmdCancel.Name = "cmdCancel";
      this.cmdCancel.UseVisualStyleBackColor = true;
      this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
      // 
      // cmdOK
      // 
      resources.ApplyResources(this.cmdOK, "cmdOK");
      this.cmdOK.Name = "cmdOK";
      this.cmdOK.UseVisualStyleBackColor = true;
      this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
      // 
      // HistoryLoader
      // 
      this.AcceptButton = this.cmdOK;
      resources.ApplyResources(this, "$this");
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.CancelButton = this.cmdCancel;
      this.Controls.Add(this.cmdOK);
      this.Controls.Add(this.cmdCancel);
      this.Controls.Add(this.groupBox1);
      this.Controls.Add(this.lblLayerName);
      this.Controls.Add(this.txtLayerName);
      this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "HistoryLoader";
      this.ShowIcon = false;
      this.ShowInTaskbar = false;
      this.Load += new System.EventHandler(this.HistoryLoader_Load);
      this.groupBox1.ResumeLayout(false);
      this.groupBox1.PerformLayout();
      this.groupBox2.ResumeLayout(false);
      this.groupBox2.PerformLayout();
      this.ResumeLayout(false);
      this.PerformLayout();
    }
  }
}
