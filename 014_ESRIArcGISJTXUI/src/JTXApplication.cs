/*
 * Sets up and coordinates the application. The constructor opens a JTX database (the active one or
 * one chosen by alias), fills the configuration cache and logs in to the portal. It then creates
 * the view manager and the tool item manager and loads the tool definitions from the JTX config
 * file. View-manager events are raised again through this object's own events, so listeners
 * subscribe here. The most recently constructed instance is kept in a static field and returned by
 * GetInstance.
 */
using System;
using System.Windows.Forms;
using System.IO;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Container and coordinator of the data manipulation UI in JTX
	/// </summary>
	public sealed class JTXApplication : IJTXApplication2, IJTXApplication, IJTXApplicationAdmin
	{
		/// <summary>
		/// Each constructor sets this, so it holds the last JTXApplication created; it stays null
		/// until one is constructed.
		/// </summary>
		static JTXApplication m_pInstance = null;

		/// <summary>
		/// Resolved once per object; both tool loading and RequestLoadViews read from this same
		/// path.
		/// </summary>
		private string ViewConfigurationFile = ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXConfigFilePath();
		private JTXViewManager m_viewManager = null;
		private JTXToolItemManager m_toolItemManager = null;
		private string m_strStatusMessage = "";
		/// <summary>
		/// Captured at construction so that RestoreWorkingDir can return to it after the process
		/// directory has changed.
		/// </summary>
		private string m_strWorkingDir = Directory.GetCurrentDirectory();
		private ESRI.ArcGIS.JTX.IJTXDatabase m_ipDatabase;
		private IWin32Window m_pOwner = null;
		private string m_strSearchText = "";

		public event OnAddViewEventHandler OnAddView;
		public event OnViewChangedEventHandler OnViewChanged;
		public event OnViewClosingEventHandler OnViewClosing;
		public event OnViewClosedEventHandler OnViewClosed;
		public event OnDatabaseChangedEventHandler OnDatabaseChanged;
		public event OnStatusBarMessageUpdatedEventHandler OnStatusBarMessageUpdated;
		public event OnApplicationShutdownEventHandler OnApplicationShutdown;
		public event OnApplicationSuspendEventHandler OnApplicationSuspend;
		public event OnApplicationResumeEventHandler OnApplicationResume;

		public JTXApplication(IWin32Window pOwner)
		{
			m_pInstance = this;
			m_pOwner = pOwner;

			// Order matters: the database must exist before the cache, the portal login, the
			// logging and both managers use it. The view-manager events are wired last, so any
			// event raised while the managers are being built is not forwarded.
			m_ipDatabase = InitializeDatabase("");
			ConfigurationCache.InitializeCache(m_ipDatabase);
			// pOwner is dereferenced here, so a null owner makes construction fail. Its window
			// handle is passed as an int.
			DatabaseUtilities.PortalLogin(m_ipDatabase, pOwner.Handle.ToInt32(), false);
			m_ipDatabase.LogMessage(5, 1000, "DATABASE INITIALIZED");
			m_viewManager = new JTXViewManager(this);
			m_ipDatabase.LogMessage(5, 1000, "VIEWMANAGER INITIALIZED");
			m_toolItemManager = new JTXToolItemManager(this);
			m_ipDatabase.LogMessage(5, 1000, "TOOLITEMMANAGER INITIALIZED");
			m_toolItemManager.LoadXMLConfiguration(ViewConfigurationFile);
			m_ipDatabase.LogMessage(5, 1000, "TOOL XML INITIALIZED");

			m_viewManager.OnAddView += new OnAddViewEventHandler(m_viewManager_OnAddView);
			m_viewManager.OnViewChangedEventHandler += new OnViewChangedEventHandler(m_viewManager_OnViewChangedEventHandler);
			m_viewManager.OnViewClosedEventHandler += new OnViewClosedEventHandler(m_viewManager_OnViewClosedEventHandler);
			m_viewManager.OnViewClosingEventHandler += new OnViewClosingEventHandler(m_viewManager_OnViewClosingEventHandler);
		}

		/// <summary>
		/// Same sequence as the first constructor, except that the database is chosen by alias. An
		/// empty alias behaves exactly like the first constructor.
		/// </summary>
		public JTXApplication(IWin32Window pOwner, string sDatabaseAlias)
		{
			m_pInstance = this;
			m_pOwner = pOwner;

			m_ipDatabase = InitializeDatabase(sDatabaseAlias);
			ConfigurationCache.InitializeCache(m_ipDatabase);
			DatabaseUtilities.PortalLogin(m_ipDatabase, pOwner.Handle.ToInt32(), false);
			m_ipDatabase.LogMessage(5, 1000, "DATABASE INITIALIZED");
			m_viewManager = new JTXViewManager(this);
			m_ipDatabase.LogMessage(5, 1000, "VIEWMANAGER INITIALIZED");
			m_toolItemManager = new JTXToolItemManager(this);
			m_ipDatabase.LogMessage(5, 1000, "TOOLITEMMANAGER INITIALIZED");
			m_toolItemManager.LoadXMLConfiguration(ViewConfigurationFile);
			m_ipDatabase.LogMessage(5, 1000, "TOOL XML INITIALIZED");

			m_viewManager.OnAddView += new OnAddViewEventHandler(m_viewManager_OnAddView);
			m_viewManager.OnViewChangedEventHandler += new OnViewChangedEventHandler(m_viewManager_OnViewChangedEventHandler);
			m_viewManager.OnViewClosedEventHandler += new OnViewClosedEventHandler(m_viewManager_OnViewClosedEventHandler);
			m_viewManager.OnViewClosingEventHandler += new OnViewClosingEventHandler(m_viewManager_OnViewClosingEventHandler);
		}

		private ESRI.ArcGIS.JTX.IJTXDatabase InitializeDatabase(string strDBAlias)
		{
			ESRI.ArcGIS.JTX.IJTXDatabaseManager pDatabaseManager = new ESRI.ArcGIS.JTX.JTXDatabaseManagerClass();
			// Only the empty string selects the active database. A null alias is not equal to "",
			// so it goes to GetDatabase.
			if (strDBAlias == "")
				return pDatabaseManager.GetActiveDatabase(false);
			return pDatabaseManager.GetDatabase(strDBAlias);
		}

		/// <summary>
		/// This handler and the three after it pass a view-manager event on unchanged, and skip the
		/// call when nobody has subscribed.
		/// </summary>
		void m_viewManager_OnViewClosingEventHandler(ViewEventUnaryArgs e)
		{
			if (OnViewClosing != null)
				OnViewClosing(e);
		}

		void m_viewManager_OnViewClosedEventHandler(ViewEventUnaryArgs e)
		{
			if (OnViewClosed != null)
				OnViewClosed(e);
		}

		void m_viewManager_OnViewChangedEventHandler(ViewEventBinaryArgs e)
		{
			if (OnViewChanged != null)
				OnViewChanged(e);
		}

		void m_viewManager_OnAddView(ViewEventUnaryArgs e)
		{
			if (OnAddView != null)
				OnAddView(e);
		}

		#region IJTXApplication Members

		public IJTXView CurrentView
		{
			get
			{
				return m_viewManager.CurrentView;
			}
		}

		public ESRI.ArcGIS.JTX.IJTXDatabase CurrentDatabase
		{
			get
			{
				return m_ipDatabase;
			}
		}

		public IJTXToolbarGroupDef MainMenu
		{
			get
			{
				return m_toolItemManager.MainMenu;
			}
		}

		public int ToolbarCount
		{
			get
			{
				return m_toolItemManager.ToolbarCount;
			}
		}

		public IJTXToolbarGroupDef GetToolbar(int index)
		{
			return m_toolItemManager.GetToolbar(index);
		}

		public void ShutdownDatabase()
		{
			// The direct cast throws if the database does not implement IJTXDatabaseShutdown; the
			// null check only covers a null database.
			ESRI.ArcGIS.JTX.IJTXDatabaseShutdown pDatabaseShutdown = (ESRI.ArcGIS.JTX.IJTXDatabaseShutdown)m_ipDatabase;
			if (pDatabaseShutdown != null)
				pDatabaseShutdown.Shutdown();
		}

		public string ApplicationWorkingDir
		{
			get { return m_strWorkingDir; }
		}

		public void RestoreWorkingDir()
		{
			// Both the Directory API and Environment.CurrentDirectory are set. Any failure is
			// swallowed, which leaves the current directory as it was.
			try
			{
				Directory.SetCurrentDirectory(m_strWorkingDir);
				Environment.CurrentDirectory = m_strWorkingDir;
			}
			catch (Exception) { return; }
		}


		public string StatusMessage
		{
			get
			{
				return m_strStatusMessage; ;
			}
			// Every assignment raises OnStatusBarMessageUpdated, even when the new text equals the
			// old one.
			set
			{
				m_strStatusMessage = value;
				if (OnStatusBarMessageUpdated != null)
					OnStatusBarMessageUpdated(new StatusBarMessageChangedEventArgs(m_strStatusMessage));
			}
		}

		/// <summary>
		/// Only raises OnApplicationShutdown. Shutting down the database is the separate job of
		/// ShutdownDatabase.
		/// </summary>
		public void Shutdown()
		{
			if (OnApplicationShutdown != null)
				OnApplicationShutdown(new EventArgs());
		}

		public void SetCurrentDatabase(ESRI.ArcGIS.JTX.IJTXDatabase pDatabase)
		{
			m_ipDatabase = pDatabase;
			// The cache is invalidated before it is refilled so that no entries from the previous
			// database remain. View visibility is reloaded before listeners are told of the
			// change.
			ConfigurationCache.InvalidateCache();
			ConfigurationCache.InitializeCache(m_ipDatabase);
			m_viewManager.ReloadViewVisiblility();
			if (OnDatabaseChanged != null)
				OnDatabaseChanged(new DatabaseEventArgs(pDatabase));
		}


		#endregion

		#region IJTXApplicationAdmin Members

		public void RequestLoadViews()
		{
			// Views come from the same configuration file as the toolbars.
			m_viewManager.LoadXMLConfiguration(ViewConfigurationFile);
		}

		#endregion

		#region IJTXApplicationAdmin Members

		public void RequestCurrentViewChange(IJTXView ipViewToChangeTo)
		{
			m_viewManager.RequestCurrentViewChange(ipViewToChangeTo);
		}

		#endregion

		#region IJTXApplicationAdmin Members


		public object Owner
		{
			get
			{
				return m_pOwner;
			}
		}

		#endregion

		#region IJTXApplication2 Members

		public void RequestClearAllViews()
		{
			m_viewManager.ClearAllViews();
		}
		#endregion

		#region IJTXApplicationAdmin Members


		public void Suspend()
		{
			if (OnApplicationSuspend != null)
				OnApplicationSuspend(new EventArgs());
		}

		public void Resume()
		{
			if (OnApplicationResume != null)
				OnApplicationResume(new EventArgs());
		}

		#endregion

		#region Additional methods
		public static JTXApplication GetInstance()
		{
			return m_pInstance;
		}

		#endregion

		#region IJTXApplication2 Members

		public ESRI.ArcGIS.JTX.IJTXUser CurrentUser
		{
			// Read from the configuration cache on each access, so it follows SetCurrentDatabase.
			get { return ConfigurationCache.GetCurrentJTXUser(); }
		}

		public string SearchText
		{
			get { return m_strSearchText; }
			// The value is only stored; no event is raised when it changes.
			set { m_strSearchText = value;}
		}
		#endregion
	}
}
