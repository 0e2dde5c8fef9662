using System;
using System.Linq;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// The job panels registered in the database, and for whom each is hidden. Kept in the database's
	/// configuration properties: JOBPANEL_&lt;class&gt; holds the class GUID, JOBPANEL_HIDDEN_&lt;class&gt; the
	/// comma-separated users and groups that do not see the panel.
	/// </summary>
	internal class TabVisibility
	{
		private IJTXDatabase m_database;
		private IJTXConfigurationProperties m_properties;

		public TabVisibility(IJTXDatabase ipDatabase)
		{
			Database = ipDatabase;
		}

		public IJTXDatabase Database
		{
			set
			{
				m_database = value;
				m_properties = (IJTXConfigurationProperties)value.ConfigurationManager;
			}
		}

		public bool ContainsJobPanel(string strClassName)
		{
			return m_properties.PropertyExists("JOBPANEL_" + strClassName);
		}

		public void AddCustomJobPanel(string strClassName, string strGuid)
		{
			m_properties.SetProperty("JOBPANEL_" + strClassName, strGuid);
		}

		/// <summary>
		/// Only a panel whose visibility is configured can be hidden.
		/// </summary>
		public bool CanChangeVisibility(string strClassName)
		{
			return m_properties.PropertyExists("JOBPANEL_HIDDEN_" + strClassName);
		}

		public bool GetTabVisibilityForCurrentUser(string strClassName)
		{
			string[] hidden = (m_properties.GetProperty("JOBPANEL_HIDDEN_" + strClassName) ?? "").Split(',').Select(s => s.Trim()).ToArray();
			IJTXUser ipUser = ConfigurationCache.GetCurrentJTXUser();
			if (ipUser == null)
				return true;
			if (hidden.Contains(ipUser.UserName, StringComparer.OrdinalIgnoreCase))
				return false;
			IJTXUserGroupSet ipGroups = m_database.ConfigurationManager.UserGroups;
			for (int i = 0; i < ipGroups.Count; i++)
			{
				IJTXUserSet ipMembers = ipGroups[i].Users;
				for (int j = 0; j < ipMembers.Count; j++)
					if (ipMembers[j].UserName == ipUser.UserName && hidden.Contains(ipGroups[i].Name, StringComparer.OrdinalIgnoreCase))
						return false;
			}
			return true;
		}
	}

	/// <summary>
	/// The message levels that the panels pass to the database log.
	/// </summary>
	internal static class LogMessageType
	{
		public const int esriLogMessageTypeInformation = 5;
	}
}
