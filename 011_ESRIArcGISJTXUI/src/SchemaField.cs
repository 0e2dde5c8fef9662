using System;
using System.Xml.Serialization;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Class SchemaField
    /// </summary>
    public class SchemaField
    {
        #region member variables
        /// <summary>
        /// Fields start as empty strings, not null, so a new instance reports FieldFullName as ".".
        /// </summary>
        private string m_strFieldName = "";
        private string m_strFieldAlias = "";
        private string m_strType = "";
        private string m_strJoinKey = "";
        private string m_strParentTable = "";
        private string m_strParentTableAlias = "";
        #endregion

        #region properties
        /// <summary>
        /// Gets or sets the name of the short field.
        /// </summary>
        /// <value>Short name of the field.</value>
        public string FieldShortName { get => m_strFieldName; set => m_strFieldName = value; }

        /// <summary>
        /// Gets or sets the name of the field.
        /// </summary>
        /// <value>Full name of the field.</value>
        public string FieldFullName
        {
            // Joins the parent table and the short name, e.g. ParentTable "PARCELS" and
            // FieldShortName "OWNER" give "PARCELS.OWNER".
            get =>
                string.Format(@"{0}.{1}", m_strParentTable, m_strFieldName);
            set
            {
                // Only a value with exactly one dot is applied. "OWNER" or "db.PARCELS.OWNER"
                // leaves both parts unchanged without error, and a null value throws from Split.
                var curNames = value.Split('.');
                if (curNames.Length == 2)
                {
                    m_strParentTable = curNames[0];
                    m_strFieldName = curNames[1];
                }
            }
        }

        /// <summary>
        /// Gets or sets the alias of the field.
        /// </summary>
        /// <value>The alias.</value>
        public string FieldAlias { get => m_strFieldAlias; set => m_strFieldAlias = value; }
        /// <summary>
        /// Gets or sets the type of the field.
        /// </summary>
        /// <value>The type.</value>
        public string FieldType { get => m_strType; set => m_strType = value; }
        /// <summary>
        /// Gets or sets the join key.
        /// </summary>
        /// <value>The join key.</value>
        public string JoinKey { get => m_strJoinKey; set => m_strJoinKey = value; }
        /// <summary>
        /// Gets or sets the parent table.
        /// </summary>
        /// <value>The parent table.</value>
        public string ParentTable { get => m_strParentTable; set => m_strParentTable = value; }
        /// <summary>
        /// Gets or sets the parent table alias.
        /// </summary>
        /// <value>The parent table alias.</value>
        public string ParentTableAlias { get => m_strParentTableAlias; set => m_strParentTableAlias = value; }
        #endregion

        #region ToString
        /// <summary>
        /// Returns a <see cref="System.String" /> that represents this instance.
        /// </summary>
        /// <returns>
        /// A <see cref="System.String" /> that represents this instance.
        /// </returns>
        public override string ToString()
        {
            // Shows the table-qualified name, e.g. "PARCELS.OWNER".
            return FieldFullName;
        }
        #endregion
    }
}
