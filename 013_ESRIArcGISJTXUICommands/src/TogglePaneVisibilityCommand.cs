namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// A simple command for showing and hiding a given pane.
    /// </summary>
    internal class TogglePaneVisibilityCommand : BaseCommand, IJTXToolbarStateButton
    {
        #region Data Members
        private IJTXSubViewControlPane m_pPane;
        #endregion

        #region Constructors
        /// <summary>
        /// Used to show or hide a pane.
        /// </summary>
        /// <param name="pPane"></param>
        public TogglePaneVisibilityCommand(IJTXSubViewControlPane pPane)
        {
            // The pane title becomes the caption and is also placed in the tooltip. It is read
            // once, so a later rename is not reflected.
            string strTitle = pPane.Text;

            m_strName = "ESRI.ArcGIS.JTXUI.Commands.TogglePaneVisibilityCommand";
            m_strCaption = strTitle;
            m_strToolTip = string.Format(Properties.Resources.TipTogglePaneVisibility, strTitle);
            m_pPane = pPane;
        }
        #endregion

        #region Overloaded Methods
        public override void OnClick()
        {
            // Flips the current state, so the command always inverts what Checked reports.
            m_pPane.Visible = !m_pPane.Visible;
        }

        public bool Checked
        {
            get
            {
                // The checked state always mirrors the pane's live visibility.
                return m_pPane.Visible;
            }
        }
        #endregion
    }
}
