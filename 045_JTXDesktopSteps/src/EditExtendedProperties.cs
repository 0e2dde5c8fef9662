/*
 * A JTX custom step that shows a dialog of a job's extended properties, optionally limited to the
 * names given as "Property" arguments, and returns 1 when the user confirms with OK, otherwise 0.
 * OnCreate has to run before Execute: it stores the database that Execute uses for logging and job
 * lookup, and it moves the process working directory to the install's Bin folder, recording the
 * original so that Execute can restore it after the dialog closes. InvokeEditor edits the step's
 * arguments in a separate editor form, and uses the active database when OnCreate has not supplied
 * one.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;

using Microsoft.Win32;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;

using JTXDesktopSteps.EditorForms;
using JTXDesktopSteps.Properties;

namespace JTXDesktopSteps
{
	[Guid("c506cb3d-efe8-4dd2-8178-7113a18155b1")]
	public class EditExtendedProperties : ESRI.ArcGIS.JTX.IJTXCustomStep
	{
		#region Registration
		/// <summary>
		/// Run during COM registration and unregistration so that the class is added to or removed
		/// from the JTX custom step registry key.
		/// </summary>
		[ComRegisterFunction()]
		private static void Reg(string regKey) { JTXUtilities.RegisterJTXCustomStep(regKey); }
		[ComUnregisterFunction()]
		private static void Unreg(string regKey) { JTXUtilities.UnregisterJTXCustomStep(regKey); }
		#endregion Registration

		#region IJTXCustomStep Implementation
		public string ArgumentDescriptions
		{
			get 
			{
				return string.Format(TextUtilities.FormatArgDescription(Resources.ArgEditExtProps), "Property");
			}
		}

		public int Execute(int jobID, int stepID, ref object[] argv,
		   ref ESRI.ArcGIS.JTX.IJTXCustomStepFeedback ipFeedback)
		{
			m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::Execute starting, working directory is: " + Directory.GetCurrentDirectory());

			IJTXJobManager ipJobManager = m_ipDatabase.JobManager;
			IJTXJob ipJob = ipJobManager.GetJob(jobID);
			
			//Get restricted properties, if any were specified
			string[] restrictedProps;
			// When no names come back, restrictedProps stays null and a null set is passed to the
			// subpanel. The HashSet also drops duplicate names.
			StepUtilities.GetArguments(ref argv, "Property", true, out restrictedProps);
			HashSet<string> showProps = (restrictedProps != null) ? new HashSet<string>(restrictedProps) : null;

			// A missing job is only left unlogged; the dialog is still shown with the null job.
			if (ipJob != null)
			{
				m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::Execute Retrieved Job " + ipJob.Name + " using the passed in ID " + jobID);

			}

			IJTXApplication ipApp = JTXApplication.GetInstance();
			// If no JTX application instance exists, an ArcMap application built from the stored
			// database is used, and it may also be null.
			if (ipApp == null)
			{
				m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::Execute JTXApplication GetInstance returned null");
				ipApp = JTXArcMapApplication.GetInstance(m_ipDatabase);
				m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::Execute Fell back on alternative application: " + (ipApp == null ? "<null>" : "<ArcMapApplicationInstance>"));
			}
			else
			{
				m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::Execute retrieved JTXApplication instance");
			}

			// ensure cache is initialized
			if (!ConfigurationCache.IsInitialized)
				ConfigurationCache.InitializeCache(m_ipDatabase);

			FrmShowExtPropSubpanel extPropSubpanel = new FrmShowExtPropSubpanel();
			extPropSubpanel.Attach(ipApp);
			int nRetVal = 0;
			extPropSubpanel.RestrictProperties(showProps);

			// Only an OK result counts as success (1); any other dialog result leaves 0.
			if (extPropSubpanel.ShowDialog(ipJob) == DialogResult.OK)
				nRetVal = 1;

			// The directory is restored only if OnCreate changed it, and the flag is cleared so
			// that a later Execute does not restore it again without a new OnCreate.
			if (m_bRestoreWorkingDir)
			{
				Directory.SetCurrentDirectory(m_strOrigWorkingDir);
				System.Environment.CurrentDirectory = m_strOrigWorkingDir;
				m_bRestoreWorkingDir = false;
			}
			
			return nRetVal;
		}

		public object[] InvokeEditor(int hWndParent, object[] argsIn)
		{
			// if database is null, get the active database and use that name.
			IJTXDatabase ipDatabase=null;
			if (m_ipDatabase == null)
			{
				IJTXDatabaseManager ipDBManager = new JTXDatabaseManagerClass();
				ipDatabase = ipDBManager.GetActiveDatabase( false );
			}
			else
			{
				ipDatabase = m_ipDatabase;
			}

			// Instantiate and invoke the editor.
			ExtPropsArgEditor editor = new ExtPropsArgEditor(ipDatabase);
			object[] outArgs;
			// On cancel, the incoming arguments are returned unchanged.
			return (editor.ShowDialog(argsIn, out outArgs) == System.Windows.Forms.DialogResult.OK) ? outArgs : argsIn;
		}

		public void OnCreate(IJTXDatabase ipDatabase)
		{
			m_ipDatabase = ipDatabase;
			if (m_ipDatabase != null)
			{
				m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::OnCreate saved the database");
				// To work properly with certain JTX forms, the working directory must be set to %JTXHOME%\bin
				// If the current directory is not already this, change it.
				m_strOrigWorkingDir = Directory.GetCurrentDirectory();
				m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::OnCreate Original working directory is: " + m_strOrigWorkingDir);
				
				// If the JTX key is absent, the working directory is left alone and no restore is
				// scheduled.
				RegistryKey jtxKey = Registry.LocalMachine.OpenSubKey(Constants.LOCALMACHINE_JTX_KEY);
				if (jtxKey != null)
				{
					string strInstallDir = (string)jtxKey.GetValue(Constants.INSTALLDIR_KEY);
					string strDesiredDir = Path.Combine(strInstallDir, "Bin");

					m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::OnCreate Install dir is: " + strInstallDir + ", New working dir is: " + strDesiredDir);
					try
					{
						// If setting the directory throws, the error is swallowed and
						// m_bRestoreWorkingDir stays false, so Execute will not touch the
						// directory.
						Directory.SetCurrentDirectory(strDesiredDir);
						System.Environment.CurrentDirectory = strDesiredDir;
						m_bRestoreWorkingDir = true;
						m_ipDatabase.LogMessage((int)esriJTXPriorityLevel.esriJTXPriorityVerbose, 1000, "ShowExtProps::OnCreate Successfully set the new working directory");
					}
					catch (Exception) { }
				}
			}
		}

		public bool ValidateArguments(ref object[] argv)
		{
			// "Property" is the only argument name accepted; an argument with any other name fails
			// validation.
			return StepUtilities.AreArgumentNamesValid(ref argv, new string[] { "Property" });
		}
		#endregion IJTXCustomStep Implementation

		#region Variables
		private IJTXDatabase m_ipDatabase = null;
		private string m_strOrigWorkingDir = null;
		private bool m_bRestoreWorkingDir = false;
		#endregion Variables
	}
}
