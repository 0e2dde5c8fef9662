/*
 * Backs a pooling panel for publishing a service: five text editors hold the minimum and maximum
 * instance counts and the usage, wait and idle timeouts. The overwrite Attach fills those editors
 * from an existing service's configuration. ValidateProperties checks the typed text and shows an
 * error box at the first bad value. SetProperties then reads the values back through the int
 * properties and writes them, with a fixed cleanup timeout, into a server property set. Call
 * ValidateProperties before SetProperties, since the properties fall back to defaults or zero
 * instead of failing.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.Server;
using ESRI.ArcGIS.GISClient;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
	public partial class PoolingControl : UserControl, IJTXPublishServicePanel, IJTXPublishServiceOverwritePanel
	{
        /// <summary>
        /// Set by the three-argument Attach.
        /// </summary>
        private IAGSServerConnectionName m_ipServerName;
        private IJTXDatabase m_ipDatabase;
        private string m_strServiceName = "";

		public PoolingControl()
		{
			InitializeComponent();
		}

        /// <summary>
        /// Returns 1 when the box is empty; text that does not parse gives 0, because int.TryParse
        /// sets its out value to zero on failure (for example, "abc" gives 0, not 1).
        /// </summary>
        public int MinInstances
        {
            get
            {
                int iOut = 1;
                if (!String.IsNullOrEmpty(txt_MinInstances.Text))
                {
                    int.TryParse(txt_MinInstances.Text, out iOut);
                }
                return iOut;
            }
        }

        /// <summary>
        /// Returns 2 when empty; unparsable text gives 0, the same as the minimum.
        /// </summary>
        public int MaxInstances
        {
            get
            {
                int iOut = 2;
                if (!String.IsNullOrEmpty(txt_MaxInstances.Text))
                {
                    int.TryParse( txt_MaxInstances.Text , out iOut);
                }
                return iOut;
            }
        }

        /// <summary>
        /// Returns 600 when empty and 0 for unparsable text.
        /// </summary>
        public int UsageTimeout
        {
            get
            {
                int iOut = 600;
                if (!String.IsNullOrEmpty(txt_UsageTimeout.Text))
                {
                    int.TryParse(txt_UsageTimeout.Text, out iOut);
                }
                return iOut;
            }
        }

        /// <summary>
        /// Returns 60 when empty and 0 for unparsable text.
        /// </summary>
        public int WaitTimeout
        {
            get
            {
                int iOut = 60;
                if (!String.IsNullOrEmpty(txt_WaitTimeout.Text))
                {
                    int.TryParse(txt_WaitTimeout.Text, out iOut);
                }
                return iOut;
            }
        }

        /// <summary>
        /// Returns 0 both when empty and when unparsable, so those two cases cannot be told apart
        /// here.
        /// </summary>
        public int IdleTimeout
        {
            get
            {
                int iOut = 0;
                if (!String.IsNullOrEmpty(txt_IdleTimeout.Text))
                {
                    int.TryParse(txt_IdleTimeout.Text, out iOut);
                }
                return iOut;
            }
        }

        /// <summary>
        /// Has no editor; SetProperties always writes 30.
        /// </summary>
        public int CleanupTimeout
        {
            get
            {
                return 30;
            }
        }

        #region IJTXPublishServicePanel Members

        /// <summary>
        /// Only stores the database, service name and server connection; nothing is checked or
        /// loaded here.
        /// </summary>
        public void Attach(IJTXDatabase ipDB, string strServiceName, IAGSServerConnectionName ipServerConnectionName)
        {
            m_ipDatabase = ipDB;
            m_ipServerName = ipServerConnectionName;
            m_strServiceName = strServiceName;
        }

        /// <summary>
        /// Checks run in a fixed order: min, max, min not above max, then the usage, wait and idle
        /// timeouts, and the method stops at the first failure. Unlike the properties, empty text
        /// fails here. Zero passes but negatives do not. For example, min 3 and max 2 pass the
        /// first two checks and then show the invalid-minimum message.
        /// </summary>
        public bool ValidateProperties()
        {
            int min = 0;
            int max = 0;
            if (String.IsNullOrEmpty(txt_MinInstances.Text) || !int.TryParse(txt_MinInstances.Text, out min) || min < 0)
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceInvalidMinInstances, ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            if (String.IsNullOrEmpty(txt_MaxInstances.Text) || !int.TryParse(txt_MaxInstances.Text, out max) || max < 0)
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceInvalidMaxInstances, ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            // An inverted range reuses the invalid-minimum message rather than a message of its
            // own.
            if (min > max)
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceInvalidMinInstances, ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            int value = 0;      //Works for all of these
            if (String.IsNullOrEmpty(txt_UsageTimeout.Text) || !int.TryParse(txt_UsageTimeout.Text, out value) || value < 0)
            {
                System.Windows.Forms.MessageBox.Show(String.Format(ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceInvalidTimeout, ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceUsageTimeout), ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            // Reset so that a value left from the previous timeout check plays no part in the next
            // one.
            value = 0;
            if (String.IsNullOrEmpty(txt_WaitTimeout.Text) || !int.TryParse(txt_WaitTimeout.Text, out value) || value < 0)
            {
                System.Windows.Forms.MessageBox.Show(String.Format(ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceInvalidTimeout, ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceWaitTimeout), ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            value = 0;
            if (String.IsNullOrEmpty(txt_IdleTimeout.Text) || !int.TryParse(txt_IdleTimeout.Text, out value) || value < 0)
            {
                System.Windows.Forms.MessageBox.Show(String.Format(ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceInvalidTimeout, ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceIdleTimeout), ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return false;
            }
            return true;
            
        }

        public string PanelName
        {
            get { return ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceEditorPanelPooling; }
        }

        /// <summary>
        /// Each value is stored as a string under its constant key. Values come from the
        /// properties, so unvalidated text lands as a default or 0.
        /// </summary>
        public void SetProperties(IPropertySet ipServerProps)
        {
            ipServerProps.SetProperty(JTX.CommonUtilities.Constants.JTXSO_SERVICE_MININSTANCES, MinInstances.ToString());
            ipServerProps.SetProperty(JTX.CommonUtilities.Constants.JTXSO_SERVICE_MAXINSTANCES, MaxInstances.ToString());
            ipServerProps.SetProperty(JTX.CommonUtilities.Constants.JTXSO_SERVICE_USAGETIMEOUT, UsageTimeout.ToString());
            ipServerProps.SetProperty(JTX.CommonUtilities.Constants.JTXSO_SERVICE_WAITTIMEOUT, WaitTimeout.ToString());
            ipServerProps.SetProperty(JTX.CommonUtilities.Constants.JTXSO_SERVICE_IDLETIMEOUT, IdleTimeout.ToString());
            ipServerProps.SetProperty(JTX.CommonUtilities.Constants.JTXSO_SERVICE_CLEANUPTIMEOUT, CleanupTimeout.ToString());
        }

        #endregion

        #region IJTXPublishServiceOverwritePanel Members

        /// <summary>
        /// Copies the existing service's pool settings into the editors so they can be changed
        /// before overwriting. If the cast or any read throws, the exception is swallowed. Editors
        /// assigned before the failure keep their new text, and the rest keep what they had.
        /// </summary>
        public void Attach(IServerObjectConfiguration pExistingService)
        {
            try
            {
                IServerObjectConfiguration5 exist = (IServerObjectConfiguration5)pExistingService;
                
                txt_MinInstances.Text = exist.MinInstances.ToString();
                txt_MaxInstances.Text= exist.MaxInstances.ToString();
                txt_UsageTimeout.Text= exist.UsageTimeout.ToString();
                txt_WaitTimeout.Text= exist.WaitTimeout.ToString();
                txt_IdleTimeout.Text= exist.IdleTimeout.ToString();
            }
            catch (Exception)
            {
            }

        }

        #endregion
    }
}
