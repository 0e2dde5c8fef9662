using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Resources;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.ConflictForms
{
    /// <summary>
    /// Summary description for MissingTableConflictForm.
    /// </summary>
    public class MissingTableConflictForm : System.Windows.Forms.Form
    {
        ESRI.ArcGIS.JTX.IJTXImportConflictAuxPropTableNotExist m_pMissingTable = null;
        ESRI.ArcGIS.JTX.IJTXDatabase m_pDatabase = null;

        private System.Windows.Forms.Label lblTableName;
        private System.Windows.Forms.TextBox txtTableName;
        private System.Windows.Forms.CheckBox chkSkipTable;
        private System.Windows.Forms.CheckBox chkCreateTable;
        private System.Windows.Forms.Button cmdResolve;
        private System.Windows.Forms.Button cmdClose;

        public MissingTableConflictForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// The cast throws if the conflict is not a missing-table conflict. Skip can be used only
        /// when the conflict allows it. Create is offered only when the conflict carries field
        /// definitions to build the table from.
        /// </summary>
        public new System.Windows.Forms.DialogResult ShowDialog(ESRI.ArcGIS.JTX.IJTXDatabase pDatabase, ESRI.ArcGIS.JTX.IJTXImportConflict pImportConflict)
        {
            m_pMissingTable = (ESRI.ArcGIS.JTX.IJTXImportConflictAuxPropTableNotExist)pImportConflict;
            m_pDatabase = pDatabase;

            txtTableName.Text = m_pMissingTable.TableName;

            chkSkipTable.Enabled = m_pMissingTable.CanSkip;
            chkSkipTable.Checked = m_pMissingTable.Skip;
            chkCreateTable.Enabled = (m_pMissingTable.Fields != null);

            return this.ShowDialog();
        }

        private void cmdClose_Click(object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Hide();
        }

        /// <summary>
        /// Resolve needs at least one box checked.
        /// </summary>
        private void chkSkipTable_CheckedChanged(object sender, System.EventArgs e)
        {
            cmdResolve.Enabled = chkSkipTable.Checked || chkCreateTable.Checked;
        }

        private void chkCreateTable_CheckedChanged(object sender, System.EventArgs e)
        {
            cmdResolve.Enabled = chkSkipTable.Checked || chkCreateTable.Checked;
        }
        private void cmdResolve_Click(object sender, System.EventArgs e)
        {
            // When both boxes are checked, Skip wins and no table is created.
            if (chkSkipTable.Checked)
            {
                m_pMissingTable.Skip = true;
            }
            else
            {
                try
                {
                    string strTableName = m_pMissingTable.TableName;
                    IFields pFields = m_pMissingTable.Fields;
                    IWorkspace ws = m_pDatabase.JTXWorkspace;
                    IFeatureWorkspace fws = (IFeatureWorkspace)ws;

                    IObjectClassDescription pOCDesc = new ObjectClassDescriptionClass();

                    string strShapeFieldName = null;
                    // The first geometry field, if any, makes this a feature class with that field
                    // as its shape field. Otherwise a plain table is created.
                    for (int i = 0; i < pFields.FieldCount; i++)
                    {
                        IField pField = pFields.get_Field(i);
                        if (pField.Type == esriFieldType.esriFieldTypeGeometry)
                        {
                            strShapeFieldName = pField.Name;
                            break;
                        }
                    }

                    // Instance class passed to CreateFeatureClass/CreateTable for the new class.
                    UID pUID = new UIDClass();
                    pUID.Value = "esriGeoDatabase.Object";

                    ITransactions pTransactions = ws as ITransactions;
                    pTransactions.StartTransaction();
                    try
                    {
                        if (strShapeFieldName != null)
                        {
                            fws.CreateFeatureClass(strTableName, pFields, pUID, null, ESRI.ArcGIS.Geodatabase.esriFeatureType.esriFTSimple, strShapeFieldName, "");
                        }
                        else
                        {
                            fws.CreateTable(strTableName, pFields, pUID, null, "");
                        }
                    }
                    catch (Exception)
                    {
                        // Aborting and then nulling the reference stops the finally block from
                        // committing a transaction that was already aborted.
                        pTransactions.AbortTransaction();
                        pTransactions = null;

                        throw;
                    }
                    finally
                    {
                        // Reached with a live reference only when creation succeeded, so only that
                        // path commits.
                        if (pTransactions != null)
                        {
                            pTransactions.CommitTransaction();
                        }
                    }
                }
                catch (Exception ex)
                {
                    // Any failure, creation included, reports the error and closes with Cancel
                    // without calling Resolve, so the conflict stays unresolved.
                    string strError = string.Format(Resources.MissingTableConflictCreateError, m_pMissingTable.TableName, ex.Message);
                    MessageBox.Show(strError);
                    DialogResult = System.Windows.Forms.DialogResult.Cancel;
                    this.Hide();
                    return;
                }
            }

            // Reached after the skip flag was set or the table was created.
            IJTXImportConflict pConflict = (ESRI.ArcGIS.JTX.IJTXImportConflict)m_pMissingTable;
            pConflict.Resolve();

            DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Hide();
        }

        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MissingTableConflictForm));
            this.lblTableName = new System.Windows.Forms.Label();
            this.txtTableName = new System.Windows.Forms.TextBox();
            this.chkSkipTable = new System.Windows.Forms.CheckBox();
            this.chkCreateTable = new System.Windows.Forms.CheckBox();
            this.cmdResolve = new System.Windows.Forms.Button();
            this.cmdClose = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // lblTableName
            // 
            resources.ApplyResources(this.lblTableName, "lblTableName");
            this.lblTableName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblTableName.Name = "lblTableName";
            // 
            // txtTableName
            // 
            resources.ApplyResources(this.txtTableName, "txtTableName");
            this.txtTableName.Name = "txtTableName";
            this.txtTableName.ReadOnly = true;
            // 
            // chkSkipTable
            // 
            resources.ApplyResources(this.chkSkipTable, "chkSkipTable");
            this.chkSkipTable.Name = "chkSkipTable";
            this.chkSkipTable.UseVisualStyleBackColor = true;
            this.chkSkipTable.CheckedChanged += new System.EventHandler(this.chkSkipTable_CheckedChanged);
            // 
            // chkCreateTable
            // 
            resources.ApplyResources(this.chkCreateTable, "chkCreateTable");
            this.chkCreateTable.Name = "chkCreateTable";
            this.chkCreateTable.UseVisualStyleBackColor = true;
            this.chkCreateTable.CheckedChanged += new System.EventHandler(this.chkCreateTable_CheckedChanged);
            // 
            // cmdResolve
            // 
            resources.ApplyResources(this.cmdResolve, "cmdResolve");
            this.cmdResolve.Name = "cmdResolve";
            this.cmdResolve.UseVisualStyleBackColor = true;
            this.cmdResolve.Click += new System.EventHandler(this.cmdResolve_Click);
            // 
            // cmdClose
            // 
            this.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdClose, "cmdClose");
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.UseVisualStyleBackColor = true;
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // MissingTableConflictForm
            // 
            this.AcceptButton = this.cmdResolve;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdClose;
            this.Controls.Add(this.cmdClose);
            this.Controls.Add(this.cmdResolve);
            this.Controls.Add(this.chkCreateTable);
            this.Controls.Add(this.chkSkipTable);
            this.Controls.Add(this.txtTableName);
            this.Controls.Add(this.lblTableName);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "MissingTableConflictForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
