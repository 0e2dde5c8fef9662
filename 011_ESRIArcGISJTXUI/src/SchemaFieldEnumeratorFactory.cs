using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml;

namespace ESRI.ArcGIS.JTXUI
{
  /// <summary>
  /// Factory class for SchemaFieldEnumerator.
  /// </summary>
  /// <remarks>
  /// <para><c>SchemaFieldEnumeratorFactory</c> creates and initializes an enumerator 
  /// for the SchemaFields used with the SchemaFieldEnumerator interface.
  /// The client needs to call one of the following properties before using the enumerator:
  /// <list type="bullet">
  /// <item>TableNodeList</item>
  /// <item>SchemaFieldList</item>
  /// </list>
  /// The values for the above properties can be obtained from the SchemaXMLWalker and 
  /// SchemaWorkspaceWalker classes.
  /// </para>
  /// <example>
  /// Get the XML doc containing SchemaFields from any source.i.e. from a 
  /// schema xml file or a schema xml file in the database.
  /// <code>
  /// SchemaXMLWalker schemaWalker;
  /// <see cref="SchemaXMLWalker.GetSchemaWorkspaceWalker"/>.LoadSchemaNameListFromWorkspace(m_pWorkspace);
  /// <see cref="SchemaXMLWalker"/>.OpenSchemaXmlDocFromGDB(m_pWorkspace);
  /// <see cref="SchemaXMLWalker.LoadSchemaFieldsFromTableNode"/>(table);
  /// SchemaFieldEnumeratorFactory OIDFieldEnumFactory = new <c>SchemaFieldEnumeratorFactory</c>();
  /// OIDFieldEnumFactory.<c>TableNodeList = schemaWalker.GetNodeListByXPath("Field[@IsOIDField=\"true\"]")</c>;
  /// while (OIDFieldEnumFactory.<see cref="SchemaFieldEnumerator.MoveNext"/>())
  /// {
  ///   SchemaField oidField = OIDFieldEnumFactory.<see cref="SchemaFieldEnumerator.Current"/> as SchemaField;
  /// }
  /// </code>
  /// Create another SchemaFieldEnumerator and use the SchemaFieldList to 
  /// initialize the enumerator.Hide fields that are not of type integer in this enumerator.
  /// <code>
  /// 
  /// SchemaFieldEnumeratorFactory visibleIntFieldEnumFactory = new <c>SchemaFieldEnumeratorFactory</c>();
  /// List&lt;SchemaField&gt; comparableFields = table.Fields.FindAll(delegate(SchemaField field)
  /// {
  ///   if (!string.Equals(field.FieldType, "Integer"))
  ///   {
  ///     field.IsHidden = true;
  ///   }
  ///   return true;
  /// });
  /// visibleIntFieldEnumFactory.SchemaFieldList = comparableFields;
  /// while (visibleIntFieldEnumFactory.FieldEnumerator.MoveNext())
  /// {
  ///   SchemaField visibleIntField = visibleIntFieldEnumFactory.FieldEnumerator.Current as SchemaField;
  /// }
  /// </code>
  /// </example>
  /// </remarks>
  internal sealed class SchemaFieldEnumeratorFactory : SchemaFieldEnumerator
  {
    /// <summary>
    /// Returns the factory itself, so MoveNext through FieldEnumerator or through the factory
    /// advances one shared position.
    /// </summary>
    public SchemaFieldEnumerator FieldEnumerator { get { return this; } }

    /// <summary>
    /// XML node list for <b>Table</b> tag.
    /// </summary>
    /// <value>XmlNodeList</value>
    /// <remarks>
    /// <para>Use this property to set the node list for the &lt;Field&gt; tag 
    /// containing appropriate filter.</para>
    /// </remarks>
    public XmlNodeList TableNodeList
    {
      set
      {
        // Replaces any earlier iterator, so enumeration restarts at the first node of the new
        // list. Unlike SchemaFieldList, this setter does not set bSchemaFieldIter. A null list
        // throws NullReferenceException.
        m_nodeIter = value.GetEnumerator();
      }
    }

    /// <summary>
    /// List of SchemaFields.
    /// </summary>
    /// <value>List&lt;SchemaField&gt;</value>
    /// <remarks>
    /// Use this property to set the SchemaField list for this enumerator.
    /// </remarks>
    public List<SchemaField> SchemaFieldList
    {
      set
      {
        // The enumerator is taken from the list as it stands; adding or removing items afterwards
        // makes the List enumerator throw InvalidOperationException on its next MoveNext.
        m_nodeIter = value.GetEnumerator();
        // Set only here, when m_nodeIter walks SchemaField items rather than XML nodes.
        bSchemaFieldIter = true;
      }
    }
  }    
}
