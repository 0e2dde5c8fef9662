using System.Collections.Generic;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// Picks the user or group a job is assigned to, among those the current user may assign jobs to.
	/// </summary>
	public class AssignmentControl : UserControl
	{
		private readonly JobAssignmentTreeDropDown m_tree = new JobAssignmentTreeDropDown { Dock = DockStyle.Fill };
		private jtxAssignmentType m_type = jtxAssignmentType.jtxAssignmentTypeUnassigned;
		private string m_to = "";

		public AssignmentControl()
		{
			Controls.Add(m_tree);
			Height = 24;
			m_tree.AssignmentChanged += () => { m_type = m_tree.AssignmentType; m_to = m_tree.AssignedTo; };
		}

		/// <summary>
		/// Every user and group.
		/// </summary>
		public void AttachAsOmnipotent(IJTXDatabase ipDatabase)
		{
			Load(ConfigurationCache.GetUserList().Values.ToList(), ConfigurationCache.GetUserGroupList());
		}

		/// <summary>
		/// The users and groups the current user may assign jobs to: anyone with the right to assign any job, else the
		/// users of their groups (group assignment) or themselves (individual assignment).
		/// </summary>
		public void AttachAsJobMode(IJTXDatabase ipDatabase, IJTXJob ipJob)
		{
			if (ConfigurationCache.HasPrivilege(Constants.PRIV_ASSIGN_ANY_JOB))
			{
				AttachAsOmnipotent(ipDatabase);
				return;
			}
			List<string> users = new List<string>(), groups = new List<string>();
			if (ConfigurationCache.HasPrivilege(Constants.PRIV_GROUP_JOB_ASSIGN))
			{
				groups.AddRange(ConfigurationCache.GetMyGroups());
				users.AddRange(ConfigurationCache.GetUsersInMyGroups().Values);
			}
			else if (ConfigurationCache.HasPrivilege(Constants.PRIV_INDIVIDUAL_JOB_ASSIGN))
				users.Add(ConfigurationCache.GetCurrentJTXUser().FullName);
			Load(users, groups);
		}

		private void Load(List<string> users, List<string> groups)
		{
			m_tree.LoadItems(users, groups);
			m_tree.SetAssignment(m_type, m_to);
		}

		public string AssignedTo
		{
			get { return m_to; }
			set { m_to = value ?? ""; m_tree.SetAssignment(m_type, m_to); }
		}

		public jtxAssignmentType AssignedType
		{
			get { return m_type; }
			set { m_type = value; m_tree.SetAssignment(m_type, m_to); }
		}
	}
}
