/*
 * Toolbar command that asks the current view panel to save all of its changes, showing any
 * exception message in a warning box with the save-error caption.
 */
using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Command used to save all
	/// </summary>
	internal class SaveAllCommand : BaseCommand 
	{
		#region Constructor
		/// <summary>
		/// Initializes a new instance of the SaveAllCommand class.
		/// </summary>
		public SaveAllCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.SaveAllCommand";
			m_strCaption = Properties.Resources.CaptionSaveAll;
			m_strToolTip = Properties.Resources.TipSaveAll;
			m_bEnabled = false;
            SetIcon(Properties.Resources.saveall);
        }
		#endregion
		
		#region ITransactionCommand Members

		public override void OnClick()
		{
			try
			{
				m_pApplication.CurrentView.ViewPanel.SaveAll();
			}
			catch(Exception ex)
			{
				MessageBox.Show(ex.Message, Properties.Resources.ErrorSaving, MessageBoxButtons.OK, MessageBoxIcon.Warning);
			}
		}

		public override bool Enabled
		{
			get
			{
				// Always reports enabled, whatever the view or its pending changes; the false set
				// in the constructor has no effect on this getter.
				return true;
			}
		}
		#endregion
	}
}
