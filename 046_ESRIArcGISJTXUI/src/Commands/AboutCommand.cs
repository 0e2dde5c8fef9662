using System.Drawing;
using ESRI.ArcGIS.Framework;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Command handling the opening of the Jtx information form
    /// </summary>
    internal class AboutCommand : IJTXToolbarButton
    {
        #region Members
        // handle on to the application
        private IJTXConfigManagerApplication m_configApp;
        #endregion

        #region IJTXToolbarItem Members

        /// <summary>
        /// The application reference is kept but OnClick does not use it; a non-application
        /// argument leaves it null.
        /// </summary>
        public void Attach(object initData)
        {
            // Initialize the reference to the application
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        /// <summary>
        /// Name of the command for menu checking
        /// </summary>
        public string Name
        {
            // Fixed identifier used for menu checking; it must stay unique among the commands.
            get
            { return "AboutCommand"; }
        }

        /// <summary>
        /// Caption for the Menu or Button
        /// </summary>
        public string Caption
        {
            get
            { return Properties.Resources.AboutCaption; }
        }

        /// <summary>
        /// Tooltip for the Toolbar Button
        /// </summary>
        public string ToolTip
        {
            get
            { return Properties.Resources.AboutTooltip; }
        }

        /// <summary>
        /// This is always enabled
        /// </summary>
        public bool Enabled
        {
            get
            { return true; }
        }

        /// <summary>
        /// Command is always visible
        /// </summary>
        public bool Visible
        {
            get
            { return true; }
        }

        /// <summary>
        /// Icon for the control
        /// </summary>
        public System.Drawing.Image Icon
        {
            // With no icon the button shows only its caption.
            get
            { return null; }
        }

        #endregion

        #region IJTXToolbarButton Members

        /// <summary>
        /// Invoke the click event
        /// </summary>
        public void OnClick()
        {
            // Shown modally, so the caller waits until the About form is closed.
            Forms.frmAbout frm = new Forms.frmAbout();
            frm.ShowDialog();
        }
        #endregion
    }
}
