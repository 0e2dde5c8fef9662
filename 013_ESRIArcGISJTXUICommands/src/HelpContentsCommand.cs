/*
 * Menu command with no icon that opens help through JTXUtilities.InvokeHelp; it defines no enabled
 * logic of its own.
 */
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class HelpContentsCommand : BaseCommand
  {
    public HelpContentsCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.HelpContentsCommand";
      m_strCaption = Resources.CaptionHelp;
      m_strToolTip = Resources.TipHelp;
      SetIcon(null);
    }

    public override void OnClick()
    {
      JTXUtilities.InvokeHelp();
    }
  }
}
