using System.Collections;
using System.Collections.Generic;
using System.Xml;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Walks the fields of the query schema: Field elements (inside their Table element) or SchemaField objects.
	/// </summary>
	public class SchemaFieldEnumerator
	{
		protected IEnumerator m_nodeIter;
		protected bool bSchemaFieldIter;

		public bool MoveNext()
		{
			return m_nodeIter != null && m_nodeIter.MoveNext();
		}

		public SchemaField Current
		{
			get
			{
				if (bSchemaFieldIter)
					return (SchemaField)m_nodeIter.Current;
				XmlNode node = (XmlNode)m_nodeIter.Current, table = node.ParentNode;
				return new SchemaField
				{
					ParentTable = table.Attributes["name"].Value,
					ParentTableAlias = table.Attributes["alias"]?.Value ?? table.Attributes["name"].Value,
					FieldShortName = node.Attributes["name"].Value,
					FieldAlias = node.Attributes["alias"]?.Value ?? node.Attributes["name"].Value,
					FieldType = node.Attributes["type"]?.Value ?? "string",
					JoinKey = node.Attributes["joinKey"]?.Value ?? ""
				};
			}
		}
	}

	/// <summary>
	/// The coded values of a field's domain: name and integer value.
	/// </summary>
	public class SchemaFieldDomain
	{
		protected string m_strDomainName = "";
		protected List<KeyValuePair<string, int>> m_domainList;

		/// <summary>
		/// Starts an empty domain.
		/// </summary>
		protected void SchemaDomainField()
		{
			m_strDomainName = "";
			m_domainList = new List<KeyValuePair<string, int>>();
		}

		public string DomainName => m_strDomainName;

		public IEnumerator<KeyValuePair<string, int>> DomainEnumerator => (m_domainList ?? new List<KeyValuePair<string, int>>()).GetEnumerator();
	}
}
