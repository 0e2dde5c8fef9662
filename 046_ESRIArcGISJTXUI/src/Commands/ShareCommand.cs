/*
 * Toolbar command that packages the selected configuration objects into a workflow package and
 * either saves it locally or uploads it to the portal. OnClick shows the share dialog and builds
 * the package at the path that dialog supplies. A local save then shows where the file went, while
 * an upload goes through UploadPackage, which adds the portal item, optionally shares it with
 * groups and reports the result. Enabled requires at least one selection and every selection to be
 * serializable, which OnClick relies on when it reads SelectedObjects[0].
 */
using ESRI.ArcGIS.JTXUI.Properties;
using System;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.PublishToArcGISOnline;
using ESRI.ArcGIS.PublishToArcGISOnline.Forms;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	class ShareCommand : IJTXToolbarButton
	{
		#region Members

        private IJTXConfigManagerApplication m_configApp;
		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
            // The database comes from the first selected object and is used only for the status
            // log entries written at each stage.
            IJTXDatabase database = m_configApp.GetDatabaseForCurrentObject(m_configApp.SelectedObjects[0]).Database;

            database.LogMessage(
               (int)esriJTXMessageType.esriJTXMessageTypeInformation,
               (int)esriJTXMessageCode.esriJTXMessageCode_STATUS_CHANGE,
               "Displaying the share dialog");

			frmSharePackage shareDlg = new frmSharePackage(m_configApp.SelectedObjects[0].Text);
            DialogResult result = shareDlg.ShowDialog((IWin32Window)this.m_configApp.ParentWindow);
            if (result != DialogResult.OK)
                return;

            string outputPath = null;
            // The parent window handle is converted to an int for the native progress dialog.
            int hwnd = ((IWin32Window)this.m_configApp.ParentWindow).Handle.ToInt32();

            IProgressDialog2 progressDialog = CreateProgressDialog(hwnd);
            try
            {
                //create the package
                shareDlg.Description.PackageType = PACKAGE_TYPE;
                outputPath = shareDlg.Description.Path;

                database.LogMessage(
                   (int)esriJTXMessageType.esriJTXMessageTypeInformation,
                   (int)esriJTXMessageCode.esriJTXMessageCode_STATUS_CHANGE,
                   "Creating workflow package");

                ((IStepProgressor)progressDialog).Message = Resources.CreatingWorkflowPackage;
                // Package info from the form is embedded only for a local save; for an upload,
                // description stays null and the same details go to the portal as item fields.
                string description = null;
                //if we are not uploading, then use the package information that was entered on the form
                if (!shareDlg.IsUpload)
                    description = shareDlg.Description.GetItemInfo();

                WorkflowManagerPackage package = new WorkflowManagerPackage();
                package.Create(outputPath, this.m_configApp.SelectedObjects, description);

                database.LogMessage(
                   (int)esriJTXMessageType.esriJTXMessageTypeInformation,
                   (int)esriJTXMessageCode.esriJTXMessageCode_STATUS_CHANGE,
                   "Done creating workflow package");

                //share the package if it should be shared
                if (shareDlg.IsUpload)
                {
                    //upload the package
                    string portalName = ServiceUtilities.GetPortalName();
                    ((IStepProgressor)progressDialog).Message = string.Format(Resources.SharingWorkflowPackage, portalName);
                    ((IStepProgressor)progressDialog).Step();

                    database.LogMessage(
                       (int)esriJTXMessageType.esriJTXMessageTypeInformation,
                       (int)esriJTXMessageCode.esriJTXMessageCode_STATUS_CHANGE,
                       "Uploading workflow package");

                    // UploadPackage shows its own success or failure messages and catches its own
                    // exceptions, so the following log line is written even when the upload failed
                    // or was declined.
                    UploadPackage(outputPath, shareDlg.Description, progressDialog);

                    database.LogMessage(
                       (int)esriJTXMessageType.esriJTXMessageTypeInformation,
                       (int)esriJTXMessageCode.esriJTXMessageCode_STATUS_CHANGE,
                       "Done uploading workflow package");
                }
                else
                {
                    if (null != progressDialog)
                        progressDialog.HideDialog();

                    frmPackageCreated packageCreatedDlg = new frmPackageCreated(outputPath);
                    packageCreatedDlg.ShowDialog(shareDlg);
                }

            }
            finally
            {
                //delete file if we uploaded it
                if (shareDlg.IsUpload && null != outputPath)
                {
                    // Only an uploaded package file is deleted, and this also runs after an
                    // exception during creation or upload; a locally saved package is kept. A null
                    // outputPath means the failure came before the path was read.
                    if (File.Exists(outputPath))
                        File.Delete(outputPath);
                }
                // HideDialog may already have run in the local-save branch or in UploadPackage;
                // calling it here covers every exit path.
                if (null != progressDialog)
                    progressDialog.HideDialog();
            }
		}

		public void Attach(object initData)
		{
			this.m_configApp = initData as IJTXConfigManagerApplication;
		}

		public string Name
		{
			get { return "ShareCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.ShareCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.ShareTooltip; }
		}

		public bool Enabled
		{
			get
			{
				if (this.m_configApp.SelectedObjects.Count == 0)
					return false;

				foreach (IJTXConfigObject obj in this.m_configApp.SelectedObjects)
				{
					if (!(obj is IJTXConfigObjectSerialize))
						return false;

					if (!((IJTXConfigObjectSerialize)obj).Serializable)
						return false;
				}

				return true;
			}
		}

		public bool Visible
		{
			get { return true; }
		}

		public System.Drawing.Image Icon
		{
			get { return null; }
		}

		#endregion

		private void UploadPackage(string strFilename, PackageDescription pDescription, IProgressDialog2 pProgressDialog)
		{
			// portalName starts as "?" so the outer error message still has a value when the
			// failure comes before the portal name is fetched.
			string portalName = "?";
			try 
			{
				Content content = new Content();
                string username = "";
                string token = "";
                int hwnd = ((IWin32Window)this.m_configApp.ParentWindow).Handle.ToInt32();
                // The username and token filled in here are passed to both AddItem and ShareItem.
                SystemUtilities.GetUsernameAndToken(ref username, ref token, hwnd);
				portalName = ServiceUtilities.GetPortalName();
				string caption = string.Format(Resources.UploadToAGOL, portalName);
				string itemid = "";
				try 
				{
                    // The first AddItem call passes false in the boolean position after Tags; the
                    // retry below is identical except that this argument is true.
                    itemid = content.AddItem(pDescription.Name, pDescription.Name,
							pDescription.Description, "", null, 
							null, pDescription.PackageType, "", 
                            pDescription.Tags, null, false, pDescription.Credits,
                            pDescription.Summary, pDescription.Constraints,
						username, token, strFilename);
				}
				catch (System.Exception e) 
				{
					// On ItemExistsException the user is asked whether to repeat the add with that
					// argument set to true; answering No returns with no message, and OnClick
					// hides the progress dialog.
					if (e is ItemExistsException)
					{
                        if (MessageBox.Show(string.Format(Resources.ItemExistsMessage, pDescription.Name),
                            Resources.ItemExists, MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.Yes)
						{
                            itemid = content.AddItem(pDescription.Name, pDescription.Name,
                                pDescription.Description, "", null,
                                null, pDescription.PackageType, "",
                                pDescription.Tags, null, true, pDescription.Credits,
                                pDescription.Summary, pDescription.Constraints,
                                username, token, strFilename);
						}
						else
						{
							return;
						}
					}
					else if (e.InnerException is FileNotFoundException) 
					{
						// The missing file is reported here and itemid stays empty, so the generic
						// upload error below is shown as well.
						MessageBox.Show(string.Format(Resources.FileNotFound, strFilename), caption, MessageBoxButtons.OK, MessageBoxIcon.Error);
					}
					else 
					{
						// Any other failure is rethrown to the outer catch, which shows it
						// together with the exception message.
						throw;
					}
				}

				if (itemid != "") 
				{
					bool blnGroupEveryone = false;
					// The group "everyone" is removed from the description's list and passed as a
					// separate flag; Groups {"everyone","Editors"} gives flag true and group
					// string "Editors".
					if (pDescription.Groups != null && pDescription.Groups.Contains("everyone"))
					{
						blnGroupEveryone = true;
						pDescription.Groups.Remove("everyone");
					}
					// Sharing happens only with at least one named group or the everyone flag set;
					// a null Groups leaves the flag false, so ConvertToString never receives null,
					// and with only everyone chosen the group string is empty.
					if ((pDescription.Groups != null && pDescription.Groups.Count > 0) || blnGroupEveryone)
					{
						content.ShareItem(blnGroupEveryone, ConvertToString(pDescription.Groups), username, null, itemid, token);
					}
					if (null != pProgressDialog)
						pProgressDialog.HideDialog();

					MessageBox.Show(string.Format(Resources.AGOLUploadComplete, portalName), caption);
				}
				else 
				{
					MessageBox.Show(string.Format(Resources.ErrorUploadingAGOLItem, portalName), caption, MessageBoxButtons.OK, MessageBoxIcon.Error);
				}
			}
			catch (System.Exception e) 
			{
				MessageBox.Show(string.Format(Resources.ErrorUploadingAGOLItem + ": " + e.Message, portalName), string.Format(Resources.UploadToAGOL, portalName), MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		/// <summary>
		/// Joins the names with commas and no spaces: {"A","B"} gives "A,B", and an empty list
		/// gives an empty string.
		/// </summary>
		private string ConvertToString(System.Collections.Generic.List<string> input)
		{
			System.Text.StringBuilder sb = new System.Text.StringBuilder();
			foreach (string s in input)
			{
				if (sb.Length > 0)
					sb.Append(",");
				sb.Append(s);
			}
			return sb.ToString();
		}

		/// <summary>
		/// Creates the progress dialog owned by hwnd, with no animation and a step range of 0 to 2
		/// in steps of 1; OnClick steps it once before uploading, moving it to 1.
		/// </summary>
		private IProgressDialog2 CreateProgressDialog(int hwnd)
		{
			IProgressDialogFactory progressDlgFact = new ProgressDialogFactoryClass();
			IProgressDialog2 pProgressDialog = (progressDlgFact.Create(null, hwnd) as IProgressDialog2);
			IStepProgressor pStepProgessor = (pProgressDialog as IStepProgressor);
			pProgressDialog.Animation = 0;
			pProgressDialog.Title = Resources.CreatingWorkflowPackage;
			pStepProgessor.MinRange = 0;
			pStepProgessor.MaxRange = 2;
			pStepProgessor.StepValue = 1;
			pStepProgessor.Position = 0;

			return pProgressDialog;
		}

        /// <summary>
        /// Package type written into the share dialog's description before the package is built,
        /// and passed to AddItem as the item type.
        /// </summary>
        private const string PACKAGE_TYPE = "Workflow Manager Package";
	}
}
