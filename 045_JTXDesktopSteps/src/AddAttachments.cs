/*
 * Runs as a custom workflow step that lets the user pick files and a storage type in a dialog,
 * then adds each file to the job and logs one AddAttachment action per file. OnCreate must run
 * before Execute, because Execute reads the database it stores. The step takes no arguments.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.Framework;

namespace JTXDesktopSteps
{
	[Guid("BCA9A98B-0666-4C1C-A238-FE98B12E7845")]
	public class AddAttachments : IJTXCustomStep
	{
		#region Registration
		[ComRegisterFunction()]
		private static void Reg(string regKey)
		{
			JTXUtilities.RegisterJTXCustomStep(regKey);
		}
		[ComUnregisterFunction()]
		private static void Unreg(string regKey)
		{
			JTXUtilities.UnregisterJTXCustomStep(regKey);
		}
		#endregion

		/// <summary>
		/// Set only by OnCreate; Execute uses it to reach the job manager.
		/// </summary>
		IJTXDatabase m_ipDatabase = null;	//IJTXDatabaseConnection.

		# region IJTXCustomStep Members

		public string ArgumentDescriptions
		{
			get { return Properties.Resources.StepTakesNoArgs; }
		}

		/// <summary>
		/// Returns 1 once every chosen attachment is added and logged; returns 0 for any other
		/// dialog result, and then nothing changes. argv and ipFeedback are not read.
		/// </summary>
		public int Execute(int jobID, int stepID, ref object[] argv, ref IJTXCustomStepFeedback ipFeedback)
		{
			IJTXJobManager jobMgr = m_ipDatabase.JobManager;

			//Get the job.
			IJTXJob2 job = jobMgr.GetJob(jobID) as IJTXJob2;

			SelectAttachmentTypeForm frmType = new SelectAttachmentTypeForm();
			if (frmType.ShowDialog() == DialogResult.OK)
			{
				jtxFileStorageType storageType = frmType.StorageType;
				string[] attachments = frmType.Attachments;
				foreach(string attachment in attachments)
				{
					job.AddAttachment(attachment, storageType, "");

					//Log the job Action.
					IJTXActivityType mpTyp = ConfigurationCache.GetActivityTypeNames()["AddAttachment"];
					IPropertySet mp = new PropertySetClass();
					if(storageType == jtxFileStorageType.jtxFileLink)
					{
						mp.SetProperty("[ATTACHMENT]", Properties.Resources.AsLink);
					}
					else if(storageType == jtxFileStorageType.jtxURL)
					{
						mp.SetProperty("[ATTACHMENT]", Properties.Resources.AsURL);
					}
					else
					{
						mp.SetProperty("[ATTACHMENT]", Properties.Resources.InDB);
					}
					job.LogJobAction(mpTyp, mp, null);
				}
				return 1;
			}
			return 0;
		}

		public object[] InvokeEditor(int hWndParent, object[] argsIn)
		{
			// This step has no arguments.
			throw new NotImplementedException(Properties.Resources.NoStepArgEditor);
		}

		public void OnCreate(IJTXDatabase ipDatabase)
		{
			//store away the database.
			m_ipDatabase = ipDatabase;
		}

		public bool ValidateArguments(ref object[] argv)
		{
			// Always accepts, since the step defines no arguments.
			return true;
		}

		#endregion
	}
}
