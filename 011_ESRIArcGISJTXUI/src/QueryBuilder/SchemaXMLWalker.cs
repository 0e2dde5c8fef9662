using System.Collections.Generic;
using System.Xml;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
	/// <summary>
	/// Which tables of the schema a query may use: those of job queries, of reports, or both.
	/// </summary>
	public enum QueryTypeFilter { Query, Report, Both }

	public delegate void OnInputQueryFieldsUpdatedHandler(object sender);

	/// <summary>
	/// Reads the query schema (JTXSchema.xml, shipped in this assembly): the tables a job query may use, their fields
	/// with alias, type and join key ("TABLE.FIELD" of the table the field joins to), and the coded domains of fields.
	/// </summary>
	public class SchemaXMLWalker
	{
		private static XmlDocument s_schema;
		private QueryTypeFilter m_filter = QueryTypeFilter.Both;

		public SchemaXMLWalker()
		{
			if (s_schema == null)
			{
				XmlDocument doc = new XmlDocument { XmlResolver = null };
				using (System.IO.Stream s = typeof(SchemaXMLWalker).Assembly.GetManifestResourceStream("ESRI.ArcGIS.JTXUI.QueryBuilder.JTXSchema.xml"))
					doc.Load(s);
				s_schema = doc;
			}
		}

		public QueryTypeFilter QueryFilter
		{
			set { m_filter = value; }
		}

		private string TableFilter => m_filter == QueryTypeFilter.Both ? "" : "[@use='" + m_filter + "' or @use='Both' or not(@use)]";

		public SchemaFieldEnumerator GetFieldEnumerator()
		{
			return new SchemaFieldEnumeratorFactory { TableNodeList = s_schema.SelectNodes("/Schema/Table" + TableFilter + "/Field") };
		}

		/// <summary>
		/// The fields of the table that a join key ("TABLE.FIELD") leads to.
		/// </summary>
		public IEnumerable<SchemaFieldEnumerator> GetJoinFields(string strJoinKey)
		{
			string table = strJoinKey.Split('.')[0];
			yield return new SchemaFieldEnumeratorFactory { TableNodeList = s_schema.SelectNodes("/Schema/Table[@name='" + table + "']/Field") };
		}

		public string GetTableAlias(string strTable)
		{
			XmlNode t = s_schema.SelectSingleNode("/Schema/Table[@name='" + strTable + "']");
			return t?.Attributes["alias"]?.Value ?? strTable;
		}

		public string GetFieldAlias(string strTable, string strField)
		{
			return Field(strTable, strField)?.Attributes["alias"]?.Value ?? strField;
		}

		public string GetJoinField(string strTable, string strField)
		{
			return Field(strTable, strField)?.Attributes["joinKey"]?.Value ?? "";
		}

		private XmlNode Field(string strTable, string strField)
		{
			return s_schema.SelectSingleNode("/Schema/Table[@name='" + strTable + "']/Field[@name='" + strField + "']");
		}

		public SchemaFieldDomain GetFieldDomain(SchemaField schemaField)
		{
			SchemaFieldDomainFactory domain = new SchemaFieldDomainFactory();
			string name = Field(schemaField.ParentTable, schemaField.FieldShortName)?.Attributes["domain"]?.Value;
			XmlNode node = name == null ? null : s_schema.SelectSingleNode("/Schema/Domain[@name='" + name + "']");
			if (node != null)
				domain.LoadDomain(node);
			return domain.FieldDomain;
		}

		/// <summary>
		/// The values of the field in the database's table.
		/// </summary>
		public ICursor QueryFieldRecords(SchemaField schemaField, IJTXDatabase ipDatabase)
		{
			IQueryDef ipQueryDef = ((IFeatureWorkspace)ipDatabase.JTXWorkspace).CreateQueryDef();
			ipQueryDef.Tables = ipDatabase.QualifyDatasetName(schemaField.ParentTable);
			ipQueryDef.SubFields = schemaField.FieldShortName;
			return ipQueryDef.Evaluate();
		}
	}
}
