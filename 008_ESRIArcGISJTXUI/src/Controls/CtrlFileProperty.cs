/*
 * Edits one file-path extended property with a text box and a browse button. SetPropertyValue
 * fills the text before keeping the record, so the TextChanged it triggers is ignored. After that,
 * each text change, typed or chosen in the dialog, is written to the record and reported through
 * PropertyUpdated.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Controls
{
    internal partial class CtrlFileProperty : UserControl, IExtendedPropertyControl
    {
        private IWorkspace m_pWorkspace;
        private IJTXAuxRecord2 m_pAuxRecord;
        private int m_iIndex;

        /// <summary>
        /// Static, so one bitmap is shared by every instance's browse button.
        /// </summary>
        private static Bitmap m_pBrowseIcon;

        public CtrlFileProperty()
        {
            InitializeComponent();

            // Only create the bitmap if this is the first instance of this custom property.  Otherwise use the static bitmap.
            if (m_pBrowseIcon == null)
            {
                m_pBrowseIcon = Resources.OpenFolderBitmap;
                // The colour of the top-left pixel becomes transparent. This happens once, since
                // later instances reuse the same bitmap.
                m_pBrowseIcon.MakeTransparent(m_pBrowseIcon.GetPixel(0, 0));
            }
            cmdBrowse.Image = m_pBrowseIcon;
        }

        #region IExtendedPropertyControl Members

        public void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index)
        {
            object pData = pAuxRecord.get_Data(index);
            m_pAuxRecord = null;
            // DBNull is tested before the string cast, and both null and empty values show an
            // empty box.
            if (pData != DBNull.Value && (string)pData != "")
            {
                this.txtBoxValue.Text = (string)pData;
            }
            else
            {
                this.txtBoxValue.Text = "";
            }

            bool bEnable = pAuxRecord.get_CanUpdate(index);

            txtBoxValue.Enabled = bEnable;
            cmdBrowse.Enabled = bEnable;

            string required = "";
            if (pAuxRecord.get_Required(index))
            {
                required = "*";
                lblPropertyName.ForeColor = Color.Blue;
                lblPropertyName.Font = new Font(lblPropertyName.Font, lblPropertyName.Font.Style | FontStyle.Bold);
            }
            lblPropertyName.Text = required + pAuxRecord.get_PropAlias(index);

            // These are set last so the TextChanged fired by filling the box returns early.
            m_pWorkspace = pWorkspace;
            // Cast to IJTXAuxRecord2 because the browse dialog needs get_Filter. A record that
            // lacks it throws here, which the panel turns into an invalid-property control.
            m_pAuxRecord = (IJTXAuxRecord2)pAuxRecord;
            m_iIndex = index;
        }

        public bool PropertyValueIsDefined
        {
            get
            {
                // Any non-empty text counts as defined; the path itself is not checked.
                return !string.IsNullOrEmpty(txtBoxValue.Text);
            }
        }

        public bool IsRequired
        {
            get { return m_pAuxRecord.get_Required(m_iIndex); }
        }

        public event ExtPropUpdatedEventHandler PropertyUpdated;

        #endregion

        private void txtBoxValue_TextChanged(object sender, EventArgs e)
        {
            if (m_pAuxRecord == null) return;

            if (!m_pAuxRecord.get_CanUpdate(m_iIndex)) return;

            // Every keystroke stores the current text, so the record is updated as the user types.
            m_pAuxRecord.set_Data(m_iIndex, txtBoxValue.Text);

            if (this.PropertyUpdated != null)
                this.PropertyUpdated(this, new ExtPropChangedArgs(string.IsNullOrEmpty(txtBoxValue.Text)));
        }

        /// <summary>
        /// Protected and virtual, so a derived control can replace the dialog; txtBoxValue is also
        /// protected.
        /// </summary>
        protected virtual void cmdBrowse_Click(object sender, EventArgs e)
        {
            OpenFileDialog pDlg = new OpenFileDialog();
            pDlg.Filter = m_pAuxRecord.get_Filter(m_iIndex);
            pDlg.RestoreDirectory = true;
            if (pDlg.ShowDialog() == DialogResult.OK)
            {
                // Setting the text raises TextChanged, so a chosen file is written through the
                // same path. Cancelling the dialog changes nothing.
                txtBoxValue.Text = pDlg.FileName;
            }
        }
    }
}
