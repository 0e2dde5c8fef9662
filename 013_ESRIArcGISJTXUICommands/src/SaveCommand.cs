using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Command used to save
    /// </summary>
    internal class SaveCommand : BaseCommand
    {
        #region Constructor
        /// <summary>
        /// Initializes a new instance of the SaveCommand class.
        /// </summary>
        public SaveCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.Commands.SaveCommand";
            m_strCaption = Properties.Resources.CaptionSave;
            m_strToolTip = Properties.Resources.TipSave;
            m_bEnabled = false;
            SetIcon(Properties.Resources.save);
        }
        #endregion

        #region ITransactionCommand Members

        public override void OnClick()
        {

            try
            {
                // Only the current view panel is saved. Any exception message is shown to the
                // user, not thrown.
                m_pApplication.CurrentView.ViewPanel.Save();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Properties.Resources.ErrorSaving, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            }
        }

        /// <summary>
        /// Enabled when the current view panel can save.
        /// </summary>
        public override bool Enabled
        {
            get
            {
                // Tracks the panel's own CanSave, so the false set in the constructor has no
                // effect here.
                return m_pApplication.CurrentView.ViewPanel.CanSave ;

            }
        }

        #endregion
    }
}
