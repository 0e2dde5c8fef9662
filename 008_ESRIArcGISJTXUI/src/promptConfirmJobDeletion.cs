/*
 * Confirmation dialog that lists the chosen jobs by ID and name and, once accepted, deletes the
 * jobs or their versions one at a time through the current database's job manager. DeleteType sets
 * the title and label, JobIDs fills the list, and Accept records in ProcessedJobIDs only the IDs
 * whose deletion succeeded.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Lists the jobs to delete (or whose map or version to delete) and deletes them on OK.
	/// </summary>
	internal class promptConfirmJobDeletion : Form
	{
		public enum DeletionType { All, Map, Version }

		private readonly IJTXApplication m_ipApplication;
		private readonly ListView m_list;
		private readonly Label m_label;
		private int[] m_jobIDs = new int[0];
		private DeletionType m_type;

		public promptConfirmJobDeletion(IJTXApplication ipApplication)
		{
			m_ipApplication = ipApplication;
			DialogLayout.Begin(this, Properties.Resources.DelJobsTitle);
			m_label = DialogLayout.Row(this, null, new Label { Text = Properties.Resources.DelJobsLabel }, 36);
			m_list = DialogLayout.Row(this, null, new ListView { View = View.Details, FullRowSelect = true }, 150);
			m_list.Columns.Add(Properties.Resources.DelConfJobIDColumnName, 80);
			m_list.Columns.Add(Properties.Resources.DelConfJobNameColumnName, 300);
			DialogLayout.Buttons(this, Accept);
		}

		public DeletionType DeleteType
		{
			set
			{
				m_type = value;
				Text = value == DeletionType.Map ? Properties.Resources.DelMapsTitle : value == DeletionType.Version ? Properties.Resources.DelVerTitle : Properties.Resources.DelJobsTitle;
				m_label.Text = value == DeletionType.Map ? Properties.Resources.DelMapsLabel : value == DeletionType.Version ? Properties.Resources.DelVerLabel : Properties.Resources.DelJobsLabel;
			}
		}

		public int[] JobIDs
		{
			set
			{
				// Each job is loaded only to show its name; an ID that does not load is listed
				// with an empty name.
				m_jobIDs = value;
				m_list.Items.Clear();
				foreach (int id in value)
					m_list.Items.Add(new ListViewItem(new[] { id.ToString(), JobUtilities.LoadJob(m_ipApplication.CurrentDatabase, id)?.Name ?? "" }));
			}
		}

		/// <summary>
		/// The jobs that were deleted.
		/// </summary>
		public int[] ProcessedJobIDs { get; private set; } = new int[0];

		private bool Accept()
		{
			List<int> processed = new List<int>();
			IJTXJobManager ipJobManager = m_ipApplication.CurrentDatabase.JobManager;
			foreach (int id in m_jobIDs)
			{
				try
				{
					if (m_type == DeletionType.All)
						ipJobManager.DeleteJob(id, true);
					else if (m_type == DeletionType.Version)
					{
						// The version is deleted in the data workspace of the job's active
						// database, looked up by that database's ID.
						IJTXJob2 ipJob = (IJTXJob2)ipJobManager.GetJob(id);
						string strDatabaseID = ipJob.ActiveDatabase?.DatabaseID;
						ipJob.DeleteVersionEx(((IJTXDatabase2)m_ipApplication.CurrentDatabase).GetDataWorkspace(strDatabaseID, ""), strDatabaseID, ipJob.VersionName);
					}
					else
						throw new NotSupportedException(Properties.Resources.DelMapsTitle);
					processed.Add(id);
				}
				catch (Exception ex)
				{
					// A failure is reported for that job alone and the loop goes on, so one bad ID
					// does not stop the others.
					MessageBox.Show(this, id + ": " + ex.Message, Properties.Resources.ErrorDeleting, MessageBoxButtons.OK, MessageBoxIcon.Error);
				}
			}
			// Accept returns true even when some deletions failed; for IDs 4, 7 and 9 with 7
			// failing, ProcessedJobIDs becomes [4, 9].
			ProcessedJobIDs = processed.ToArray();
			return true;
		}
	}
}
