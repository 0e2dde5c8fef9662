/*
 * Shows a modal dialog that lets the user decide how one imported map document conflict is
 * handled: don't import it, import it as is, or replace it with a document chosen from disk.
 * ShowDialog(pConflict) stores the conflict, sets the type label and checks the radio button that
 * matches the conflict's current action, then shows the form. Resolve writes the chosen action,
 * plus the path for replace, back onto the conflict and calls Resolve on it. Apply-to-all only
 * records the choice in fields, which the caller reads through three properties, and leaves the
 * conflict untouched. The radio and path handlers all call UpdateControlsEnabled, which keeps
 * Resolve disabled until the choice can be carried out.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using System.Resources;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.ConflictForms
{
    /// <summary>
    /// Summary description for MapDocumentConflictForm.
    /// </summary>
    public class MapDocumentConflictForm : System.Windows.Forms.Form
    {
        /// <summary>
        /// Set only by ShowDialog(IJTXImportConflictMapDocument); the Resolve and Export handlers
        /// dereference it without a check, so that overload must be the one used to show the form.
        /// </summary>
        ESRI.ArcGIS.JTX.IJTXImportConflictMapDocument m_pConflict = null;

        private System.Windows.Forms.Button cmdClose;
        private System.Windows.Forms.Button cmdResolve;
        private System.Windows.Forms.Label lblDocumentType;
        private System.Windows.Forms.Label lblDocType;
        private System.Windows.Forms.GroupBox grpOptions;
        private System.Windows.Forms.TextBox txtPath;
        private System.Windows.Forms.RadioButton rbImportFromFile;
        private System.Windows.Forms.RadioButton rbImportAsIs;
        private System.Windows.Forms.RadioButton rbDoNotImport;
        private System.Windows.Forms.Button cmdBrowse;
        private System.Windows.Forms.Button cmdExportToFile;

        /// <summary>
        /// These three are written together by cmdApplyToAllSelected_Click and read by the caller
        /// through ApplyToAllSelected, ApplyAllAction and ApplyAllPath; ShowDialog does not reset
        /// them.
        /// </summary>
        private bool m_bApplyAll;
        private ESRI.ArcGIS.JTX.jtxConflictAction m_ApplyAllAction;
        private string              m_ApplyAllPath;
        private System.Windows.Forms.Button cmdApplyToAllSelected;

        public MapDocumentConflictForm()
        {
            m_bApplyAll = false;
            m_ApplyAllAction = jtxConflictAction.jtxConflictActionImportDocument;
            // With these defaults, a caller reading the properties before apply-to-all is used
            // sees false, import as is, and an empty path.
            m_ApplyAllPath = "";

            InitializeComponent();
        }

        /// <summary>
        /// The path box and Browse button are usable only for the replace option, and Resolve is
        /// enabled for the two options that need no file. For replace, Resolve is enabled only when
        /// txtPath names an existing file, so an empty or mistyped path keeps it disabled.
        /// </summary>
        private void UpdateControlsEnabled()
        {
            txtPath.Enabled = rbImportFromFile.Checked;
            cmdBrowse.Enabled = rbImportFromFile.Checked;

            // Enable Resolve button
            bool bEnableResolve = false;
            if (rbDoNotImport.Checked || rbImportAsIs.Checked)
            {
                // enable resolve
                bEnableResolve = true;
            }
            else
            {
                // Enable if path to mxd/JTXE is valid.
                if (System.IO.File.Exists(txtPath.Text) == true)
                {
                    bEnableResolve = true;
                }
            }

            cmdResolve.Enabled = bEnableResolve;
        }

        /// <summary>
        /// The new keyword hides Form.ShowDialog, so this overload must be called to bind the
        /// conflict. Map types other than the three handled keep the label's existing text. Other
        /// actions keep the current radio selection, which on a new form is import as is.
        /// </summary>
        public new System.Windows.Forms.DialogResult ShowDialog(IJTXImportConflictMapDocument pConflict)
        {
            m_pConflict = pConflict;

            if (m_pConflict.MapType == jtxMapType.jtxMapTypeAOIBase)
            {
                lblDocType.Text = Resources.ConflictMsgAOIBaseMap;
            }
            else if (m_pConflict.MapType == jtxMapType.jtxMapTypeJobTypeBase)
            {
                lblDocType.Text = Resources.ConflictMsgJobTypeBaseMap;
            }
            else if (m_pConflict.MapType == jtxMapType.jtxMapTypeView)
            {
                lblDocType.Text = Resources.ConflictMsgMapView;
            }

            if (m_pConflict.Action == jtxConflictAction.jtxConflictActionDoNotImportDocument)
            {
                rbDoNotImport.Checked = true;
            }
            else if (m_pConflict.Action == jtxConflictAction.jtxConflictActionImportDocument)
            {
                rbImportAsIs.Checked = true;
            }
            else if (m_pConflict.Action == jtxConflictAction.jtxConflictActionReplaceDocument)
            {
                rbImportFromFile.Checked = true;
                // Only the replace action carries a path to show; for the other actions txtPath
                // keeps whatever text it already had.
                txtPath.Text = m_pConflict.DocumentPath;
            }

            // Setting Checked above fires CheckedChanged only when the value changes, so this
            // explicit call still refreshes the enabled states when the selection was already
            // right.
            UpdateControlsEnabled();

            return this.ShowDialog();
        }

        /// <summary>
        /// The final else branch is replace, which copies the path that UpdateControlsEnabled has
        /// already checked exists.
        /// </summary>
        private void cmdResolve_Click(object sender, System.EventArgs e)
        {
            ESRI.ArcGIS.JTX.IJTXImportConflict pConflict;

            if (rbImportAsIs.Checked)
            {
                m_pConflict.Action = jtxConflictAction.jtxConflictActionImportDocument;
            }
            else if (rbDoNotImport.Checked)
            {
                m_pConflict.Action = jtxConflictAction.jtxConflictActionDoNotImportDocument;
            }
            else
            {
                m_pConflict.Action = jtxConflictAction.jtxConflictActionReplaceDocument;
                m_pConflict.DocumentPath = txtPath.Text;
            }

            // Resolve is declared on the general import conflict interface, so the map document
            // conflict is cast to IJTXImportConflict to call it.
            pConflict = (ESRI.ArcGIS.JTX.IJTXImportConflict)m_pConflict;
            pConflict.Resolve();

            // OK tells the caller this conflict was resolved; Close reports Cancel and leaves the
            // conflict as it was.
            DialogResult = System.Windows.Forms.DialogResult.OK;

            this.Hide();
        }

        private void cmdClose_Click(object sender, System.EventArgs e)
        {
            DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.Hide();
        }

        /// <summary>
        /// Writes the conflicting document to a file chosen in a save dialog. It does not change
        /// the selected action or close the form, and cancelling the dialog does nothing.
        /// </summary>
        private void cmdExportToFile_Click(object sender, System.EventArgs e)
        {
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.RestoreDirectory = true;
            dlg.Filter = Resources.MXDFileFilter;
            if(dlg.ShowDialog() == DialogResult.OK)
            {
                string strPath = dlg.FileName;

                m_pConflict.ExportToFile(strPath);
            }
        }

        /// <summary>
        /// Only fills txtPath; the TextChanged event that follows rechecks that the file exists and
        /// updates Resolve.
        /// </summary>
        private void cmdBrowse_Click(object sender, System.EventArgs e)
        {
            OpenFileDialog dlg = new OpenFileDialog();
            dlg.RestoreDirectory = true;
            dlg.Filter = Resources.MXDFileFilter;
            if(dlg.ShowDialog() == DialogResult.OK)
            {
                txtPath.Text = dlg.FileName;
            }
        }

        private void rbImportAsIs_CheckedChanged(object sender, System.EventArgs e)
        {
            UpdateControlsEnabled();
        }

        private void rbDoNotImport_CheckedChanged(object sender, System.EventArgs e)
        {
            UpdateControlsEnabled();
        }

        private void rbImportFromFile_CheckedChanged(object sender, System.EventArgs e)
        {
            UpdateControlsEnabled();
        }

        private void txtPath_TextChanged(object sender, System.EventArgs e)
        {
            UpdateControlsEnabled();
        }

        /// <summary>
        /// Reports OK without setting an action on m_pConflict or calling Resolve, so the caller
        /// must check ApplyToAllSelected to tell this apart from Resolve. For replace, the path is
        /// copied as typed.
        /// </summary>
        private void cmdApplyToAllSelected_Click(object sender, System.EventArgs e)
        {
            m_bApplyAll = true;

            if(rbImportAsIs.Checked)
                m_ApplyAllAction = jtxConflictAction.jtxConflictActionImportDocument;
            else if(rbDoNotImport.Checked)
                m_ApplyAllAction = jtxConflictAction.jtxConflictActionDoNotImportDocument;
            else
            {
                m_ApplyAllAction = jtxConflictAction.jtxConflictActionReplaceDocument;
                m_ApplyAllPath = txtPath.Text;
            }

            DialogResult = System.Windows.Forms.DialogResult.OK;

            this.Hide();
        }

        public bool ApplyToAllSelected
        {
            get
            {
                return m_bApplyAll;
            }
        }

        public jtxConflictAction ApplyAllAction
        {
            get
            {
                return m_ApplyAllAction;
            }
        }

        public string ApplyAllPath
        {
            get
            {
                return m_ApplyAllPath;
            }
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MapDocumentConflictForm));
            this.cmdClose = new System.Windows.Forms.Button();
            this.cmdResolve = new System.Windows.Forms.Button();
            this.lblDocumentType = new System.Windows.Forms.Label();
            this.lblDocType = new System.Windows.Forms.Label();
            this.grpOptions = new System.Windows.Forms.GroupBox();
            this.cmdBrowse = new System.Windows.Forms.Button();
            this.txtPath = new System.Windows.Forms.TextBox();
            this.rbImportFromFile = new System.Windows.Forms.RadioButton();
            this.rbImportAsIs = new System.Windows.Forms.RadioButton();
            this.rbDoNotImport = new System.Windows.Forms.RadioButton();
            this.cmdExportToFile = new System.Windows.Forms.Button();
            this.cmdApplyToAllSelected = new System.Windows.Forms.Button();
            this.grpOptions.SuspendLayout();
            this.SuspendLayout();
            // 
            // cmdClose
            // 
            this.cmdClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdClose, "cmdClose");
            this.cmdClose.Name = "cmdClose";
            this.cmdClose.UseVisualStyleBackColor = true;
            this.cmdClose.Click += new System.EventHandler(this.cmdClose_Click);
            // 
            // cmdResolve
            // 
            resources.ApplyResources(this.cmdResolve, "cmdResolve");
            this.cmdResolve.Name = "cmdResolve";
            this.cmdResolve.UseVisualStyleBackColor = true;
            this.cmdResolve.Click += new System.EventHandler(this.cmdResolve_Click);
            // 
            // lblDocumentType
            // 
            resources.ApplyResources(this.lblDocumentType, "lblDocumentType");
            this.lblDocumentType.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDocumentType.Name = "lblDocumentType";
            // 
            // lblDocType
            // 
            resources.ApplyResources(this.lblDocType, "lblDocType");
            this.lblDocType.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDocType.Name = "lblDocType";
            // 
            // grpOptions
            // 
            this.grpOptions.Controls.Add(this.cmdBrowse);
            this.grpOptions.Controls.Add(this.txtPath);
            this.grpOptions.Controls.Add(this.rbImportFromFile);
            this.grpOptions.Controls.Add(this.rbImportAsIs);
            this.grpOptions.Controls.Add(this.rbDoNotImport);
            this.grpOptions.FlatStyle = System.Windows.Forms.FlatStyle.System;
            resources.ApplyResources(this.grpOptions, "grpOptions");
            this.grpOptions.Name = "grpOptions";
            this.grpOptions.TabStop = false;
            // 
            // cmdBrowse
            // 
            resources.ApplyResources(this.cmdBrowse, "cmdBrowse");
            this.cmdBrowse.Name = "cmdBrowse";
            this.cmdBrowse.UseVisualStyleBackColor = true;
            this.cmdBrowse.Click += new System.EventHandler(this.cmdBrowse_Click);
            // 
            // txtPath
            // 
            resources.ApplyResources(this.txtPath, "txtPath");
            this.txtPath.Name = "txtPath";
            this.txtPath.TextChanged += new System.EventHandler(this.txtPath_TextChanged);
            // 
            // rbImportFromFile
            // 
            resources.ApplyResources(this.rbImportFromFile, "rbImportFromFile");
            this.rbImportFromFile.Name = "rbImportFromFile";
            this.rbImportFromFile.UseVisualStyleBackColor = true;
            this.rbImportFromFile.CheckedChanged += new System.EventHandler(this.rbImportFromFile_CheckedChanged);
            // 
            // rbImportAsIs
            // 
            resources.ApplyResources(this.rbImportAsIs, "rbImportAsIs");
            this.rbImportAsIs.Checked = true;
            this.rbImportAsIs.Name = "rbImportAsIs";
            this.rbImportAsIs.TabStop = true;
            this.rbImportAsIs.UseVisualStyleBackColor = true;
            this.rbImportAsIs.CheckedChanged += new System.EventHandler(this.rbImportAsIs_CheckedChanged);
            // 
            // rbDoNotImport
            // 
            resources.ApplyResources(this.rbDoNotImport, "rbDoNotImport");
            this.rbDoNotImport.Name = "rbDoNotImport";
            this.rbDoNotImport.UseVisualStyleBackColor = true;
            this.rbDoNotImport.CheckedChanged += new System.EventHandler(this.rbDoNotImport_CheckedChanged);
            // 
            // cmdExportToFile
            // 
            resources.ApplyResources(this.cmdExportToFile, "cmdExportToFile");
            this.cmdExportToFile.Name = "cmdExportToFile";
            this.cmdExportToFile.UseVisualStyleBackColor = true;
            this.cmdExportToFile.Click += new System.EventHandler(this.cmdExportToFile_Click);
            // 
            // cmdApplyToAllSelected
            // 
            resources.ApplyResources(this.cmdApplyToAllSelected, "cmdApplyToAllSelected");
            this.cmdApplyToAllSelected.Name = "cmdApplyToAllSelected";
            this.cmdApplyToAllSelected.UseVisualStyleBackColor = true;
            this.cmdApplyToAllSelected.Click += new System.EventHandler(this.cmdApplyToAllSelected_Click);
            // 
            // MapDocumentConflictForm
            // 
            this.AcceptButton = this.cmdResolve;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.cmdClose;
            this.Controls.Add(this.cmdApplyToAllSelected);
            this.Controls.Add(this.cmdExportToFile);
            this.Controls.Add(this.lblDocType);
            this.Controls.Add(this.lblDocumentType);
            this.Controls.Add(this.cmdClose);
            this.Controls.Add(this.cmdResolve);
            this.Controls.Add(this.grpOptions);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "MapDocumentConflictForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.grpOptions.ResumeLayout(false);
            this.grpOptions.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
