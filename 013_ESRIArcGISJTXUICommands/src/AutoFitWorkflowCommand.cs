/*
 * Toolbar toggle for the shared AutoFitWorkflow setting held in ConfigurationCache: each click
 * flips it, and Checked reads the same value, so the button's pressed state always matches the
 * setting.
 */
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    class AutoFitWorkflowCommand : BaseCommand, IJTXToolbarStateButton
    {
        public AutoFitWorkflowCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.Commands.AutoFitWorkflowCommand";
            m_strCaption = Properties.Resources.CaptionAutoFitWorkflow;
            m_strToolTip = Properties.Resources.TipAutoFitWorkflow;

            SetIcon(Properties.Resources.ZoomToFullExtentB16);
        }
        public override void OnClick()
        {
            // The value lives in ConfigurationCache rather than in this command.
            ConfigurationCache.AutoFitWorkflow = !ConfigurationCache.AutoFitWorkflow;
        }
        public override bool Enabled
        {
            get
            {
                return true;
            }
        }
        public bool Checked
        {
            get { return ConfigurationCache.AutoFitWorkflow; }
        }
    }
}
