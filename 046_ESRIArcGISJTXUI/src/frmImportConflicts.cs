/*
 * Shows a modal dialog that lists the conflicts a JTX XML stream reader found during import and
 * lets the user resolve the selected ones. ShowDialog stores the database, fills the list and sets
 * the OK button's state before the form opens. Each list item carries its conflict object in Tag.
 * The Resolve handler reads that object back, opens a sub-form for its type, then rewrites the
 * item's status column and re-checks OK. OK stays disabled until every listed conflict reports
 * Resolved, and map-document conflicts can push one chosen action to every selected map-document
 * conflict.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    public class frmImportConflicts : Form
    {
        #region Member Variables

        /// <summary>
        /// Null until the ShowDialog overload runs. It is handed to the missing-table and upgrade
        /// sub-forms, so Resolve must not be reachable before it is set.
        /// </summary>
        private JTX.IJTXDatabase m_pDatabase = null;
        private IContainer components;
        private ListView lvwConflicts;
        private ColumnHeader clmType;
        private ColumnHeader clmDescription;
        private Button cmdResolve;
        private Button cmdCancel;
        private Button cmdOK;
        /// <summary>
        /// Third column, index 2. The Resolve handler writes status text through SubItems[2].
        /// </summary>
        private ColumnHeader clmStatus;

        #endregion
        public frmImportConflicts()
        {
            InitializeComponent();
        }
        #region Public Properties/Methods

        /// <summary>
        /// An overload next to Form.ShowDialog, not an override. Store the database and fill the
        /// list before showing, so the OK state matches the conflicts from the first paint.
        /// </summary>
        public DialogResult ShowDialog(JTX.IJTXDatabase pDatabase, JTX.IJTXXMLStreamReader pStreamReader)
        {
            m_pDatabase=pDatabase;

            DisplayConflicts(pStreamReader.ImportConflicts);
            EvaluateEnabled();
            return base.ShowDialog();
        }
        /// <summary>
        /// Every item's Tag is cast to a conflict, so each item must have one. An empty list leaves
        /// the flag true and enables OK. An unresolvable conflict that is not Resolved keeps OK
        /// disabled.
        /// </summary>
        private void EvaluateEnabled()
        {
            // if there are any conflicts not resolved, disable the ok button
            bool bAllResolved=true;
		    for (int i=0;i<lvwConflicts.Items.Count;i++)
		    {
                JTX.IJTXImportConflict pConflict = (JTX.IJTXImportConflict)lvwConflicts.Items[i].Tag;
                if (!(pConflict.Resolved))
                {
                    bAllResolved=false;
                }
		    }
            cmdOK.Enabled=bAllResolved;
        }
        /// <summary>
        /// Appends items and never clears the list, so a second call with the same set shows each
        /// conflict twice.
        /// </summary>
        public void DisplayConflicts(JTX.IJTXImportConflictSet pConflicts)
        {

		    for (int i=0;i<pConflicts.Count;i++)
		    {
                JTX.IJTXImportConflict pConflict = pConflicts[i];

                // Only the missing-table and map-document types get their own label, and any other
                // conflict type keeps the unknown label.
                string sType = Properties.Resources.ConflictTypeUnknown;
                if (pConflict is JTX.IJTXImportConflictAuxPropTableNotExist)
                {
                    sType = Properties.Resources.ConflictTypeMissingTable;
                }

                else if (pConflict is JTX.IJTXImportConflictMapDocument)
                {
                    sType = Properties.Resources.ConflictTypeMapDocument;
                }

                

                string sDescription = pConflict.Description;



                // Subitems are added in the order type, description, status, which puts status at
                // index 2 for the Resolve handler.
                System.Windows.Forms.ListViewItem pItem = lvwConflicts.Items.Add(sType);
                pItem.SubItems.Add(sDescription);
                pItem.ToolTipText = sDescription;

                string sStatus;
                // Resolvable is tested first, so an unresolvable conflict shows as unresolvable
                // even if Resolved is true.
                if (!pConflict.Resolvable)
                {
                    sStatus = Properties.Resources.ConflictStatusUnresolvable;
                }
                else if (pConflict.Resolved)
                {
                    sStatus = Properties.Resources.ConflictStatusResolved;
                }
                else
                {
                    sStatus = Properties.Resources.ConflictStatusConflict;
                }

                pItem.SubItems.Add(sStatus);
                // This Tag is the only link back to the conflict for EvaluateEnabled and the
                // Resolve handler.
                pItem.Tag = pConflict;

		    }
            
            

        }

        #endregion

        private void cmdResolve_Click(object sender, EventArgs e)
        {
		    // With nothing selected there is nothing to resolve. The count is read once and reused
		    // by all three passes below.
		    if (this.lvwConflicts.SelectedItems.Count==0) return;
		    int iCount=this.lvwConflicts.SelectedItems.Count;

		    for (int i=0;i<iCount; i++)
		    {

                JTX.IJTXImportConflict pConflict = (JTX.IJTXImportConflict)lvwConflicts.SelectedItems[i].Tag;
                


			    //if this is a table exists, open up dialog
                if (pConflict is JTX.IJTXImportConflictAuxPropTableNotExist)
                {
                    JTXUI.ConflictForms.MissingTableConflictForm pMissingTableConflictForm = new JTXUI.ConflictForms.MissingTableConflictForm();
                    pMissingTableConflictForm.ShowDialog(m_pDatabase, pConflict);
                }

                // A separate if, not else-if, so a conflict that matches both interfaces opens
                // both dialogs in turn.
                if (pConflict is JTX.IJTXImpConflictAuxTableUpgrade)
                {
                    JTXUI.ConflictForms.UpgradeTableConflictForm pUpgradeTableConflictForm = new JTXUI.ConflictForms.UpgradeTableConflictForm();
                    pUpgradeTableConflictForm.ShowDialog(m_pDatabase, pConflict);
                }
                

			    string sStatus;
                if (!pConflict.Resolvable)
                {
                    sStatus = Properties.Resources.ConflictStatusUnresolvable;
                }
                else if (pConflict.Resolved)
                {
                    sStatus = Properties.Resources.ConflictStatusResolved;
                }
                else
                {
                    sStatus = Properties.Resources.ConflictStatusConflict;
                }
			    // Refresh this row's status right after its dialog closes, then re-check whether
			    // OK can be enabled.
			    this.lvwConflicts.SelectedItems[i].SubItems[2].Text=sStatus;
                EvaluateEnabled();

		    }


		    // if any are file, are other conflicts - show dialog to apply to all

            bool bApplyToAll = false;
            JTX.jtxConflictAction pApplyAction = JTX.jtxConflictAction.jtxImport;
            string sApplyPath="";

		    // Second pass over the same selection, for map documents only. The first conflict
		    // whose form picks apply-to-all ends the loop, and its action and path become the ones
		    // applied below.
		    for (int i=0;i<iCount;i++)
		    {
                JTX.IJTXImportConflict pConflict = (JTX.IJTXImportConflict)lvwConflicts.SelectedItems[i].Tag;
                if (pConflict is JTX.IJTXImportConflictMapDocument)
                {

                    JTXUI.ConflictForms.MapDocumentConflictForm pMapDocumentConflictForm = new JTXUI.ConflictForms.MapDocumentConflictForm();
                    pMapDocumentConflictForm.ShowDialog((JTX.IJTXImportConflictMapDocument)pConflict);
                    if (pMapDocumentConflictForm.ApplyToAllSelected == true)
                    {
                        bApplyToAll = true;
                        pApplyAction = pMapDocumentConflictForm.ApplyAllAction;
                        sApplyPath = pMapDocumentConflictForm.ApplyAllPath;
                        break;
                    }

                }

			    string sStatus;
                if (!pConflict.Resolvable)
                {
                    sStatus = Properties.Resources.ConflictStatusUnresolvable;
                }
                else if (pConflict.Resolved)
                {
                    sStatus = Properties.Resources.ConflictStatusResolved;
                }
                else
                {
                    sStatus = Properties.Resources.ConflictStatusConflict;
                }
			    this.lvwConflicts.SelectedItems[i].SubItems[2].Text=sStatus;
                EvaluateEnabled();
		    }
            
            // If no form picked apply-to-all, every map-document conflict was handled one by one
            // above.
            if (bApplyToAll==false) return;

            //apply action to all here
            for (int i = 0; i < iCount; i++)
            {
                JTX.IJTXImportConflict pConflict = (JTX.IJTXImportConflict)lvwConflicts.SelectedItems[i].Tag;
                if (pConflict is JTX.IJTXImportConflictMapDocument)
                {
                    JTX.IJTXImportConflictMapDocument pMapConflict = (JTX.IJTXImportConflictMapDocument)pConflict;
                    pMapConflict.Action = pApplyAction;
                    // The shared path is used only for jtxImportRetainPath, and other actions
                    // leave each document's path alone.
                    if (pMapConflict.Action == JTX.jtxConflictAction.jtxImportRetainPath)
                    {
                        pMapConflict.DocumentPath = sApplyPath;
                    }
                    // Resolve runs only after Action, and where needed DocumentPath, are set, so
                    // it acts on the chosen values.
                    pConflict.Resolve();
                }

                string sStatus;
                if (!pConflict.Resolvable)
                {
                    sStatus = Properties.Resources.ConflictStatusUnresolvable;
                }
                else if (pConflict.Resolved)
                {
                    sStatus = Properties.Resources.ConflictStatusResolved;
                }
                else
                {
                    sStatus = Properties.Resources.ConflictStatusConflict;
                }
                this.lvwConflicts.SelectedItems[i].SubItems[2].Text = sStatus;
                EvaluateEnabled();
            }
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            // Setting DialogResult ends the modal loop, and the ShowDialog overload returns this
            // value to the caller.
            DialogResult = DialogResult.OK;
            this.Hide();
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            // The button also has DialogResult Cancel and is the form's CancelButton, so Escape
            // takes the same path.
            DialogResult = DialogResult.Cancel;
            this.Hide();
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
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
          System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmImportConflicts));
          this.lvwConflicts = new System.Windows.Forms.ListView();
          this.clmType = new System.Windows.Forms.ColumnHeader();
          this.clmDescription = new System.Windows.Forms.ColumnHeader();
          this.clmStatus = new System.Windows.Forms.ColumnHeader();
          this.cmdResolve = new System.Windows.Forms.Button();
          this.cmdCancel = new System.Windows.Forms.Button();
          this.cmdOK = new System.Windows.Forms.Button();
          this.SuspendLayout();
          // 
          // lvwConflicts
          // 
          this.lvwConflicts.Columns.AddRange(new System.Windows.Forms.ColumnHeader[] {
            this.clmType,
            this.clmDescription,
            this.clmStatus});
          this.lvwConflicts.FullRowSelect = true;
          resources.ApplyResources(this.lvwConflicts, "lvwConflicts");
          this.lvwConflicts.Name = "lvwConflicts";
          this.lvwConflicts.ShowItemToolTips = true;
          this.lvwConflicts.UseCompatibleStateImageBehavior = false;
          this.lvwConflicts.View = System.Windows.Forms.View.Details;
          // 
          // clmType
          // 
          resources.ApplyResources(this.clmType, "clmType");
          // 
          // clmDescription
          // 
          resources.ApplyResources(this.clmDescription, "clmDescription");
          // 
          // clmStatus
          // 
          resources.ApplyResources(this.clmStatus, "clmStatus");
          // 
          // cmdResolve
          // 
          resources.ApplyResources(this.cmdResolve, "cmdResolve");
          this.cmdResolve.Name = "cmdResolve";
          this.cmdResolve.UseVisualStyleBackColor = true;
          this.cmdResolve.Click += new System.EventHandler(this.cmdResolve_Click);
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
          // frmImportConflicts
          // 
          this.AcceptButton = this.cmdOK;
          resources.ApplyResources(this, "$this");
          this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
          this.CancelButton = this.cmdCancel;
          this.Controls.Add(this.cmdOK);
          this.Controls.Add(this.cmdCancel);
          this.Controls.Add(this.cmdResolve);
          this.Controls.Add(this.lvwConflicts);
          this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
          this.MaximizeBox = false;
          this.MinimizeBox = false;
          this.Name = "frmImportConflicts";
          this.ShowInTaskbar = false;
          this.ResumeLayout(false);

        }
        #endregion
        #endregion
    }
}
