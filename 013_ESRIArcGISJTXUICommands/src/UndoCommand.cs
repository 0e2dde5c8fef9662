/*
 * Toolbar command that undoes the last change in the current view panel; it is enabled whenever
 * that panel reports CanUndo.
 */
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Represents the undo command
	/// </summary>
	internal class UndoCommand : BaseCommand 
	{
		#region Constructor
		public UndoCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.UndoCommand";
			m_strCaption = Properties.Resources.CaptionUndo;
			m_strToolTip = Properties.Resources.TipUndo;
			m_bEnabled = false;

            SetIcon(Properties.Resources.undo);
        }
		#endregion

		#region Overridden Methods
		public override void OnClick()
		{
			// Delegates entirely to the view panel, with no error handling here, so any exception
			// reaches the caller.
			m_pApplication.CurrentView.ViewPanel.Undo();
		}
		public override bool Enabled
		{
			get
			{
				return m_pApplication.CurrentView.ViewPanel.CanUndo;
			}
		}
		#endregion
	}
}
