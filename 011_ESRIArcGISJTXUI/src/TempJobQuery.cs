using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A query that is listed under the contents tree's "Search" node until the user stores it.
	/// </summary>
	public interface IJTXTempJobQuery
	{
		IJTXQuery JobQuery { get; }
		/// <summary>
		/// Stores the query as a job query in the container.
		/// </summary>
		void MakePermanent(IJTXJobQueryContainer ipContainer);
	}

	public class TempJobQuery : IJTXTempJobQuery
	{
		private readonly IJTXQuery m_ipQuery;

		public TempJobQuery(IJTXQuery ipQuery)
		{
			m_ipQuery = ipQuery;
		}

		/// <summary>
		/// A query that a search built (bSearch); it is held the same way.
		/// </summary>
		public TempJobQuery(IJTXQuery ipQuery, bool bSearch) : this(ipQuery)
		{
		}

		public IJTXQuery JobQuery
		{
			get { return m_ipQuery; }
		}

		public void MakePermanent(IJTXJobQueryContainer ipContainer)
		{
			IJTXJobQuery ipJobQuery = ipContainer.CreateJobQuery();
			ipJobQuery.Name = string.Format(Properties.Resources.SearchResultCount, ipContainer.Queries.Count + 1);
			ipJobQuery.Tables = m_ipQuery.Tables;
			ipJobQuery.FieldNames = m_ipQuery.FieldNames;
			ipJobQuery.FieldDescriptions = m_ipQuery.FieldDescriptions;
			ipJobQuery.WhereClause = m_ipQuery.WhereClause;
			ipJobQuery.OrderBy = m_ipQuery.OrderBy;
			ipJobQuery.Store();
		}
	}
}
