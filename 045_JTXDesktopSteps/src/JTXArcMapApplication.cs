using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;

namespace JTXDesktopSteps
{
	/// <summary>
	/// The application that the steps' job panels attach to when they run outside the desktop client (in ArcMap):
	/// it holds the database the workflow engine gave the step; it has no views, menus or toolbars.
	/// </summary>
	public class JTXArcMapApplication : IJTXApplication
	{
		private static JTXArcMapApplication s_instance;
		private IJTXDatabase m_ipDatabase;

		private JTXArcMapApplication(IJTXDatabase ipDatabase)
		{
			m_ipDatabase = ipDatabase;
		}

		/// <summary>The one instance, on the database given last.</summary>
		public static IJTXApplication GetInstance(IJTXDatabase ipDatabase)
		{
			if (s_instance == null)
				s_instance = new JTXArcMapApplication(ipDatabase);
			s_instance.m_ipDatabase = ipDatabase;
			return s_instance;
		}

		public IJTXDatabase CurrentDatabase
		{
			get { return m_ipDatabase; }
		}

		public void SetCurrentDatabase(IJTXDatabase pDatabase)
		{
			m_ipDatabase = pDatabase;
		}

		public IJTXView CurrentView { get { return null; } }
		public IJTXToolbarGroupDef MainMenu { get { return null; } }
		public int ToolbarCount { get { return 0; } }
		public IJTXToolbarGroupDef GetToolbar(int index) { return null; }
		public string StatusMessage { get; set; }
		public object Owner { get { return null; } }
		public void Shutdown() { }
		public void Suspend() { }
		public void Resume() { }
		public void RequestLoadViews() { }
		public void RequestCurrentViewChange(IJTXView ipViewToChangeTo) { }
		public void RequestClearAllViews() { }

		public event OnAddViewEventHandler OnAddView;
		public event OnViewChangedEventHandler OnViewChanged;
		public event OnViewClosingEventHandler OnViewClosing;
		public event OnViewClosedEventHandler OnViewClosed;
		public event OnDatabaseChangedEventHandler OnDatabaseChanged;
		public event OnStatusBarMessageUpdatedEventHandler OnStatusBarMessageUpdated;
		public event OnApplicationShutdownEventHandler OnApplicationShutdown;
		public event OnApplicationSuspendEventHandler OnApplicationSuspend;
		public event OnApplicationResumeEventHandler OnApplicationResume;
	}
}
