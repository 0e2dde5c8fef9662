using System;
using System.Collections.Generic;
using System.Drawing;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	public delegate void OnJobUpdatedEventHandler(object sender, JobUpdatedEventArgs e);
	public delegate void OnJobInvalidatedEventHandler(object sender, JobInvalidatedEventArgs e);
	public delegate void OnSelectedJobChangedEventHandler(object sender, SelectedJobChangedEventArgs e);
	public delegate void OnJobDeletedEventHandler(object sender, JobDeletedEventArgs e);

	public class JobUpdatedEventArgs : EventArgs { }

	public class JobInvalidatedEventArgs : EventArgs
	{
		public JobInvalidatedEventArgs(int jobID) { InvalidatedJobID = jobID; }
		public int InvalidatedJobID { get; private set; }
	}

	public class SelectedJobChangedEventArgs : EventArgs
	{
		public SelectedJobChangedEventArgs(List<int> selectedJobIDs) : this(selectedJobIDs, false) { }
		public SelectedJobChangedEventArgs(List<int> selectedJobIDs, bool bAfterDelete)
		{
			SelectedJobIDList = selectedJobIDs;
			AfterDelete = bAfterDelete;
		}
		public List<int> SelectedJobIDList { get; private set; }
		/// <summary>True when the selection changed because jobs were deleted.</summary>
		public bool AfterDelete { get; private set; }
	}

	public class JobDeletedEventArgs : EventArgs
	{
		public JobDeletedEventArgs(ref int[] deletedJobIDs) { DeletedJobIDs = deletedJobIDs; }
		public int[] DeletedJobIDs { get; private set; }
	}

	public class WorkflowUpdatedEventArgs : EventArgs
	{
		public WorkflowUpdatedEventArgs(IJTXJob job) { Job = job; }
		public IJTXJob Job { get; private set; }
	}

	/// <summary>
	/// A docked panel of the Jobs view that shows and edits the selected job.
	/// </summary>
	public interface IJTXJobPanel
	{
		string Name { get; }
		string Caption { get; }
		string Title { get; }
		string Tooltip { get; }
		Image Icon { get; }
		bool IsVisible { get; }
		bool IsDirty { get; }
		bool CanUndo { get; }
		bool CanRedo { get; }
		bool CanSave { get; }
		void Attach(IJTXApplication ipApplication);
		void SetJob(IJTXJob ipJob);
		void SetJobs(List<IJTXJob> jobs);
		void RefreshJob();
		void Save();
		void Undo();
		void Redo();
		event OnJobUpdatedEventHandler OnJobUpdated;
		event OnJobInvalidatedEventHandler OnJobInvalidated;
	}

	/// <summary>
	/// A job panel that takes the job again after its workflow changed instead of a full refresh.
	/// </summary>
	public interface IJTXWorkflowInfoPanel
	{
		void RefreshWorkflowInfo(IJTXJob pJob);
	}

	public interface IJTXWorkflowPanel2
	{
		event EventHandler<WorkflowUpdatedEventArgs> OnWorkflowUpdated;
	}

	/// <summary>
	/// A docked panel of the Jobs view that shows the query results and selects jobs among them.
	/// </summary>
	public interface IJTXJobResultsPanel
	{
		string Name { get; }
		IJTXDatabase Database { get; }
		bool IsVisible { get; }
		List<IJTXJob> SelectedJobs { get; }
		void Attach(IJTXApplication ipApplication);
		void SetSelectedJobs(List<IJTXJob> jobs);
		void SetJobResults(IJTXQueryResults ipJobResults);
		event OnSelectedJobChangedEventHandler OnSelectedJobChanged;
	}

	public interface IJTXJobResultsPanel2 : IJTXJobResultsPanel
	{
		string Title { get; }
		string Caption { get; }
		event OnJobDeletedEventHandler OnJobDeleted;
	}

	/// <summary>
	/// The map panel whose area of interest the AOI commands draw and edit.
	/// </summary>
	public interface IJTXAOIPanel
	{
		void Refresh(esriViewDrawPhase drawPhase);
		IJTXApplication Application { get; }
		IJTXJob CurrentJob { get; }
		ILayer CurrentSelectedLayer { get; }
		List<ILayer> Layers { get; }
		IPolygon CurrentAOI { get; set; }
		IGeometry CurrentLOI { get; set; }
	}

	public interface IJTXLOIPanel
	{
		bool Editable { get; }
	}

	public interface IJTXAOICommand
	{
		void Attach(IJTXAOIPanel aoiPanel);
	}
}
