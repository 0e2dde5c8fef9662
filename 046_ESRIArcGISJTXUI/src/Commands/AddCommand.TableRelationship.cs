using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal partial class AddCommand
    {
        /// <summary>
        /// Adds an extended property table through the relationship dialog, given no relationship yet.
        /// </summary>
        private void AddTableRelationship()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;

            frmTableRel form = new frmTableRel();
            if (form.ShowDialog(m_configApp.GetCurrentDatabase(), null) == DialogResult.OK)
            {
                m_configApp.RefreshObject(selectedObjects[0]);
            }
        }
    }
}
