using System.Collections.Generic;
using System.IO;
using System.Xml;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// The result of a job query: its XML (/RS/COLUMNS/COLUMN, /RS/ROW/VALUE with the job id first) and the job ids it holds.
	/// </summary>
	public interface IJTXQueryResults
	{
		string XML { get; set; }
		List<int> JobIDs { get; }
		IJTXJob GetJob(int jobID);
	}

	/// <summary>
	/// Query results of jobs just created, which hand their job set on once instead of loading the jobs again.
	/// </summary>
	public interface IJTXJobCreatedQueryResults : IJTXQueryResults
	{
		IJTXJobSet JobSet { get; set; }
	}

	public class JTXQueryResults : IJTXQueryResults
	{
		private readonly IJTXApplication m_ipApplication;
		private string m_strXML = "";
		private readonly List<int> m_jobIDs = new List<int>();

		public JTXQueryResults(IJTXApplication ipApplication)
		{
			m_ipApplication = ipApplication;
		}

		/// <summary>
		/// Runs the query on the application's database.
		/// </summary>
		public JTXQueryResults(IJTXApplication ipApplication, IJTXJobQuery ipJobQuery) : this(ipApplication)
		{
			XML = ipJobQuery.EvaluateXML();
		}

		public string XML
		{
			get { return m_strXML; }
			set
			{
				m_strXML = value;
				m_jobIDs.Clear();
				if (string.IsNullOrEmpty(value))
					return;
				XmlDocument doc = new XmlDocument { XmlResolver = null };
				doc.Load(new XmlTextReader(new StringReader(value)) { XmlResolver = null });
				foreach (XmlNode row in doc.SelectNodes("/RS/ROW"))
				{
					int jobID;
					if (row.FirstChild != null && int.TryParse(row.FirstChild.InnerText, out jobID))
						m_jobIDs.Add(jobID);
				}
			}
		}

		public List<int> JobIDs
		{
			get { return m_jobIDs; }
		}

		/// <summary>
		/// Null when the job is not among the results.
		/// </summary>
		public IJTXJob GetJob(int jobID)
		{
			if (!m_jobIDs.Contains(jobID))
				return null;
			return m_ipApplication.CurrentDatabase.JobManager.GetJob(jobID);
		}
	}
}
