/*
 * Declares the contract that views, panels and commands use to reach the desktop client. It covers
 * the current view, database and user, the toolbars, the status message, shutdown, suspend and
 * resume calls, and requests to load, switch or clear views. Changes are announced through events
 * whose delegates each take one argument object. The argument classes take their values in the
 * constructor and expose them read-only. The file also declares the shortcut set and the contracts
 * for editable toolbar groups and text boxes.
 */
using System;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// The desktop client's application object, as views, panels and commands see it.
	/// </summary>
	public interface IJTXApplication
	{
		IJTXView CurrentView { get; }
		/// <summary>
		/// frmCreateJobs reads the database from here at each use, not once, so a
		/// SetCurrentDatabase between calls changes which database it works on.
		/// </summary>
		IJTXDatabase CurrentDatabase { get; }
		IJTXToolbarGroupDef MainMenu { get; }
		int ToolbarCount { get; }
		/// <summary>
		/// ToolbarCount gives how many toolbars GetToolbar is indexed over.
		/// </summary>
		IJTXToolbarGroupDef GetToolbar(int index);
		/// <summary>
		/// frmCreateJobs sets this to report how many jobs it created.
		/// </summary>
		string StatusMessage { get; set; }
		object Owner { get; }
		void Shutdown();
		void Suspend();
		void Resume();
		void SetCurrentDatabase(IJTXDatabase pDatabase);
		void RequestLoadViews();
		void RequestCurrentViewChange(IJTXView ipViewToChangeTo);
		void RequestClearAllViews();

		event OnAddViewEventHandler OnAddView;
		event OnViewChangedEventHandler OnViewChanged;
		event OnViewClosingEventHandler OnViewClosing;
		event OnViewClosedEventHandler OnViewClosed;
		event OnDatabaseChangedEventHandler OnDatabaseChanged;
		event OnStatusBarMessageUpdatedEventHandler OnStatusBarMessageUpdated;
		event OnApplicationShutdownEventHandler OnApplicationShutdown;
		event OnApplicationSuspendEventHandler OnApplicationSuspend;
		event OnApplicationResumeEventHandler OnApplicationResume;
	}

	/// <summary>
	/// Extends IJTXApplication with the current user and the search text.
	/// </summary>
	public interface IJTXApplication2 : IJTXApplication
	{
		IJTXUser CurrentUser { get; }
		string SearchText { get; set; }
	}

	public interface IJTXApplicationAdmin
	{
		void ShutdownDatabase();
		string ApplicationWorkingDir { get; }
		void RestoreWorkingDir();
	}

	/// <summary>
	/// The keyboard shortcuts that the main window hands to JTXMainControl.ExecuteCommand.
	/// </summary>
	public enum Shortcut { SaveAll, CreateSimpleJob, FindJob, FocusOnContents, RotateTabRight, RotateTabLeft }

	/// <summary>
	/// The view events each pass a single view in ViewEventUnaryArgs, except OnViewChanged, which
	/// passes both the view left and the view entered.
	/// </summary>
	public delegate void OnAddViewEventHandler(ViewEventUnaryArgs args);
	public delegate void OnViewChangedEventHandler(ViewEventBinaryArgs args);
	public delegate void OnViewClosingEventHandler(ViewEventUnaryArgs args);
	public delegate void OnViewClosedEventHandler(ViewEventUnaryArgs args);
	public delegate void OnDatabaseChangedEventHandler(DatabaseEventArgs e);
	public delegate void OnStatusBarMessageUpdatedEventHandler(StatusBarMessageChangedEventArgs e);
	/// <summary>
	/// The shutdown, suspend and resume events carry a plain EventArgs with no data.
	/// </summary>
	public delegate void OnApplicationShutdownEventHandler(EventArgs e);
	public delegate void OnApplicationSuspendEventHandler(EventArgs e);
	public delegate void OnApplicationResumeEventHandler(EventArgs e);

	public class ViewEventUnaryArgs : EventArgs
	{
		public ViewEventUnaryArgs(IJTXView view) { View = view; }
		public IJTXView View { get; private set; }
	}

	public class ViewEventBinaryArgs : EventArgs
	{
		public ViewEventBinaryArgs(IJTXView oldView, IJTXView newView) { OldView = oldView; NewView = newView; }
		public IJTXView OldView { get; private set; }
		public IJTXView NewView { get; private set; }
	}

	public class StatusBarMessageChangedEventArgs : EventArgs
	{
		public StatusBarMessageChangedEventArgs(string message) { Message = message; }
		public string Message { get; private set; }
	}

	public class DatabaseEventArgs : EventArgs
	{
		public DatabaseEventArgs(IJTXDatabase database) { Database = database; }
		public IJTXDatabase Database { get; private set; }
	}

	/// <summary>
	/// A toolbar group whose name, texts, state, icon and items are set from the UI configuration.
	/// </summary>
	public interface IJTXToolbarGroupEdit : IJTXToolbarGroup
	{
		/// <summary>
		/// Each member marked new hides the base member of the same name with a set-only one, so
		/// through a reference of this type these values can only be written.
		/// </summary>
		new string Name { set; }
		new string Caption { set; }
		new string ToolTip { set; }
		new bool Enabled { set; }
		new bool Visible { set; }
		bool Checked { set; }
		new System.Drawing.Image Icon { set; }
		void Add(IJTXToolbarItem pItem, bool bStartGroup, bool bShowText);
		void Remove(int index);
	}

	/// <summary>
	/// A toolbar text box: the text typed by the user and each key pressed in it.
	/// </summary>
	public interface IJTXToolbarTextBox : IJTXToolbarItem
	{
		int MaxLength { get; }
		void KeyPressed(System.Windows.Forms.Keys k);
		string UserText { set; }
	}
}
