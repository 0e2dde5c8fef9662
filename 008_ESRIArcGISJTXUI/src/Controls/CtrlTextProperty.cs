/*
 * Edits one aux record property as free text and writes each change back to the record.
 * SetPropertyValue fills the box with the record's field setup and stores the record last, so that
 * TextChanged fired by loading writes nothing.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using System.Drawing;
using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI.Controls
{
  internal class CtrlTextProperty : UserControl, IExtendedPropertyControl
  {
    private IWorkspace m_pWorkspace;
    private IJTXAuxRecord m_pAuxRecord;
    private int m_iIndex;

    private System.ComponentModel.IContainer components;
    private TextBox txtBoxValue;
    private Label lblPropertyName;

    public CtrlTextProperty()
    {
      InitializeComponent();
    }

    #region IExtendedPropertyControl Members

    public event ExtPropUpdatedEventHandler PropertyUpdated;

    public void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index)
    {
      object value = pAuxRecord.get_Data(index);
      // Unset first, because setting Text below raises TextChanged, and the handler must not write
      // during loading.
      m_pAuxRecord = null;
      // BLOB values cannot be shown as text, so a placeholder is displayed read-only.
      if (pAuxRecord.get_DataType(index) == esriFieldType.esriFieldTypeBlob)
      {
        txtBoxValue.Text = "[BLOB]";
        txtBoxValue.ReadOnly = true;
      }
      else if (value != System.DBNull.Value && value.ToString() != "")
        txtBoxValue.Text = value.ToString();
      else
        txtBoxValue.Text = "";
      
      bool canUpdate = pAuxRecord.get_CanUpdate(index);

      // Fields longer than 100 get a 50-pixel multiline box, with the control 5 pixels taller.
      if (pAuxRecord.get_Length(index) > 100)
      {
        txtBoxValue.Multiline = true;
        txtBoxValue.Height = 50;
        this.Height = txtBoxValue.Height + 5;
      }
      txtBoxValue.Enabled = canUpdate;

      string required = "";
      if (pAuxRecord.get_Required(index))
      {
        required = "*";
        lblPropertyName.ForeColor = Color.Blue;
        lblPropertyName.Font = new Font(lblPropertyName.Font, lblPropertyName.Font.Style | FontStyle.Bold);
      }
      lblPropertyName.Text = required + pAuxRecord.get_PropAlias(index);

      m_pWorkspace = pWorkspace;
      m_pAuxRecord = pAuxRecord;
      m_iIndex = index;
    }

    public bool PropertyValueIsDefined
    {
      get { return (!string.IsNullOrEmpty(txtBoxValue.Text)); }
    }

    public bool IsRequired
    {
      get { return (m_pAuxRecord.get_Required(m_iIndex)); }
    }

    #endregion
    /// <summary>
    /// Runs on every text change, so each keystroke writes to the record and raises
    /// PropertyUpdated, with empty text reported as undefined.
    /// </summary>
    private void txtBoxValue_TextChanged(object sender, EventArgs e)
    {
      if (m_pAuxRecord == null || !m_pAuxRecord.get_CanUpdate(m_iIndex)) 
        return;
      m_pAuxRecord.set_Data(m_iIndex, txtBoxValue.Text);
      if (PropertyUpdated != null)
        PropertyUpdated(this, new ExtPropChangedArgs(string.IsNullOrEmpty(txtBoxValue.Text)));
    }

    protected override void Dispose(bool disposing)
    {
      if (disposing && components != null)
        components.Dispose();
      base.Dispose(disposing);
    }

    private void InitializeComponent()
    {
      System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlTextProperty));
      this.txtBoxValue = new TextBox();
      this.lblPropertyName = new Label();
      this.SuspendLayout();
      // 
      // txtBoxValue
      // 
      resources.ApplyResources(this.txtBoxValue, "txtBoxValue");
      this.txtBoxValue.HideSelection = false;
      this.txtBoxValue.Name = "txtBoxValue";
      this.txtBoxValue.TextChanged += new EventHandler(this.txtBoxValue_TextChanged);
      // 
      // lblPropertyName
      // 
      resources.ApplyResources(this.lblPropertyName, "lblPropertyName");
      this.lblPropertyName.FlatStyle = FlatStyle.System;
      this.lblPropertyName.Name = "lblPropertyName";
      // 
      // CtrlTextProperty
      // 
      resources.ApplyResources(this, "$this");
      this.AutoScaleMode = AutoScaleMode.Font;
      this.Controls.Add(this.lblPropertyName);
      this.Controls.Add(this.txtBoxValue);
      this.Name = "CtrlTextProperty";
      this.ResumeLayout(false);
      this.PerformLayout();
    }
  }
}
