/*
 * Runs the licence check in three stages, each ending the check on failure: create the ArcObjects
 * initializer, initialize the default product, then check out the workflow extension if it is not
 * out already. Every failing path shows a message box before returning false, so callers only need
 * the returned bool.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// The configuration manager's licence check, as the desktop client makes it: an Advanced or Standard product
    /// licence is initialized, then the workflow extension is checked out. Every failure shows its message and
    /// returns false.
    /// </summary>
    internal static class Licensing
    {
        /// <summary>
        /// Replaced on each call of LicenseCheck; the last initializer created stays referenced
        /// after the call returns.
        /// </summary>
        private static IAoInitialize m_AoInitialize;

        public static bool LicenseCheck()
        {
            // Any exception while creating the initializer is reported with a Stop icon and ends
            // the check before any licence call is made.
            try
            {
                m_AoInitialize = new AoInitializeClass();
            }
            catch (Exception)
            {
                MessageBox.Show(Resources.UnableToInitialize, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return false;
            }

            try
            {
                esriLicenseProductCode productCode = JTXUtilities.GetDefaultProductCode();
                // Only Advanced and Standard qualify: any other default code is refused before
                // Initialize is tried, and so is one of these two that is not available.
                if ((productCode != esriLicenseProductCode.esriLicenseProductCodeAdvanced && productCode != esriLicenseProductCode.esriLicenseProductCodeStandard)
                    || m_AoInitialize.IsProductCodeAvailable(productCode) != esriLicenseStatus.esriLicenseAvailable)
                {
                    return Fail(Resources.ErrorNotLicensed);
                }

                esriLicenseStatus licenseStatus = m_AoInitialize.Initialize(productCode);
                // Only esriLicenseCheckedOut lets the check go on; each known failure status maps
                // to its own message, and any other status gets the not-licensed message.
                switch (licenseStatus)
                {
                    case esriLicenseStatus.esriLicenseCheckedOut:
                        break;
                    case esriLicenseStatus.esriLicenseNotLicensed:
                        return Fail(Resources.ErrorLicenseInUse);
                    case esriLicenseStatus.esriLicenseUnavailable:
                        return Fail(Resources.ErrorLicenseFailure);
                    case esriLicenseStatus.esriLicenseAlreadyInitialized:
                        return Fail(Resources.ErrorLicenseInitialized);
                    default:
                        return Fail(Resources.ErrorNotLicensed);
                }

                // An extension that is already checked out needs nothing more. Otherwise it must
                // be available for the product code and then be checked out, and both of those
                // failures use the LicenseUnavailable caption.
                if (!m_AoInitialize.IsExtensionCheckedOut(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX))
                {
                    if (m_AoInitialize.IsExtensionCodeAvailable(productCode, esriLicenseExtensionCode.esriLicenseExtensionCodeJTX) != esriLicenseStatus.esriLicenseAvailable)
                        return Fail(Resources.AllLicensesUsed, Resources.LicenseUnavailable);
                    if (m_AoInitialize.CheckOutExtension(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX) != esriLicenseStatus.esriLicenseCheckedOut)
                        return Fail(Resources.UnspecifiedLicenseError, Resources.LicenseUnavailable);
                }
                return true;
            }
            catch (Exception)
            {
                // An exception from any of the product or extension calls is reported the same way
                // as a failed initializer.
                MessageBox.Show(Resources.UnableToInitialize, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Stop);
                return false;
            }
        }

        private static bool Fail(string message)
        {
            return Fail(message, Resources.Error);
        }

        /// <summary>
        /// Always returns false, so a caller can show the message and fail in a single return
        /// Fail(...) statement.
        /// </summary>
        private static bool Fail(string message, string caption)
        {
            MessageBox.Show(message, caption, MessageBoxButtons.OK, MessageBoxIcon.Warning);
            return false;
        }
    }
}
