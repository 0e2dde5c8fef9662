using System;
using System.Collections.Generic;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
  static class QueryUtilities
  {
    /// <summary>
    /// Converts ESRI's esriFieldType enumeration to Schema Walker's numeric, string, datetime type
    /// </summary>
    /// <param name="eFieldType"></param>
    /// <returns></returns>
    public static string ConvertESRIFieldTypeToSchemaWalkerType(esriFieldType eFieldType)
    {
      // Only the date type and the four number types get their own category; every other type, OID
      // and GUID included, falls to "string", e.g. esriFieldTypeOID gives "string".
      switch (eFieldType)
      {
        case esriFieldType.esriFieldTypeDate:
          return "datetime";

        case esriFieldType.esriFieldTypeSmallInteger:
        case esriFieldType.esriFieldTypeInteger:
        case esriFieldType.esriFieldTypeSingle:
        case esriFieldType.esriFieldTypeDouble:
          return "numeric";

        default:
          return "string";
      }
    }

    /// <summary>
    /// Gets a where clause out of the field chooser control and filter control
    /// </summary>
    /// <param name="schemaWalker"></param>
    /// <param name="queryFieldChooserControl"></param>
    /// <param name="queryFilterControl"></param>
    /// <returns></returns>
    public static string GetStandardWhereClause(SchemaXMLWalker schemaWalker,QueryFieldChooserControl queryFieldChooserControl,
                                                QueryFilterControl queryFilterControl)
    {
      string sSystemWhereClause = GetStandardSystemWhereClause(schemaWalker, queryFieldChooserControl);

      return GetStandardWhereClause(sSystemWhereClause, queryFilterControl.SQL);
    }

    /// <summary>
    /// Gets a standard where clause out of the system where clause and user where clause.  The result will look like:
    /// "SystemWhereClause AND (UserWhereClause)"
    /// </summary>
    /// <param name="strSysWhereClause"></param>
    /// <param name="strUserWhereClause"></param>
    /// <returns></returns>
    public static string GetStandardWhereClause(string strSysWhereClause, string strUserWhereClause)
    {
      string strComputedWhereClause = strSysWhereClause;

      if (!string.IsNullOrEmpty(strComputedWhereClause))
      {
        if (!string.IsNullOrEmpty(strUserWhereClause))
        {
          // The user text is wrapped in parentheses so an OR inside it stays under the AND, e.g.
          // "A.ID=B.ID" and "X=1 OR Y=2" give "A.ID=B.ID AND (X=1 OR Y=2)".
          strComputedWhereClause = strComputedWhereClause + " AND (" + strUserWhereClause + ")";
        }

      }
      else
      {
        // With no system clause the user text is returned as is, unwrapped, and may itself be null
        // or empty.
        strComputedWhereClause = strUserWhereClause;
      }
      return strComputedWhereClause;
    }

    /// <summary>
    /// Gets the standard system where clause by inspecting the fields and joins in the field
    /// chooser control
    /// </summary>
    /// <param name="schemaWalker"></param>
    /// <param name="queryFieldChooserControl"></param>
    /// <returns></returns>
    public static string GetStandardSystemWhereClause(SchemaXMLWalker schemaWalker, QueryFieldChooserControl queryFieldChooserControl)
    {
      Dictionary<SchemaField, SchemaField> fieldsAndJoins = queryFieldChooserControl.FieldsAndJoins;
      // Starts empty rather than null, so no joins yields an empty string; conditions are ANDed in
      // dictionary order.
      string strWhereClause = "";
      foreach (KeyValuePair<SchemaField, SchemaField> kvp in fieldsAndJoins)
      {
        SchemaField sfJoin = kvp.Value;
        // Entries with no join field add no condition.
        if (sfJoin != null)
        {
          string sqlJoin = schemaWalker.GetJoinField(sfJoin.ParentTable, sfJoin.FieldShortName);
          if (!string.IsNullOrEmpty(sqlJoin))
          {
            if (!string.IsNullOrEmpty(strWhereClause))
              strWhereClause += " AND ";

            strWhereClause += sqlJoin + "=" + sfJoin.FieldFullName;
          }

          else if (!string.IsNullOrEmpty(sfJoin.JoinKey))
          {
            string sJoinKeyText = (sfJoin.JoinKey + "=" + sfJoin.FieldFullName);
            // The join-key fallback skips a condition already present in the clause; the
            // GetJoinField branch adds without that check.
            if (!strWhereClause.Contains(sJoinKeyText))
            {
              if (!string.IsNullOrEmpty(strWhereClause))
                strWhereClause += " AND ";
              strWhereClause += sJoinKeyText;
            }
          }
        }

      }

      return strWhereClause;
    }
  }
}
