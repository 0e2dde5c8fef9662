using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A view that the view manager loads from the UI configuration: a contents panel beside a view panel.
	/// </summary>
	public interface IJTXView
	{
		string Name { get; set; }
		string ConfigurationXML { set; }
		IJTXContentsPanel ContentsPanel { get; }
		IJTXViewPanel ViewPanel { get; }
		Image Icon { get; }
		void OnCreate(IJTXApplication ipApplication);
	}

	public interface IJTXJobView : IJTXView { }

	public interface IJTXJobView2 : IJTXJobView
	{
		bool AllowConfigOverride { set; }
	}

	public interface IJTXContentsPanel
	{
		Control Panel { get; }
		void Attach(IJTXApplication ipApplication, IJTXView ipView);
	}

	public interface IJTXJobContentsPanel : IJTXContentsPanel
	{
		void AddSearchQuery(IJTXTempJobQuery ipTempJobQuery, string strName);
		void RunLastJobQuery();
	}

	public interface IJTXViewPanel
	{
		void Attach(IJTXApplication ipApplication, IJTXView ipView);
		bool IsDirty { get; }
		bool CanUndo { get; }
		bool CanRedo { get; }
		bool CanSave { get; }
		void Save();
		void SaveAll();
		void Undo();
		void Redo();
	}

	/// <summary>
	/// The view panel of the Jobs view: the query results, the selected jobs and the panels that show them.
	/// </summary>
	public interface IJTXJobViewPanel : IJTXViewPanel
	{
		List<IJTXJob> SelectedJobs { get; }
		List<IJTXJobPanel> JobPanels { get; }
		List<IJTXJobResultsPanel> JobResultsPanels { get; }
		IJTXQueryResults CurrentResults { get; }
		IJTXJobPanel CurrentJobPanel { get; }
		IJTXJobResultsPanel CurrentJobResultsPanel { get; }
		void SetJobResults(IJTXQueryResults ipJobResults);
	}

	public interface IJTXTabbedView
	{
		void RotateTabLeft();
		void RotateTabRight();
	}

	public interface IJTXDockableWindowView
	{
		IJTXSubViewArea[] Areas { get; }
	}

	public interface IJTXViewVisibility
	{
		void ReloadViewVisiblility();
	}

	/// <summary>
	/// A panel that reads its own part of the UI configuration XML.
	/// </summary>
	public interface IJTXXMLConfiguration
	{
		string ConfigurationXML { set; }
	}
}
