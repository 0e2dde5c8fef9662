/*
 * Shows a modal dialog for one auxiliary table upgrade conflict found during import, letting the
 * user either skip the table or upgrade it to the field set the conflict carries. ShowDialog
 * stores the conflict and database, shows the table name, and sets the check boxes from CanSkip,
 * Skip and whether Fields is null. On Resolve, skip only sets the flag. Otherwise the table is
 * opened from the JTX workspace and upgraded inside a transaction before the conflict is resolved.
 * A failed upgrade is shown and logged, then returns Cancel without resolving the conflict.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Resources;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.Geodatabase;

using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.ConflictForms
{
    /// <summary>
    /// Summary description for UpgradeTableConflictForm.
    /// </summary>
    public class UpgradeTableConflictForm : System.Windows.Forms.Form
    {
        /// <summary>
        /// Both are set by ShowDialog(pDatabase, pImportConflict) and used by cmdResolve_Click, so
        /// that overload must be the one used to show the form.
        /// </summary>
        ESRI.ArcGIS.JTX.IJTXImpConflictAuxTableUpgrade m_pUpgradeTable = null;
        ESRI.ArcGIS.JTX.IJTXDatabase m_pDatabase = null;

        private System.Windows.Forms.Label lblTableName;
        private System.Windows.Forms.TextBox txtTableName;
        private System.Windows.Forms.CheckBox chkSkipTable;
        private System.Windows.Forms.CheckBox chkUpgradeTable;
        private System.Windows.Forms.Button cmdResolve;
        private System.Windows.Forms.Button cmdClose;

        public UpgradeTableConflictForm()
        {
            InitializeComponent();
        }

        public new System.Windows.Forms.DialogResult ShowDialog(ESRI.ArcGIS.JTX.IJTXDatabase pDatabase,ESRI.ArcGIS.JTX.IJTXImportConflict pImportConflict)
        {
            // The direct cast throws InvalidCastException if the conflict passed in is not an
            // auxiliary table upgrade conflict.
            m_pUpgradeTable   = (ESRI.ArcGIS.JTX.IJTXImpConflictAuxTableUpgrade)pImportConflict;
            m_pDatabase = pDatabase;

            txtTableName.Text = m_pUpgradeTable.TableName;

            chkSkipTable.Enabled = m_pUpgradeTable.CanSkip;
            chkSkipTable.Checked = m_pUpgradeTable.Skip;
            // The upgrade box is usable only when the conflict carries new field definitions to
            // upgrade to.
            chkUpgradeTable.Enabled = (m_pUpgradeTable.Fields != null);

            return this.ShowDialog();
        }

        private void cmdResolve_Click(object sender, System.EventArgs e)
        {
            // Skip takes precedence; when it is not checked, the upgrade branch runs whatever the
            // upgrade box says.
            if (chkSkipTable.Checked)
            {
                m_pUpgradeTable.Skip = true;
            }
            else
            {
                IWorkspace pWs = m_pDatabase.JTXWorkspace;
                IFeatureWorkspace pWsF = (IFeatureWorkspace)pWs;
                ITransactions pTransactions = pWs as ITransactions;
                // Remembering whether a transaction was already open means this method only
                // starts, aborts or commits a transaction it began itself, and leaves an outer one
                // to its owner.
                bool blInTransaction = pTransactions.InTransaction;
                try
                {
                    string strTableName = m_pUpgradeTable.TableName;
                    IFields pNewFields = m_pUpgradeTable.Fields;

                    if (blInTransaction == false)
                    {
                        pTransactions.StartTransaction();
                    }
                    // OpenTable and UpgradeTable run after StartTransaction, so their changes fall
                    // inside the transaction.
                    ITable pTable = pWsF.OpenTable(strTableName);

                    JTXUtilities.UpgradeTable(pWs, pTable, pNewFields);
                }
                catch (Exception ex)
                {
                    if (blInTransaction == false)
                    {
                        pTransactions.AbortTransaction();
                    }
                    // Clearing pTransactions stops the finally block from committing after the
                    // abort; finally still runs because of the return below.
                    pTransactions = null;

                    System.Windows.Forms.MessageBox.Show(string.Format(Resources.UnableToUpgrade, ex.Message), Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    
                    // The conflict is left unresolved and the caller receives Cancel.
                    this.m_pDatabase.LogMessage(5, 1000, "Failed to upgrade table " + m_pUpgradeTable.TableName + " due to " + ex.Message);
                    DialogResult = System.Windows.Forms.DialogResult.Cancel;
                    this.Hide();
                    return;
                }
                finally
                {
                    // On success, this commits only a transaction that was started here.
                    if (blInTransaction == false && pTransactions != null)
                    {
                        pTransactions.CommitTransaction();
                    }
                }

            }

            // Reached after a skip or a successful upgrade; Resolve applies the decision recorded
            // on the conflict.
            IJTXImportConflict pConflict = (ESRI.ArcGIS.JTX.IJTXImportConflict)m_pUpgradeTable;
            pConflict.Resolve();

            DialogResult = System.Windows.Forms.DialogResult.OK;
            this.Hide();
        }

        private void cmdClose_Click(object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Hide();
        }

        private void chkSkipTable_CheckedChanged(object sender, System.EventArgs e)
        {
            // Resolve stays enabled while either box is checked and turns off when both are
            // cleared.
            cmdResolve.Enabled = chkSkipTable.Checked || chkUpgradeTable.Checked;
        }

        private void chkUpgradeTable_CheckedChanged(object sender, System.EventArgs e)
        {
            cmdResolve.Enabled = chkSkipTable.Checked || chkUpgradeTable.Checked;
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(UpgradeTableConflictForm));
            this.lblTableName = new System.Windows.Forms.Label();
            this.txtTableName = new System.Windows.Forms.TextBox();
            this.chkSkipTable = new System.Windows.Forms.CheckBox();
            this.chkUpgradeTable = new System.Windows.Forms.CheckBox();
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
            // chkUpgradeTable
            // 
            resources.ApplyResources(this.chkUpgradeTable, "chkUpgradeTable");
            this.chkUpgradeTable.Name = "chkUpgradeTable";
            this.chkUpgradeTable.UseVisualStyleBackColor = true;
            this.chkUpgradeTable.CheckedChanged += new System.EventHandler(this.chkUpgradeTable_CheckedChanged);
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
            // UpgradeTableConflictForm
            // 
            this.AcceptButton = this.cmdResolve;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdClose;
            this.Controls.Add(this.cmdClose);
            this.Controls.Add(this.cmdResolve);
            this.Controls.Add(this.chkUpgradeTable);
            this.Controls.Add(this.chkSkipTable);
            this.Controls.Add(this.txtTableName);
            this.Controls.Add(this.lblTableName);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "UpgradeTableConflictForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
