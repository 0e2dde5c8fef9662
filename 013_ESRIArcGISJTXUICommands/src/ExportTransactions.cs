/*
 * Menu command that shows a warning and then opens the transaction export prompt for the current
 * database. It is enabled whenever the user holds the export-transactions privilege.
 */
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class ExportTransactions : BaseCommand
  {
    public ExportTransactions()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.ExportTransactions";
      m_strCaption = Resources.CaptionExportTransactions;
      m_strToolTip = Resources.CaptionExportTransactions;
    }
    
    public override void OnClick()
    {
      MessageBox.Show(Resources.WarningExportTransactions, Resources.CaptionExportTransactions, MessageBoxButtons.OK, MessageBoxIcon.Warning);

      promptExportTransactions p = new promptExportTransactions(m_pApplication.CurrentDatabase);
      p.ShowDialog();
    }

    public override bool Enabled
    {
      get
      {
        // The privilege list is read again each time the enabled state is asked for, rather than
        // cached in Attach.
        return ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_CAN_EXPORT_TRANSACTIONS);
      }
    }


  }
}
