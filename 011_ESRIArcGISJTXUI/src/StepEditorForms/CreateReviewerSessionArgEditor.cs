/*
 * Edits the argument list of a workflow step that creates a reviewer session, in a modal Windows
 * Forms dialog. ShowDialog(object[], out object[]) parses the incoming console-style arguments
 * with StepUtilities.GetArgument and GetSessionName, fills the controls, and shows the form.
 * btnOk_Click then validates the controls and rebuilds m_Arguments, which ShowDialog returns as
 * argsOut. Three radio buttons pick where results go: the job's data workspace with a version
 * token, a named data workspace connection with a version from PopulateVersions, or a typed file
 * path. The CheckedChanged handlers keep the enabled and cleared state of the other controls
 * consistent with that choice.
 */
using System;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.ReviewerEngine;
using System.Collections.Generic;

using ESRI.ArcGIS.JTXUI.JTXShared;

namespace ESRI.ArcGIS.JTXUI.StepEditorForms
{
	/// <summary>
	/// The fixed Guid and ClassInterfaceType.None register the form for COM under a stable identity
	/// without generating an automatic class interface.
	/// </summary>
	[System.Runtime.InteropServices.Guid("F2CA813F-8C9E-4E4C-90E7-AEA18ADEC0C8")]
	[System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]

	public class CreateReviewerSessionArgEditor : System.Windows.Forms.Form
	{
		/// <summary>
		/// Used only as keys into m_expectedArgs; the numeric values are never used as argument
		/// positions.
		/// </summary>
		public enum Args
		{
			WMXDW = 0,
			InJobDW = 1,
			ReviewWS = 2,
			SessionName = 3,
			RevWSVersion = 4,
			SessionUserName = 5,
			CheckDuplicateResults = 6,
			DoNotStoreResultsGeometry = 7
		}

		/// <summary>
		/// The member names (DATABASE, SESSION, NONE) are the exact strings written to and read
		/// from the CheckDuplicateResults argument; the combo box shows localized labels instead,
		/// which ShowDialog and btnOk_Click map to and from these names.
		/// </summary>
		public enum ChekcForDuplicateOptions
		{
			DATABASE = 0,
			SESSION = 1,
			NONE = 2
		}

		// Input database
		private IJTXDatabase2 m_ipDatabase;

		// Data arguments
		private List<object> m_Arguments = new List<object>();

		// Expected arguments
		private Dictionary<Args, string> m_expectedArgs = new Dictionary<Args, string>()
		{
			{ Args.SessionName, "SessionName"},
			{ Args.InJobDW, "StoreInJobDW" },
			{ Args.ReviewWS, "ReviewWS" },
			{ Args.RevWSVersion, "RevWSVersion" },
			{ Args.WMXDW, "WMXDW" },
			{ Args.SessionUserName, "SessionUserName" },
			{ Args.CheckDuplicateResults, "CheckDuplicateResults" },
			{ Args.DoNotStoreResultsGeometry, "DoNotStoreResultsGeometry" }
		};
		/// <summary>
		/// Default session user name, used when the SessionUserName argument is missing or empty.
		/// </summary>
		private const string m_strJobAssignedToken = "[JOB:ASSIGNED_TO]";
		/// <summary>
		/// Default session name, used when no session name argument is found or it is empty.
		/// </summary>
		private const string m_strJobIDToken = "[JOB:ID]";

		/// <summary>
		/// Constructor, Initializes GUI.
		/// </summary>
		public CreateReviewerSessionArgEditor(IJTXDatabase database)
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();

			// Each token picker image keeps the text box it belongs to in its Tag.
			this.picBoxTokenPickerGDB.Tag = this.txtPersonalFile;
			this.picBoxTokenPickerSessionName.Tag = this.txtSessionName;
			this.picBoxTokenPickerSessionUserName.Tag = this.txtSessionUserName;

			//Set the visibility of TokenPicker
			this.picBoxTokenPickerGDB.Visible = false;
			// The pickers stay hidden until their text box gains focus; the Enter and Leave
			// handlers toggle them.
			this.picBoxTokenPickerSessionName.Visible = false;
			this.picBoxTokenPickerSessionUserName.Visible = false;

			// Populate recheck type combo box
			this.cmbCheckDuplicate.Items.Clear();
			// Items are added in enum order, but later code matches them by label text, not by
			// index.
			this.cmbCheckDuplicate.Items.Add(JTXShared.Properties.Resources.DUPLICATECHECKINGDATABASE);
			this.cmbCheckDuplicate.Items.Add(JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION);
			this.cmbCheckDuplicate.Items.Add(JTXShared.Properties.Resources.DUPLICATECHECKINGNONE);

			// The 'as' cast yields null if the passed database does not implement IJTXDatabase2,
			// and every later use dereferences m_ipDatabase, so callers must pass an
			// IJTXDatabase2.
			this.m_ipDatabase = database as IJTXDatabase2;
		}

		/// <summary>
		/// Called by StepEditorManager legacy interface to create a JTX Step.
		/// </summary>
		/// <param name="argsIn">console style arguments</param>
		/// <param name="argsOut">arguments built by the dialog</param>
		public DialogResult ShowDialog(object[] argsIn, out object[] argsOut)
		{
			// Reused as the out value of every argument lookup below, so it holds only the most
			// recent lookup's result.
			string sValue;

			// Populate the workspace lists
			PopulateDataWorkspaceLists();

			// Get the session name
			if ((GetSessionName(ref argsIn, out sValue)) == true)
				this.txtSessionName.Text = sValue;

			// GetSessionName leaves sValue empty when nothing matches, so both a missing and an
			// empty session name fall back to the job ID token.
			if (string.IsNullOrEmpty(sValue))
			{
				this.txtSessionName.Text = CreateReviewerSessionArgEditor.m_strJobIDToken;
			}

			// Get the workspace, version name, and other arguments
			if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.WMXDW], true, out sValue) == true)
			{
				// Location arguments are checked in priority order: WMXDW, then StoreInJobDW, then
				// ReviewWS, else the job workspace default. Checking the radio button also fires
				// its CheckedChanged handler.
				this.rbWMXConnection.Checked = true;
				this.cmbWMXWorkspaceConn.Enabled = true;
				if (this.cmbWMXWorkspaceConn.Items.Contains(sValue))
					this.cmbWMXWorkspaceConn.Text = sValue;

				this.txtPersonalFile.Text = "";
				this.txtPersonalFile.Enabled = false;
				this.cmbRevWorkspaceVersion.Enabled = true;

				// Called with the argument value even if it was not in the workspace list; a name
				// that matches no data workspace leaves the version list empty.
				this.PopulateVersions(sValue);

				// The job version tokens apply only in job workspace mode, so the list is emptied
				// here.
				this.cmbJobDataRevWorkspaceVersion.Items.Clear();
				this.cmbJobDataRevWorkspaceVersion.Enabled = false;

			}
			else
			{
				// StoreInJobDW is written as a flag argument, so only its presence matters.
				if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.InJobDW], true, out sValue) == true)
				{
					this.rbSameAsJobWS.Checked = true;
					// Select the first DataWorkspaces in the list to get the sde connection
					if (this.cmbWMXWorkspaceConn.Items.Count > 0)
						this.cmbWMXWorkspaceConn.Text = this.cmbWMXWorkspaceConn.Items[0].ToString();

					this.cmbWMXWorkspaceConn.Enabled = false;

					this.txtPersonalFile.Text = "";
					this.txtPersonalFile.Enabled = false;

					this.cmbRevWorkspaceVersion.Items.Clear();
					this.cmbRevWorkspaceVersion.Enabled = false;

					// Enable the version drpopdown only for version type token
					this.cmbJobDataRevWorkspaceVersion.Enabled = true;
					// In job workspace mode the version can only be one of two tokens, and the
					// first one is preselected.
					this.cmbJobDataRevWorkspaceVersion.Items.Clear();
					this.cmbJobDataRevWorkspaceVersion.Items.Add(JTXShared.Properties.Resources.JobVersionToken);
					this.cmbJobDataRevWorkspaceVersion.Items.Add(JTXShared.Properties.Resources.JOBParentVersionToken);
					this.cmbJobDataRevWorkspaceVersion.Text = this.cmbJobDataRevWorkspaceVersion.Items[0].ToString();

				}
				else
				{
					// A ReviewWS value is a file workspace path, typed or built from tokens, shown
					// as given.
					if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.ReviewWS], true, out sValue) == true)
					{
						this.rbPersonalFile.Checked = true;
						this.txtPersonalFile.Enabled = true;
						this.txtPersonalFile.Text = sValue;

						// Select the first DataWorkspaces in the list to get the sde connection
						if (this.cmbWMXWorkspaceConn.Items.Count > 0)
							this.cmbWMXWorkspaceConn.Text = this.cmbWMXWorkspaceConn.Items[0].ToString();

						this.cmbWMXWorkspaceConn.Enabled = false;

						this.cmbRevWorkspaceVersion.Items.Clear();
						this.cmbRevWorkspaceVersion.Enabled = false;

						this.cmbJobDataRevWorkspaceVersion.Items.Clear();
						this.cmbJobDataRevWorkspaceVersion.Enabled = false;
					}
					else
					{
						// By default set to edit in job database radio button
						this.rbSameAsJobWS.Checked = true;
						// Select the first DataWorkspaces in the list to get the sde connection
						if (this.cmbWMXWorkspaceConn.Items.Count > 0)
							this.cmbWMXWorkspaceConn.Text = this.cmbWMXWorkspaceConn.Items[0].ToString();

						// Default when no location argument exists: same setup as the StoreInJobDW
						// branch.
						this.cmbWMXWorkspaceConn.Enabled = false;

						this.txtPersonalFile.Text = "";
						this.txtPersonalFile.Enabled = false;

						this.cmbRevWorkspaceVersion.Items.Clear();
						this.cmbRevWorkspaceVersion.Enabled = false;

						// Enable the version drpopdown only for version type token
						this.cmbJobDataRevWorkspaceVersion.Enabled = true;
						this.cmbJobDataRevWorkspaceVersion.Items.Clear();
						this.cmbJobDataRevWorkspaceVersion.Items.Add(JTXShared.Properties.Resources.JobVersionToken);
						this.cmbJobDataRevWorkspaceVersion.Items.Add(JTXShared.Properties.Resources.JOBParentVersionToken);
						this.cmbJobDataRevWorkspaceVersion.Text = this.cmbJobDataRevWorkspaceVersion.Items[0].ToString();
					}
				}
			}


			// The version argument is applied to whichever version list is active; in file
			// workspace mode it is ignored. A value not in the list falls back to the first entry,
			// e.g. an unknown token becomes the first job version token.
			if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.RevWSVersion], false, out sValue) == true)
			{
				if (this.rbSameAsJobWS.Checked)
				{
					if (this.cmbJobDataRevWorkspaceVersion.Items.Contains(sValue))
						this.cmbJobDataRevWorkspaceVersion.Text = sValue;
					else
						this.cmbJobDataRevWorkspaceVersion.Text = this.cmbJobDataRevWorkspaceVersion.Items[0].ToString();
				}
				else
				{
					if (this.rbWMXConnection.Checked)
					{
						if (this.cmbRevWorkspaceVersion.Items.Contains(sValue))
							this.cmbRevWorkspaceVersion.Text = sValue;
						else if (this.cmbRevWorkspaceVersion.Items.Count > 0)
							this.cmbRevWorkspaceVersion.Text = this.cmbRevWorkspaceVersion.Items[0].ToString();

					}
				}
			}

			// Both a missing and an empty SessionUserName end up as the assigned-user token.
			if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.SessionUserName], true, out sValue) == true)
			{
				if (string.IsNullOrEmpty(sValue))
				{
					this.txtSessionUserName.Text = CreateReviewerSessionArgEditor.m_strJobAssignedToken;
				}
				else
				{
					this.txtSessionUserName.Text = sValue;
				}
			}
			else
			{
				this.txtSessionUserName.Text = CreateReviewerSessionArgEditor.m_strJobAssignedToken;
			}

			// Maps the stored enum name to its label with case-sensitive comparison, so "DATABASE"
			// selects the database label, while "database", an unknown value or a missing argument
			// selects the session label.
			if (StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.CheckDuplicateResults], true, out sValue) == true)
			{
				if (sValue == ChekcForDuplicateOptions.DATABASE.ToString() && this.cmbCheckDuplicate.Items.Contains(JTXShared.Properties.Resources.DUPLICATECHECKINGDATABASE))
				{
					this.cmbCheckDuplicate.Text = JTXShared.Properties.Resources.DUPLICATECHECKINGDATABASE;
				}
				else if (sValue == ChekcForDuplicateOptions.SESSION.ToString() && this.cmbCheckDuplicate.Items.Contains(JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION))
				{
					this.cmbCheckDuplicate.Text = JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION;
				}
				else if (sValue == ChekcForDuplicateOptions.NONE.ToString() && this.cmbCheckDuplicate.Items.Contains(JTXShared.Properties.Resources.DUPLICATECHECKINGNONE))
				{
					this.cmbCheckDuplicate.Text = JTXShared.Properties.Resources.DUPLICATECHECKINGNONE;
				}
				else
				{
					// select the default value
					if (this.cmbCheckDuplicate.Items.Contains(JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION))
					{
						this.cmbCheckDuplicate.Text = JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION;
					}
				}
			}
			else
			{
				// select the default value
				if (this.cmbCheckDuplicate.Items.Contains(JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION))
				{
					this.cmbCheckDuplicate.Text = JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION;
				}
			}

			// DoNotStoreResultsGeometry is a flag, so the check box is ticked exactly when the
			// argument is present.
			this.chkNotStoreGeometry.Checked = StepUtilities.GetArgument(ref argsIn, m_expectedArgs[Args.DoNotStoreResultsGeometry], true, out sValue);
			// Blocks until btnOk_Click or btnCancel_Click ends the dialog; m_Arguments is filled
			// only by btnOk_Click.
			ShowDialog();

			// argsOut is whatever m_Arguments holds when the dialog closes, copied into a new
			// array.
			argsOut = m_Arguments.ToArray();

			// Set by the OK and Cancel handlers; closing the window by its frame gives Cancel
			// under standard WinForms behaviour.
			return DialogResult;
		}

		/// <summary>
		///	Helper method that populates the data workspace list
		/// </summary>		
		void PopulateDataWorkspaceLists()
		{
			// Data workspaces come from the connection registered under this database's alias.
			IJTXDatabaseConnectionManager ipDBConnMgr = new JTXDatabaseConnectionManagerClass();
			IJTXDatabaseConnection ipDBConnection = ipDBConnMgr.GetConnection(this.m_ipDatabase.Alias);

			this.cmbWMXWorkspaceConn.Items.Clear();
			// Index 0 is a placeholder entry; btnOk_Click treats it as "no connection chosen", and
			// the radio handlers reset the selection to it.
			this.cmbWMXWorkspaceConn.Items.Add(JTXShared.Properties.Resources.CmbSelectDataWS);

			for (int i = 0; i < ipDBConnection.DataWorkspaceCount; i++)
			{
				IJTXWorkspaceConfiguration config = ipDBConnection.get_DataWorkspace(i);
				this.cmbWMXWorkspaceConn.Items.Add(config.Name);
			}
			// Always true because of the placeholder. Selecting it fires SelectedIndexChanged, so
			// PopulateVersions runs with the placeholder text and normally finds no matching
			// workspace.
			if (this.cmbWMXWorkspaceConn.Items.Count > 0)
				this.cmbWMXWorkspaceConn.Text = this.cmbWMXWorkspaceConn.Items[0].ToString();
		}

		// Helper Function to find the session name in the flat file
		private bool GetSessionName(ref object[] args, out string sValue)
		{
			// Takes the first argument whose text contains "SessionName" (case-sensitive);
			// "SessionUserName" does not contain that substring, so it is not mistaken for it.
			sValue = "";
			foreach (object otmp in args)
			{
				string sTmp = otmp.ToString();
				if (sTmp.Contains("SessionName") == true)
				{
					// replace SessionName: with an empty string
					sTmp = sTmp.Replace("/SessionName:", "");
					// Example: /SessionName:"Job [JOB:ID]" becomes Job [JOB:ID] after removing the
					// prefix and all double quotes.
					sTmp = sTmp.Replace("\"", "");
					sValue = sTmp;
					return true;
				}
			}
			return false;
		}

		// Helper Function to find the session name in the flat file
		private bool GetSessionName(IStringArray ipargs, out string sValue)
		{
			// Same matching and stripping as the object[] overload, over an IStringArray.
			sValue = "";
			for (int i = 0, length = ipargs.Count; i < length; i++)
			{
				string sTmp = ipargs.get_Element(i);
				if (sTmp.Contains("SessionName") == true)
				{
					// replace SessionName: with an empty string
					sTmp = sTmp.Replace("/SessionName:", "");
					sTmp = sTmp.Replace("\"", "");
					sValue = sTmp;
					return true;
				}
			}
			return false;
		}

		/// <summary>
		/// Occurs when the WMX Workspace Selection changes
		/// </summary>		
		private void cmbWMXWorkspaceConn_SelectedIndexChanged(object sender, System.EventArgs e)
		{
			// Populate versions
			PopulateVersions(this.cmbWMXWorkspaceConn.Text);
		}

		/// <summary>
		/// Populates the versions available in a workspace
		/// </summary>		
		private void PopulateVersions(string strJTXDataWorkspaceName)
		{
			// Workspace names are compared case-insensitively through ToUpper.
			string sValue = strJTXDataWorkspaceName;
			this.cmbRevWorkspaceVersion.Items.Clear();

			IJTXDatabaseConnectionManager ipDBConnMgr = new JTXDatabaseConnectionManagerClass();
			IJTXDatabaseConnection ipDBConnection = ipDBConnMgr.GetConnection(this.m_ipDatabase.Alias);
			for (int i = 0; i < ipDBConnection.DataWorkspaceCount; i++)
			{
				IJTXWorkspaceConfiguration config = ipDBConnection.get_DataWorkspace(i);

				if (config.Name.ToUpper() == sValue.ToUpper())
				{
					// Opens the data workspace at the version recorded in its workspace name, then
					// lists every version the versioned workspace reports.
					IJTXDataWorkspaceName dwName = this.m_ipDatabase.GetDataWorkspaceName(config.DatabaseID);
					IEnumVersionInfo ipEnumVersionInfo = (this.m_ipDatabase.GetDataWorkspace(config.DatabaseID, dwName.Version) as IVersionedWorkspace).Versions;
					// Reset puts the enumerator at its start; Next returns null after the last
					// version.
					ipEnumVersionInfo.Reset();
					IVersionInfo ipFCVersionInfo = ipEnumVersionInfo.Next();

					while (ipFCVersionInfo != null)
					{
						this.cmbRevWorkspaceVersion.Items.Add(ipFCVersionInfo.VersionName);
						ipFCVersionInfo = ipEnumVersionInfo.Next();
					}

					// Select the first DataWorkspaces in the list to get the version name
					this.cmbRevWorkspaceVersion.Text = this.cmbRevWorkspaceVersion.Items[0].ToString();
					// Only the first workspace whose name matches is used.
					return;
				}
			}
		}


		/// <summary>
		/// Called when the OK buttom clicked to populate the arguments
		/// </summary>		
		private void btnOk_Click(object sender, System.EventArgs e)
		{
			IJTXJobManager ipJobManager = m_ipDatabase.JobManager;
			IRevSessionManager ripSessionManager = new RevSessionManagerClass();

			// Session name is checked first; m_Arguments is cleared only after it passes. Each
			// later failed check shows a message and returns with the dialog still open and
			// m_Arguments holding the arguments added so far; the next OK click clears and
			// rebuilds it.
			if ((string.IsNullOrEmpty(this.txtSessionName.Text) == false))
			{
				// Empties the list left by an earlier OK attempt.
				while (m_Arguments.Count > 0)
					m_Arguments.RemoveAt(0);

				if ((string.IsNullOrEmpty(this.txtSessionName.Text) == false))
					m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.SessionName], this.txtSessionName.Text));
				else
				{
					MessageBox.Show(JTXShared.Properties.Resources.EnterSessionName);
					return;
				}
			}
			else
			{
				MessageBox.Show(JTXShared.Properties.Resources.EnterSessionName);
				return;
			}

			if (this.rbSameAsJobWS.Checked)
			{
				// The StoreInJobDW flag is added before the version check, so a failed check
				// leaves it in m_Arguments.
				m_Arguments.Add(StepUtilities.CreateFlagArgument(m_expectedArgs[Args.InJobDW]));
				if (string.IsNullOrEmpty(this.cmbJobDataRevWorkspaceVersion.Text))
				{
					MessageBox.Show(JTXShared.Properties.Resources.ErrorEnterRevWSVersionName);
					return;
				}
			}

			if (this.rbWMXConnection.Checked)
			{
				if (this.cmbWMXWorkspaceConn.Items.Count > 0)
				{
					// Item 0 is the placeholder from PopulateDataWorkspaceLists, so selecting it
					// counts as no selection.
					if (this.cmbWMXWorkspaceConn.Text == this.cmbWMXWorkspaceConn.Items[0].ToString())
					{
						MessageBox.Show(JTXShared.Properties.Resources.SelectWMXDataConnection);
						return;
					}
				}
				else
				{
					MessageBox.Show(JTXShared.Properties.Resources.SelectWMXDataConnection);
					return;
				}

				if (string.IsNullOrEmpty(this.cmbRevWorkspaceVersion.Text))
				{
					MessageBox.Show(JTXShared.Properties.Resources.ErrorEnterRevWSVersionName);
					return;
				}

				// SelectedItem holds the workspace name as added from the connection's
				// configuration.
				m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.WMXDW], this.cmbWMXWorkspaceConn.SelectedItem.ToString()));
			}

			if (this.rbPersonalFile.Checked)
			{
				if (string.IsNullOrEmpty(this.txtPersonalFile.Text))
				{
					MessageBox.Show(JTXShared.Properties.Resources.SelectFileWS);
					return;
				}

				// The path text is stored as typed, tokens included.
				m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.ReviewWS], this.txtPersonalFile.Text));
			}

			// At most one RevWSVersion argument is written, preferring the data connection version
			// list over the job version tokens.
			if (!string.IsNullOrEmpty(this.cmbRevWorkspaceVersion.Text))
			{
				m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevWSVersion], this.cmbRevWorkspaceVersion.Text));
			}
			else
			{
				if (!string.IsNullOrEmpty(this.cmbJobDataRevWorkspaceVersion.Text))
				{
					m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.RevWSVersion], this.cmbJobDataRevWorkspaceVersion.Text));
				}
			}

			if (string.IsNullOrEmpty(this.txtSessionUserName.Text))
			{
				MessageBox.Show(JTXShared.Properties.Resources.SpecifySessionUserName);
				return;
			}

			// Written after the location and version arguments; the output order is session name,
			// location, version, user name, duplicate option, optional geometry flag.
			m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.SessionUserName], this.txtSessionUserName.Text));

			if (string.IsNullOrEmpty(this.cmbCheckDuplicate.Text))
			{
				MessageBox.Show(JTXShared.Properties.Resources.SpecifyDuplicateCheckingOption);
				return;
			}

			// SESSION is the fallback if the label matches none of the three resource strings.
			ChekcForDuplicateOptions checkDuplicateValue = ChekcForDuplicateOptions.SESSION;
			if (this.cmbCheckDuplicate.Text == JTXShared.Properties.Resources.DUPLICATECHECKINGDATABASE)
			{
				checkDuplicateValue = ChekcForDuplicateOptions.DATABASE;
			}
			else if (this.cmbCheckDuplicate.Text == JTXShared.Properties.Resources.DUPLICATECHECKINGSESSION)
			{
				checkDuplicateValue = ChekcForDuplicateOptions.SESSION;
			}
			else if (this.cmbCheckDuplicate.Text == JTXShared.Properties.Resources.DUPLICATECHECKINGNONE)
			{
				checkDuplicateValue = ChekcForDuplicateOptions.NONE;
			}
			// Stored as the enum name, e.g. "NONE", which is the form ShowDialog compares against.
			m_Arguments.Add(StepUtilities.CreateSingleArgument(m_expectedArgs[Args.CheckDuplicateResults], checkDuplicateValue.ToString()));

			if (this.chkNotStoreGeometry.Checked)
			{
				// Added only when checked; its absence means geometry is stored.
				m_Arguments.Add(StepUtilities.CreateFlagArgument(m_expectedArgs[Args.DoNotStoreResultsGeometry]));
			}

			// Setting DialogResult and hiding the form ends the ShowDialog call made in
			// ShowDialog(object[], out object[]).
			DialogResult = System.Windows.Forms.DialogResult.OK;
			Hide();
		}


		/// <summary>
		/// Called when the Cancel button clicked on the UI
		/// </summary>		
		private void btnCancel_Click(object sender, System.EventArgs e)
		{
			// No arguments are rebuilt on cancel.
			DialogResult = System.Windows.Forms.DialogResult.Cancel;
			Hide();
		}

		/// <summary>
		/// Called when the Database Job Work space workspace is selected to populate the version name
		/// </summary>		
		private void rbSameAsJobWS_CheckedChanged(object sender, System.EventArgs e)
		{
			// CheckedChanged fires for both the newly checked and the unchecked button, so each
			// handler acts only when its own button is checked.
			if (this.rbSameAsJobWS.Checked)
			{
				// Select the first DataWorkspaces in the list to get the sde connection
				if (this.cmbWMXWorkspaceConn.Items.Count > 0)
					this.cmbWMXWorkspaceConn.Text = this.cmbWMXWorkspaceConn.Items[0].ToString();

				this.cmbWMXWorkspaceConn.Enabled = false;

				this.txtPersonalFile.Text = "";
				this.txtPersonalFile.Enabled = false;

				this.cmbRevWorkspaceVersion.Items.Clear();
				this.cmbRevWorkspaceVersion.Enabled = false;

				// Enable the version drpopdown only for version type token
				this.cmbJobDataRevWorkspaceVersion.Enabled = true;
				this.cmbJobDataRevWorkspaceVersion.Items.Clear();
				this.cmbJobDataRevWorkspaceVersion.Items.Add(JTXShared.Properties.Resources.JobVersionToken);
				this.cmbJobDataRevWorkspaceVersion.Items.Add(JTXShared.Properties.Resources.JOBParentVersionToken);
				this.cmbJobDataRevWorkspaceVersion.Text = this.cmbJobDataRevWorkspaceVersion.Items[0].ToString();
			}
		}
		/// <summary>
		/// Called when the WMXDataConnection workspace is selected to clear the popup list
		/// </summary>		
		private void rbWMXConnection_CheckedChanged(object sender, System.EventArgs e)
		{
			// Leaves the current workspace selection as is; the version list fills when the user
			// picks a workspace and SelectedIndexChanged calls PopulateVersions.
			if (this.rbWMXConnection.Checked)
			{
				this.cmbWMXWorkspaceConn.Enabled = true;

				this.txtPersonalFile.Text = "";
				this.txtPersonalFile.Enabled = false;
				this.cmbRevWorkspaceVersion.Enabled = true;

				this.cmbJobDataRevWorkspaceVersion.Items.Clear();
				this.cmbJobDataRevWorkspaceVersion.Enabled = false;
			}
		}

		/// <summary>
		/// Called when the PersonalFile workspace is selected to clear the popup list
		/// </summary>		
		private void rbPersonalFile_CheckedChanged(object sender, System.EventArgs e)
		{
			// Resets the connection combo to its placeholder and clears both version lists, since
			// a file workspace uses neither.
			if (this.rbPersonalFile.Checked)
			{
				// Select the first DataWorkspaces in the list to get the sde connection
				if (this.cmbWMXWorkspaceConn.Items.Count > 0)
					this.cmbWMXWorkspaceConn.Text = this.cmbWMXWorkspaceConn.Items[0].ToString();

				this.txtPersonalFile.Enabled = true;
				this.cmbWMXWorkspaceConn.Enabled = false;

				this.cmbRevWorkspaceVersion.Items.Clear();
				this.cmbRevWorkspaceVersion.Enabled = false;

				this.cmbJobDataRevWorkspaceVersion.Items.Clear();
				this.cmbJobDataRevWorkspaceVersion.Enabled = false;
			}
		}

		/// <summary>
		/// All three token-capable text boxes pass their key events and the database to the shared
		/// RevUtilities handler.
		/// </summary>
		private void txtPersonalFile_KeyDown(object sender, KeyEventArgs e)
		{
			RevUtilities.ShowTokenPickerKeyPress(m_ipDatabase, sender, e);
		}


		private void txtSessionName_KeyDown(object sender, KeyEventArgs e)
		{
			RevUtilities.ShowTokenPickerKeyPress(m_ipDatabase, sender, e);
		}

		private void txtSessionUserName_KeyDown(object sender, KeyEventArgs e)
		{
			RevUtilities.ShowTokenPickerKeyPress(m_ipDatabase, sender, e);
		}

		/// <summary>
		/// Each picture box is passed along with the event so the shared handler gets the image
		/// whose Tag names the target text box.
		/// </summary>
		private void picBoxTokenPickerGDB_Click(object sender, EventArgs e)
		{
			RevUtilities.ShowTokenPickerImageClick(m_ipDatabase, this.picBoxTokenPickerGDB, sender, e);
		}

		private void picBoxTokenPickerSessionName_Click(object sender, EventArgs e)
		{
			RevUtilities.ShowTokenPickerImageClick(m_ipDatabase, this.picBoxTokenPickerSessionName, sender, e);
		}

		private void picBoxTokenPickerSessionUserName_Click(object sender, EventArgs e)
		{
			RevUtilities.ShowTokenPickerImageClick(m_ipDatabase, this.picBoxTokenPickerSessionUserName, sender, e);
		}

		/// <summary>
		/// The Enter and Leave pairs show each token picker image only while its text box has
		/// focus.
		/// </summary>
		private void txtPersonalFile_Enter(object sender, EventArgs e)
		{
			this.picBoxTokenPickerGDB.Visible = true;	
		}

		private void txtPersonalFile_Leave(object sender, EventArgs e)
		{
			this.picBoxTokenPickerGDB.Visible = false;
		}

		private void txtSessionName_Enter(object sender, EventArgs e)
		{
			this.picBoxTokenPickerSessionName.Visible = true;
		}

		private void txtSessionName_Leave(object sender, EventArgs e)
		{
			this.picBoxTokenPickerSessionName.Visible = false;
		}

		private void txtSessionUserName_Leave(object sender, EventArgs e)
		{
			this.picBoxTokenPickerSessionUserName.Visible = false;
		}

		private void txtSessionUserName_Enter(object sender, EventArgs e)
		{
			this.picBoxTokenPickerSessionUserName.Visible = true;
		}

		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			// The components container is disposed only on an explicit Dispose call, not during
			// finalization.
			if (disposing)
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose(disposing);
		}

		#region Windows Form Designer generated code

		/// <summary>
		/// InitializeComponent never assigns this container, so it can stay null; Dispose checks
		/// for that.
		/// </summary>
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.GroupBox RevSessionNameGroupBox;
		private System.Windows.Forms.Button btnOk;
		private System.Windows.Forms.Button btnCancel;
		private System.Windows.Forms.TextBox txtSessionName;
		private System.Windows.Forms.RadioButton rbPersonalFile;
		private System.Windows.Forms.RadioButton rbWMXConnection;
		private System.Windows.Forms.RadioButton rbSameAsJobWS;
		private System.Windows.Forms.TextBox txtPersonalFile;
		private System.Windows.Forms.ComboBox cmbWMXWorkspaceConn;
		private System.Windows.Forms.ComboBox cmbRevWorkspaceVersion;
		private System.Windows.Forms.GroupBox grpResultsWorkspace;
		private System.Windows.Forms.Label lblWorkspaceVersionDataConnection;
		private System.Windows.Forms.Label lblWorkspaceVersion;
		private System.Windows.Forms.ComboBox cmbJobDataRevWorkspaceVersion;
		private System.Windows.Forms.CheckBox chkNotStoreGeometry;
		private System.Windows.Forms.ComboBox cmbCheckDuplicate;
		private System.Windows.Forms.Label label1;
		private System.Windows.Forms.Label lblSessionUserName;
		private System.Windows.Forms.TextBox txtSessionUserName;
		private System.Windows.Forms.PictureBox picBoxTokenPickerGDB;
		private System.Windows.Forms.PictureBox picBoxTokenPickerSessionUserName;
		private System.Windows.Forms.PictureBox picBoxTokenPickerSessionName;
		private System.Windows.Forms.Label lblSessionName;

		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CreateReviewerSessionArgEditor));
			this.RevSessionNameGroupBox = new System.Windows.Forms.GroupBox();
			this.lblSessionName = new System.Windows.Forms.Label();
			this.picBoxTokenPickerSessionName = new System.Windows.Forms.PictureBox();
			this.picBoxTokenPickerSessionUserName = new System.Windows.Forms.PictureBox();
			this.txtSessionName = new System.Windows.Forms.TextBox();
			this.chkNotStoreGeometry = new System.Windows.Forms.CheckBox();
			this.cmbCheckDuplicate = new System.Windows.Forms.ComboBox();
			this.label1 = new System.Windows.Forms.Label();
			this.lblSessionUserName = new System.Windows.Forms.Label();
			this.txtSessionUserName = new System.Windows.Forms.TextBox();
			this.cmbWMXWorkspaceConn = new System.Windows.Forms.ComboBox();
			this.txtPersonalFile = new System.Windows.Forms.TextBox();
			this.rbPersonalFile = new System.Windows.Forms.RadioButton();
			this.rbWMXConnection = new System.Windows.Forms.RadioButton();
			this.rbSameAsJobWS = new System.Windows.Forms.RadioButton();
			this.cmbRevWorkspaceVersion = new System.Windows.Forms.ComboBox();
			this.btnOk = new System.Windows.Forms.Button();
			this.btnCancel = new System.Windows.Forms.Button();
			this.grpResultsWorkspace = new System.Windows.Forms.GroupBox();
			this.picBoxTokenPickerGDB = new System.Windows.Forms.PictureBox();
			this.lblWorkspaceVersionDataConnection = new System.Windows.Forms.Label();
			this.lblWorkspaceVersion = new System.Windows.Forms.Label();
			this.cmbJobDataRevWorkspaceVersion = new System.Windows.Forms.ComboBox();
			this.RevSessionNameGroupBox.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.picBoxTokenPickerSessionName)).BeginInit();
			((System.ComponentModel.ISupportInitialize)(this.picBoxTokenPickerSessionUserName)).BeginInit();
			this.grpResultsWorkspace.SuspendLayout();
			((System.ComponentModel.ISupportInitialize)(this.picBoxTokenPickerGDB)).BeginInit();
			this.SuspendLayout();
			// 
			// RevSessionNameGroupBox
			// 
			resources.ApplyResources(this.RevSessionNameGroupBox, "RevSessionNameGroupBox");
			this.RevSessionNameGroupBox.Controls.Add(this.lblSessionName);
			this.RevSessionNameGroupBox.Controls.Add(this.picBoxTokenPickerSessionName);
			this.RevSessionNameGroupBox.Controls.Add(this.picBoxTokenPickerSessionUserName);
			this.RevSessionNameGroupBox.Controls.Add(this.txtSessionName);
			this.RevSessionNameGroupBox.Controls.Add(this.chkNotStoreGeometry);
			this.RevSessionNameGroupBox.Controls.Add(this.cmbCheckDuplicate);
			this.RevSessionNameGroupBox.Controls.Add(this.label1);
			this.RevSessionNameGroupBox.Controls.Add(this.lblSessionUserName);
			this.RevSessionNameGroupBox.Controls.Add(this.txtSessionUserName);
			this.RevSessionNameGroupBox.Name = "RevSessionNameGroupBox";
			this.RevSessionNameGroupBox.TabStop = false;
			// 
			// lblSessionName
			// 
			resources.ApplyResources(this.lblSessionName, "lblSessionName");
			this.lblSessionName.Name = "lblSessionName";
			// 
			// picBoxTokenPickerSessionName
			// 
			this.picBoxTokenPickerSessionName.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
			resources.ApplyResources(this.picBoxTokenPickerSessionName, "picBoxTokenPickerSessionName");
			this.picBoxTokenPickerSessionName.Name = "picBoxTokenPickerSessionName";
			this.picBoxTokenPickerSessionName.TabStop = false;
			this.picBoxTokenPickerSessionName.Click += new System.EventHandler(this.picBoxTokenPickerSessionName_Click);
			// 
			// picBoxTokenPickerSessionUserName
			// 
			this.picBoxTokenPickerSessionUserName.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
			resources.ApplyResources(this.picBoxTokenPickerSessionUserName, "picBoxTokenPickerSessionUserName");
			this.picBoxTokenPickerSessionUserName.Name = "picBoxTokenPickerSessionUserName";
			this.picBoxTokenPickerSessionUserName.TabStop = false;
			this.picBoxTokenPickerSessionUserName.Click += new System.EventHandler(this.picBoxTokenPickerSessionUserName_Click);
			// 
			// txtSessionName
			// 
			resources.ApplyResources(this.txtSessionName, "txtSessionName");
			this.txtSessionName.Name = "txtSessionName";
			this.txtSessionName.Enter += new System.EventHandler(this.txtSessionName_Enter);
			this.txtSessionName.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtSessionName_KeyDown);
			this.txtSessionName.Leave += new System.EventHandler(this.txtSessionName_Leave);
			// 
			// chkNotStoreGeometry
			// 
			resources.ApplyResources(this.chkNotStoreGeometry, "chkNotStoreGeometry");
			this.chkNotStoreGeometry.Name = "chkNotStoreGeometry";
			this.chkNotStoreGeometry.UseVisualStyleBackColor = true;
			// 
			// cmbCheckDuplicate
			// 
			resources.ApplyResources(this.cmbCheckDuplicate, "cmbCheckDuplicate");
			this.cmbCheckDuplicate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cmbCheckDuplicate.FormattingEnabled = true;
			this.cmbCheckDuplicate.Name = "cmbCheckDuplicate";
			// 
			// label1
			// 
			resources.ApplyResources(this.label1, "label1");
			this.label1.Name = "label1";
			// 
			// lblSessionUserName
			// 
			resources.ApplyResources(this.lblSessionUserName, "lblSessionUserName");
			this.lblSessionUserName.Name = "lblSessionUserName";
			// 
			// txtSessionUserName
			// 
			resources.ApplyResources(this.txtSessionUserName, "txtSessionUserName");
			this.txtSessionUserName.Name = "txtSessionUserName";
			this.txtSessionUserName.Enter += new System.EventHandler(this.txtSessionUserName_Enter);
			this.txtSessionUserName.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtSessionUserName_KeyDown);
			this.txtSessionUserName.Leave += new System.EventHandler(this.txtSessionUserName_Leave);
			// 
			// cmbWMXWorkspaceConn
			// 
			resources.ApplyResources(this.cmbWMXWorkspaceConn, "cmbWMXWorkspaceConn");
			this.cmbWMXWorkspaceConn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cmbWMXWorkspaceConn.FormattingEnabled = true;
			this.cmbWMXWorkspaceConn.Name = "cmbWMXWorkspaceConn";
			this.cmbWMXWorkspaceConn.SelectedIndexChanged += new System.EventHandler(this.cmbWMXWorkspaceConn_SelectedIndexChanged);
			// 
			// txtPersonalFile
			// 
			resources.ApplyResources(this.txtPersonalFile, "txtPersonalFile");
			this.txtPersonalFile.Name = "txtPersonalFile";
			this.txtPersonalFile.Enter += new System.EventHandler(this.txtPersonalFile_Enter);
			this.txtPersonalFile.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtPersonalFile_KeyDown);
			this.txtPersonalFile.Leave += new System.EventHandler(this.txtPersonalFile_Leave);
			// 
			// rbPersonalFile
			// 
			resources.ApplyResources(this.rbPersonalFile, "rbPersonalFile");
			this.rbPersonalFile.Name = "rbPersonalFile";
			this.rbPersonalFile.TabStop = true;
			this.rbPersonalFile.UseVisualStyleBackColor = true;
			this.rbPersonalFile.CheckedChanged += new System.EventHandler(this.rbPersonalFile_CheckedChanged);
			// 
			// rbWMXConnection
			// 
			resources.ApplyResources(this.rbWMXConnection, "rbWMXConnection");
			this.rbWMXConnection.Name = "rbWMXConnection";
			this.rbWMXConnection.TabStop = true;
			this.rbWMXConnection.UseVisualStyleBackColor = true;
			this.rbWMXConnection.CheckedChanged += new System.EventHandler(this.rbWMXConnection_CheckedChanged);
			// 
			// rbSameAsJobWS
			// 
			resources.ApplyResources(this.rbSameAsJobWS, "rbSameAsJobWS");
			this.rbSameAsJobWS.Name = "rbSameAsJobWS";
			this.rbSameAsJobWS.TabStop = true;
			this.rbSameAsJobWS.UseVisualStyleBackColor = true;
			this.rbSameAsJobWS.CheckedChanged += new System.EventHandler(this.rbSameAsJobWS_CheckedChanged);
			// 
			// cmbRevWorkspaceVersion
			// 
			resources.ApplyResources(this.cmbRevWorkspaceVersion, "cmbRevWorkspaceVersion");
			this.cmbRevWorkspaceVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cmbRevWorkspaceVersion.FormattingEnabled = true;
			this.cmbRevWorkspaceVersion.Name = "cmbRevWorkspaceVersion";
			// 
			// btnOk
			// 
			resources.ApplyResources(this.btnOk, "btnOk");
			this.btnOk.Name = "btnOk";
			this.btnOk.UseVisualStyleBackColor = true;
			this.btnOk.Click += new System.EventHandler(this.btnOk_Click);
			// 
			// btnCancel
			// 
			resources.ApplyResources(this.btnCancel, "btnCancel");
			this.btnCancel.Name = "btnCancel";
			this.btnCancel.UseVisualStyleBackColor = true;
			this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
			// 
			// grpResultsWorkspace
			// 
			resources.ApplyResources(this.grpResultsWorkspace, "grpResultsWorkspace");
			this.grpResultsWorkspace.Controls.Add(this.picBoxTokenPickerGDB);
			this.grpResultsWorkspace.Controls.Add(this.lblWorkspaceVersionDataConnection);
			this.grpResultsWorkspace.Controls.Add(this.lblWorkspaceVersion);
			this.grpResultsWorkspace.Controls.Add(this.txtPersonalFile);
			this.grpResultsWorkspace.Controls.Add(this.rbPersonalFile);
			this.grpResultsWorkspace.Controls.Add(this.cmbRevWorkspaceVersion);
			this.grpResultsWorkspace.Controls.Add(this.cmbWMXWorkspaceConn);
			this.grpResultsWorkspace.Controls.Add(this.cmbJobDataRevWorkspaceVersion);
			this.grpResultsWorkspace.Controls.Add(this.rbSameAsJobWS);
			this.grpResultsWorkspace.Controls.Add(this.rbWMXConnection);
			this.grpResultsWorkspace.Name = "grpResultsWorkspace";
			this.grpResultsWorkspace.TabStop = false;
			// 
			// picBoxTokenPickerGDB
			// 
			this.picBoxTokenPickerGDB.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
			resources.ApplyResources(this.picBoxTokenPickerGDB, "picBoxTokenPickerGDB");
			this.picBoxTokenPickerGDB.Name = "picBoxTokenPickerGDB";
			this.picBoxTokenPickerGDB.TabStop = false;
			this.picBoxTokenPickerGDB.Tag = "";
			this.picBoxTokenPickerGDB.Click += new System.EventHandler(this.picBoxTokenPickerGDB_Click);
			// 
			// lblWorkspaceVersionDataConnection
			// 
			resources.ApplyResources(this.lblWorkspaceVersionDataConnection, "lblWorkspaceVersionDataConnection");
			this.lblWorkspaceVersionDataConnection.Name = "lblWorkspaceVersionDataConnection";
			// 
			// lblWorkspaceVersion
			// 
			resources.ApplyResources(this.lblWorkspaceVersion, "lblWorkspaceVersion");
			this.lblWorkspaceVersion.Name = "lblWorkspaceVersion";
			// 
			// cmbJobDataRevWorkspaceVersion
			// 
			resources.ApplyResources(this.cmbJobDataRevWorkspaceVersion, "cmbJobDataRevWorkspaceVersion");
			this.cmbJobDataRevWorkspaceVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
			this.cmbJobDataRevWorkspaceVersion.FormattingEnabled = true;
			this.cmbJobDataRevWorkspaceVersion.Name = "cmbJobDataRevWorkspaceVersion";
			// 
			// CreateReviewerSessionArgEditor
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.Controls.Add(this.grpResultsWorkspace);
			this.Controls.Add(this.btnCancel);
			this.Controls.Add(this.btnOk);
			this.Controls.Add(this.RevSessionNameGroupBox);
			this.MaximizeBox = false;
			this.MinimizeBox = false;
			this.Name = "CreateReviewerSessionArgEditor";
			this.ShowIcon = false;
			this.RevSessionNameGroupBox.ResumeLayout(false);
			this.RevSessionNameGroupBox.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.picBoxTokenPickerSessionName)).EndInit();
			((System.ComponentModel.ISupportInitialize)(this.picBoxTokenPickerSessionUserName)).EndInit();
			this.grpResultsWorkspace.ResumeLayout(false);
			this.grpResultsWorkspace.PerformLayout();
			((System.ComponentModel.ISupportInitialize)(this.picBoxTokenPickerGDB)).EndInit();
			this.ResumeLayout(false);

		}
      #endregion
	}
}
