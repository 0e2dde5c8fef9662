using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Fills a panel from a job.
	/// </summary>
	public delegate void JobLoader(IJTXJob ipJob);

	/// <summary>
	/// Holds the job given to a panel, so that the panel loads it only when it is shown.
	/// </summary>
	public class JobCache
	{
		private readonly JobLoader m_loader;

		public JobCache(JobLoader loader)
		{
			m_loader = loader;
		}

		public IJTXJob CachedJob { get; set; }

		public bool IsJobCached
		{
			get { return CachedJob != null; }
		}

		public void LoadCachedJob()
		{
			m_loader(CachedJob);
		}
	}
}
