using System;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXUI
{
	public delegate void ShutdownCallbackHandler();

	/// <summary>
	/// Watches the workflow extension licence of a program (the desktop client, the configuration
	/// manager). On each tick it checks that the extension is still checked out and, when it is
	/// not, tries to check it out again. Once the licence has been missing at every check for an
	/// hour (the failed checks times the interval), it stops and raises ShutdownCallback.
	/// </summary>
	public class LicenseTimer : System.Windows.Forms.Timer
	{
		private const int MaxMissingMilliseconds = 60 * 60 * 1000;
		private int m_iFailedChecks = 0;

		public event ShutdownCallbackHandler ShutdownCallback;

		protected override void OnTick(EventArgs e)
		{
			base.OnTick(e);
			if (IsLicensed())
			{
				m_iFailedChecks = 0;
				return;
			}
			m_iFailedChecks++;
			if ((long)m_iFailedChecks * Interval >= MaxMissingMilliseconds)
			{
				Enabled = false;
				if (ShutdownCallback != null)
					ShutdownCallback();
			}
		}

		private static bool IsLicensed()
		{
			try
			{
				IAoInitialize ipAoInitialize = new AoInitializeClass();
				return ipAoInitialize.IsExtensionCheckedOut(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX) ||
					ipAoInitialize.CheckOutExtension(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX) == esriLicenseStatus.esriLicenseCheckedOut;
			}
			catch (Exception)
			{
				return false;
			}
		}
	}
}
