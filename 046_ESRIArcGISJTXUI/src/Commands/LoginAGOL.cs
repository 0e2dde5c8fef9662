/*
 * Adds a toolbar button that signs in to the portal through the platform's single sign-on object.
 * The caption is worked out again from the current token each time it is read. With no token it
 * asks the user to sign in; otherwise it names the signed-in user. OnClick asks for a token, with
 * the host window as owner. Any failure is shown in an error box, together with the portal's name,
 * instead of being thrown to the caller.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.SystemUI;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Signs in to the portal through the platform's single sign-on; the caption tells whether someone is signed in.
    /// </summary>
    class LoginAGOL : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "LoginAGOL"; }
        }

        /// <summary>The user signed in to the portal; empty when no one is.</summary>
        private static string SignedInUser
        {
            get
            {
                // An empty token counts as no one signed in, even when a user name comes back.
                string token = "", referer = "", user = "";
                int expiration = 0;
                new ArcGISSingleSignonClass().GetCurrentToken(ref token, ref referer, ref expiration, ref user);
                return string.IsNullOrEmpty(token) ? "" : user;
            }
        }

        public string Caption
        {
            // When someone is signed in, SignedInUser is read twice here, and each read queries
            // the sign-on object again.
            get { return string.IsNullOrEmpty(SignedInUser) ? Resources.AGOLSignin : string.Format(Resources.AGOLSignOut, SignedInUser); }
        }

        public string ToolTip
        {
            get { return Resources.LoginAGOLTip; }
        }

        public bool Enabled
        {
            get { return true; }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        public void OnClick()
        {
            string token = "", referer = "", user = "";
            int expiration = 0;
            int hwnd = ((IWin32Window)m_configApp.ParentWindow).Handle.ToInt32();
            try
            {
                new ArcGISSingleSignonClass().GetToken(hwnd, ref token, ref referer, ref expiration, ref user);
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format(Resources.UnableToConnectAGOL, ServiceUtilities.GetPortalName()) + Environment.NewLine + ex.Message,
                    Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
