/*
 * Edits one date-valued extended property of a job auxiliary record with a checkbox and a date
 * picker. SetPropertyValue loads the value at an index and shows it, and only then keeps the
 * record and index in fields. The two change handlers use those fields to write edits back and
 * raise PropertyUpdated. An empty value is stored as Constants.NullDate, and the checkbox swaps
 * the picker for a "none" text box.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Controls
{
    internal partial class CtrlDateProperty : UserControl, IExtendedPropertyControl
    {
        private IWorkspace m_pWorkspace;
        private IJTXAuxRecord m_pAuxRecord;
        private int m_iIndex;

        public CtrlDateProperty()
        {
            InitializeComponent();
        }

        #region IExtendedPropertyControl Members

        public event ExtPropUpdatedEventHandler PropertyUpdated;

        public void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index)
        {
            object pData = pAuxRecord.get_Data(index);
            m_pAuxRecord = null;
            
            // DBNull is tested first so the DateTime cast is skipped for it. A stored
            // Constants.NullDate also counts as no date and leaves the box unticked.
            if (pData != DBNull.Value && (DateTime)pData != Constants.NullDate)
            {
                DateTime dt = (DateTime)pData;

                this.dateTimePicker1.Value = dt;
                this.chkDateOn.Checked = true;
            }
            else
            {
                // Unticking fires chkDateOn_CheckedChanged, which swaps the visible editors even
                // though nothing is written while loading.
                this.chkDateOn.Checked = false;
            }
            bool bEnable = pAuxRecord.get_CanUpdate(index);

            dateTimePicker1.Enabled = bEnable;
            chkDateOn.Enabled = bEnable;

            string required = "";
            if (pAuxRecord.get_Required(index))
            {
                required = "*";
                lblPropertyName.ForeColor = Color.Blue;
                lblPropertyName.Font = new Font(lblPropertyName.Font, lblPropertyName.Font.Style | FontStyle.Bold);
            }
            lblPropertyName.Text = required + pAuxRecord.get_PropAlias(index);

            // These fields are set last. Both change handlers return while m_pAuxRecord is null,
            // so filling the editors above on any call neither writes back nor raises
            // PropertyUpdated.
            m_pWorkspace = pWorkspace;
            m_pAuxRecord = pAuxRecord;
            m_iIndex = index;
        }

        public bool PropertyValueIsDefined
        {
            get
            {
                // Defined means the checkbox is ticked. The picker always holds some date, so its
                // value alone cannot tell.
                return this.chkDateOn.Checked;
            }
        }

        public bool IsRequired
        {
            // Reads through m_pAuxRecord, so it is valid only after SetPropertyValue has run.
            get { return m_pAuxRecord.get_Required(m_iIndex); }
        }

        #endregion

        private void chkDateOn_CheckedChanged(object sender, EventArgs e)
        {
            if (chkDateOn.Checked)
            {
                txtDateNone.Visible = false;
                dateTimePicker1.Visible = true;
            }
            else
            {
                txtDateNone.Visible = true;
                dateTimePicker1.Visible = false;
            }

            // Loading and read-only fields return here, after the visibility swap, so the display
            // still matches the checkbox.
            if (m_pAuxRecord == null) return;

            if (!m_pAuxRecord.get_CanUpdate(m_iIndex)) return;

            if (chkDateOn.Checked)
            {
                DateTime dt = dateTimePicker1.Value;
                // The picker's date goes through JobUtilities.ConvertTimeToMidday before it is
                // stored.
                m_pAuxRecord.set_Data(m_iIndex, JobUtilities.ConvertTimeToMidday(dt));
            }
            else
            {
                // Unticking stores Constants.NullDate rather than DBNull, and SetPropertyValue
                // reads that back as no date.
                m_pAuxRecord.set_Data(m_iIndex, Constants.NullDate);
            }
            // The event argument is true when the box is unticked, telling listeners that the
            // value is now empty.
            if (this.PropertyUpdated != null)
                this.PropertyUpdated(this, new ExtPropChangedArgs(!chkDateOn.Checked));
        }

        private void dateTimePicker1_ValueChanged(object sender, EventArgs e)
        {
            if (m_pAuxRecord == null) return;

            if (!m_pAuxRecord.get_CanUpdate(m_iIndex)) return;

            if (chkDateOn.Checked)
            {
                DateTime dt = dateTimePicker1.Value;
                m_pAuxRecord.set_Data(m_iIndex, JobUtilities.ConvertTimeToMidday(dt));
            }
            else
            {
                // While the box is unticked, any picker change keeps the stored value at
                // Constants.NullDate.
                m_pAuxRecord.set_Data(m_iIndex, Constants.NullDate);
            }

            if (this.PropertyUpdated != null)
                this.PropertyUpdated(this, new ExtPropChangedArgs(!chkDateOn.Checked));
        }
    }
}
