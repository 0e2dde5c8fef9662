/*
 * Wraps a JobAssignmentTree in a TreeDropdown. AssignmentChanged is raised only when a node is
 * selected in the tree, not when code sets the assignment through SetAssignment.
 */
using System.Collections.Generic;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// A drop-down that shows a JobAssignmentTree: pick the user or group a job or path is assigned to.
	/// </summary>
	public class JobAssignmentTreeDropDown : TreeDropdown
	{
		public delegate void AssignmentChangedEventHandler();

		public event AssignmentChangedEventHandler AssignmentChanged;

		private readonly JobAssignmentTree m_assignmentTree;
		/// <summary>
		/// True while SetAssignment runs, so the AfterSelect handler does not raise
		/// AssignmentChanged for a selection made by code.
		/// </summary>
		private bool m_bSetting;

		public JobAssignmentTreeDropDown() : this(new JobAssignmentTree())
		{
		}

		private JobAssignmentTreeDropDown(JobAssignmentTree tree) : base(tree)
		{
			m_assignmentTree = tree;
			tree.AfterSelect += (s, e) =>
			{
				if (!m_bSetting)
					AssignmentChanged?.Invoke();
			};
		}

		public jtxAssignmentType AssignmentType
		{
			get { return m_assignmentTree.AssignmentType; }
		}

		public string AssignedTo
		{
			get { return m_assignmentTree.AssignedTo; }
		}

		public void LoadItems(List<string> users, List<string> groups)
		{
			m_assignmentTree.LoadItems(users, groups);
		}

		public bool SetAssignment(jtxAssignmentType assignType, string assignedTo)
		{
			m_bSetting = true;
			try
			{
				bool bFound = m_assignmentTree.SetAssignment(assignType, assignedTo);
				// Copies the tree's selection to the drop-down's SelectedNode, so the shown node
				// matches the assignment just set.
				SelectedNode = m_assignmentTree.SelectedNode;
				return bFound;
			}
			finally
			{
				// Reset in finally, so an exception from the tree does not stop later user
				// selections from raising the event.
				m_bSetting = false;
			}
		}
	}
}
