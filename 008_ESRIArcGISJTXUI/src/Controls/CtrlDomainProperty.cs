/*
 * Shows one coded-value-domain extended property as a dropdown of domain names and writes the
 * chosen code back to the auxiliary record. SetPropertyValue resolves the domain through a static
 * cache shared by all instances. It then fills the list in domain code order and selects the item
 * whose code matches the stored data. The selection handler relies on list position being equal to
 * the domain code index.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Controls
{
    internal partial class CtrlDomainProperty : UserControl, IExtendedPropertyControl
    {
        /// <summary>
        /// Static and shared by every instance, so each domain name is fetched from a workspace
        /// only once. Later calls reuse the cached domain.
        /// </summary>
        private static Dictionary<string, ICodedValueDomain> m_pDomains = new Dictionary<string, ICodedValueDomain>();

        private IWorkspace m_pWorkspace;
        private IJTXAuxRecord m_pAuxRecord;
        private int m_iIndex;
        private ICodedValueDomain m_pDomain;

        public CtrlDomainProperty()
        {
            InitializeComponent();
        }

        #region IExtendedPropertyControl Members

        public event ExtPropUpdatedEventHandler PropertyUpdated;

        public void SetPropertyValue(IWorkspace pWorkspace, IJTXAuxRecord pAuxRecord, int index)
        {
            object pData = pAuxRecord.get_Data(index);

            ICodedValueDomain pCVDomain = null;
            if (m_pDomains.ContainsKey(pAuxRecord.get_Domain(index)))
            {
                pCVDomain = m_pDomains[pAuxRecord.get_Domain(index)];
            }
            else
            {
                // The cast to ICodedValueDomain throws for any other kind of domain. The panel
                // catches that and shows an invalid-property control instead.
                IDomain pDomain = ((IWorkspaceDomains)pWorkspace).get_DomainByName(pAuxRecord.get_Domain(index));
                pCVDomain = (ICodedValueDomain)pDomain;
                m_pDomains.Add(pDomain.Name, pCVDomain);
            }

            m_pAuxRecord = null;
            // Clearing the items also clears the selection, so a stored value that matches no code
            // leaves nothing selected.
            this.ctrlDropdownBase1.cboItems.Items.Clear();
            for (int i = 0; i < pCVDomain.CodeCount; i++)
            {
                this.ctrlDropdownBase1.cboItems.Items.Add(pCVDomain.get_Name(i));
                // Codes and stored data are compared as strings, so a code 3 matches stored data
                // "3". If several codes match, the last one stays selected.
                if (pData != DBNull.Value && pCVDomain.get_Value(i).ToString() == pAuxRecord.get_Data(index).ToString())
                {
                    this.ctrlDropdownBase1.cboItems.SelectedIndex = i;
                }
            }

            bool bEnable = pAuxRecord.get_CanUpdate(index);
            ctrlDropdownBase1.cboItems.Enabled = bEnable;

            string required = "";
            if (pAuxRecord.get_Required(index))
            {
                required = "*";
                ctrlDropdownBase1.lblPropertyName.ForeColor = Color.Blue;
                ctrlDropdownBase1.lblPropertyName.Font = new Font(ctrlDropdownBase1.lblPropertyName.Font, ctrlDropdownBase1.lblPropertyName.Font.Style | FontStyle.Bold);
            }
            ctrlDropdownBase1.lblPropertyName.Text = required + pAuxRecord.get_PropAlias(index);

            // This is assigned after filling the list. Any selection handler fired during a
            // load returns early because m_pAuxRecord is null until here.
            m_pWorkspace = pWorkspace;
            m_pAuxRecord = pAuxRecord;
            m_iIndex = index;
            m_pDomain = pCVDomain;
        }

        public bool PropertyValueIsDefined
        {
            get
            {
                // Any selected item counts as defined, and nothing is selected when no code
                // matched.
                return ctrlDropdownBase1.cboItems.SelectedItem != null;
            }
        }

        public bool IsRequired
        {
            // Valid only after SetPropertyValue has stored the record.
            get { return m_pAuxRecord.get_Required(m_iIndex); }
        }
 
        #endregion

        private void cboItems_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (m_pAuxRecord == null) return;
            if (!m_pAuxRecord.get_CanUpdate(m_iIndex)) return;
            if (m_pDomain == null) return;
            // SelectedIndex is -1 after the list is cleared or while nothing is chosen.
            if (ctrlDropdownBase1.cboItems.SelectedIndex < 0) return;

            // The list index doubles as the domain code index because items were added for i from
            // 0 to CodeCount - 1. Position 2 therefore stores get_Value(2).
            m_pAuxRecord.set_Data(m_iIndex, m_pDomain.get_Value(ctrlDropdownBase1.cboItems.SelectedIndex));

            if (this.PropertyUpdated != null)
                this.PropertyUpdated(this, new ExtPropChangedArgs(ctrlDropdownBase1.cboItems.SelectedItem == null));
        }
    }
}
