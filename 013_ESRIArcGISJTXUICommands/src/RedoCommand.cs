/*
 * Menu command that passes redo to the current view panel and is enabled exactly when that panel
 * reports it can redo.
 */
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class RedoCommand : BaseCommand
	{
    public RedoCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.RedoCommand";
			m_strCaption = Resources.CaptionRedo;
			m_strToolTip = Resources.TipRedo;
      m_bEnabled = false;
      SetIcon(Resources.redo);
		}

    public override void OnClick()
    {
      m_pApplication.CurrentView.ViewPanel.Redo();
    }

    public override bool Enabled
    {
      get
      {
        return m_pApplication.CurrentView.ViewPanel.CanRedo;
      }
    }
  }
}
