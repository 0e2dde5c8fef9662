/*
 * Menu command with no icon that shows the About dialog modally; it defines no enabled logic of
 * its own.
 */
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class HelpAboutCommand : BaseCommand
  {
    public HelpAboutCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.HelpAboutCommand";
      m_strCaption = Resources.CaptionAbout;
      m_strToolTip = Resources.CaptionAbout;
      SetIcon(null);
    }

    public override void OnClick()
    {
      frmAbout frm = new frmAbout();
      frm.ShowDialog();
    }
  }
}
