using System.Collections.Generic;
using System.Xml;
namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Fills the inherited domain list from XML. FieldDomain exposes this same instance as its base
    /// type.
    /// </summary>
    sealed class SchemaFieldDomainFactory : SchemaFieldDomain
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="SchemaFieldDomainFactory"/> class.
        /// </summary>
        public SchemaFieldDomainFactory()
        {
            SchemaDomainField();
        }

        /// <summary>
        /// Loads the domain.
        /// </summary>
        /// <param name="xmlNode">The XML node.</param>
        public void LoadDomain(XmlNode xmlNode)
        {
            // The node and each child need a "name" attribute, and each child a "value" attribute.
            // A missing one throws NullReferenceException. Children whose value is not an integer
            // are skipped, and entries are added in document order.
            m_strDomainName = xmlNode.Attributes["name"].Value;

            System.Collections.IEnumerator enumerator =
                xmlNode.ChildNodes.GetEnumerator();
            while (enumerator.MoveNext())
            {
                XmlNode aNode = enumerator.Current as XmlNode;
                int intVal = 0;
                string domainName = aNode.Attributes["name"].Value;
                if (int.TryParse(aNode.Attributes["value"].Value, out intVal))
                {
                    AddDomainRecord(domainName, intVal);
                }
            }
        }

        /// <summary>
        /// Adds the domain record.
        /// </summary>
        /// <param name="strName">Name of the string.</param>
        /// <param name="value">The value.</param>
        private void AddDomainRecord(string strName, int value)
        {
            m_domainList.Add(
                new KeyValuePair<string, int>(strName, value));
        }

        public SchemaFieldDomain FieldDomain
        {
            // Returns this instance, not a copy, so changes through it affect the factory.
            get { return this; }
        }
    }
}
