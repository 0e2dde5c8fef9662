// Stand-in for the workflow core (ESRI.ArcGIS.JTX): a job's extended properties. Each extended property table of
// JTX_AUX_PROPS (its FIELDS) is a table of the data file; a job's records are its rows whose FOREIGN_KEY column holds
// the job's ID, one attribute per field. Field i is described by the columns <name>_i of its JTX_AUX_PROPS row: TYPE
// (esriFieldType, text when absent), ALIAS, REQUIRED (true/false), DISPLAY_TYPE, DOMAIN, LIST_TABLE, LIST_DISPLAY,
// LIST_STORE, FILTER.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX
{
    internal partial class JTXJob : IJTXAuxProperties
    {
        private IJTXAuxContainerConfig2[] Containers
        {
            get
            {
                IJTXAuxContainerConfigSet set = ((JTXConfiguration)m_db.ConfigurationManager).GetRelatedContainers(JobType);
                return Enumerable.Range(0, set.Count).Select(i => set.Next()).ToArray();
            }
        }

        public string[] ContainerNames => Containers.Select(c => c.TableName).ToArray();

        /// <summary>The job's records in the one-to-one extended property tables of its job type.</summary>
        internal IEnumerable<JTXAuxRecordContainer> OneToOneContainers => Containers.Where(c => c.Cardinality == esriRelCardinality.esriRelCardinalityOneToOne)
            .Select(c => new JTXAuxRecordContainer(Data, c, ID));

        public IJTXAuxRecordContainer GetRecordContainer(string name)
        {
            IJTXAuxContainerConfig2 config = Containers.FirstOrDefault(c => c.TableName == name);
            return config == null ? null : new JTXAuxRecordContainer(Data, config, ID);
        }
    }

    internal partial class JTXAuxContainerConfig
    {
        internal string Alias(int index) { string a = Column("ALIAS", index); return a.Length > 0 ? a : get_FieldName(index); }
        internal bool Required(int index) { return Column("REQUIRED", index) == "true"; }
        internal esriFieldType Type(int index) { return int.TryParse(Column("TYPE", index), out int t) ? (esriFieldType)t : esriFieldType.esriFieldTypeString; }
    }

    internal class JTXAuxRecordContainer : IJTXAuxRecordContainer, IJTXAuxRecordContainerSchema2
    {
        private readonly JTXDataStore m_store;
        private readonly IJTXAuxContainerConfig2 m_config;
        private readonly int m_jobID;
        public JTXAuxRecordContainer(JTXDataStore store, IJTXAuxContainerConfig2 config, int jobID) { m_store = store; m_config = config; m_jobID = jobID; }
        public string TableName => m_config.TableName;
        public string TableAlias => m_config.TableName;
        public esriRelCardinality RelationshipType => m_config.Cardinality;

        private IEnumerable<XElement> Rows => JTXTables.Rows(m_store, TableName).Where(r => (int?)r.Attribute(m_config.ForeignKeyField) == m_jobID);
        public IJTXAuxRecordSet GetRecords() { return new JTXAuxRecordSet(Rows.Select(r => (IJTXAuxRecord)new JTXAuxRecord(m_store, r, m_config))); }
        public IJTXAuxRecord CreateRecord() { return new JTXAuxRecord(m_store, NewRow(m_jobID), m_config); }

        private XElement NewRow(int jobID)
        {
            XElement row = JTXTables.NewRow(m_store, TableName, "OBJECTID");
            row.SetAttributeValue(m_config.ForeignKeyField, jobID);
            return row;
        }

        /// <summary>Gives the other job a copy of each of this job's records.</summary>
        internal void CopyTo(int jobID)
        {
            foreach (XElement r in Rows.ToList())
                NewRow(jobID).Add(r.Attributes().Where(a => a.Name != "OBJECTID" && a.Name != m_config.ForeignKeyField));
        }

        public void DeleteRecord(IJTXAuxRecord record) { ((JTXAuxRecord)record).Row.Remove(); }

        private JTXAuxContainerConfig Config => (JTXAuxContainerConfig)m_config;
        public int Count => m_config.Count;
        public int get_DisplayOrder(int index) { return index + 1; }
        public jtxExtendedPropertiesDisplayType get_DisplayType(int index) { return m_config.get_DisplayType(index); }
        public string get_PropAlias(int index) { return Config.Alias(index); }
        public bool get_Required(int index) { return Config.Required(index); }
        /// <summary>
        /// This stub gives every field a length of 50 whatever its type or table, rather than the
        /// field's own length.
        /// </summary>
        public int get_Length(int index) { return 50; }
        public esriFieldType get_DataType(int index) { return Config.Type(index); }
        public string get_Domain(int index) { return m_config.get_FieldDomainName(index); }
        public string get_TableListClass(int index) { return m_config.get_TableListClass(index); }
        public string get_TableListDisplayField(int index) { return m_config.get_TableListDisplayField(index); }
        public string get_TableListStoreField(int index) { return m_config.get_TableListStoreField(index); }
        /// <summary>
        /// This stub makes every field editable and visible, and numbers the display order by field
        /// position. In the public product these are set per field in the extended property
        /// configuration.
        /// </summary>
        public bool get_CanUpdate(int index) { return true; }
        public bool get_UserVisible(int index) { return true; }
    }

    internal class JTXAuxRecordSet : JTXSet<IJTXAuxRecord>, IJTXAuxRecordSet { public JTXAuxRecordSet(System.Collections.Generic.IEnumerable<IJTXAuxRecord> i) : base(i) { } }

    /// <summary>A record: its fields are the container's, in their order, all editable; a field without a value is DBNull.</summary>
    internal class JTXAuxRecord : JTXRow, IJTXAuxRecord3
    {
        private readonly JTXAuxContainerConfig m_config;
        public JTXAuxRecord(JTXDataStore s, XElement r, IJTXAuxContainerConfig2 config) : base(s, r) { m_config = (JTXAuxContainerConfig)config; }
        public int Count => m_config.Count;
        public object get_Data(int index)
        {
            string v = Get(m_config.get_FieldName(index));
            if (v == null) return System.DBNull.Value;
            return get_DataType(index) == esriFieldType.esriFieldTypeDate ? (object)GetDate(m_config.get_FieldName(index)) : v;
        }
        public void set_Data(int index, object value) { Keep(m_config.get_FieldName(index), value == System.DBNull.Value ? null : value); }
        /// <summary>
        /// As in the container schema, this stub reports every field as editable and visible
        /// regardless of configuration.
        /// </summary>
        public bool get_CanUpdate(int index) { return true; }
        public bool get_Required(int index) { return m_config.Required(index); }
        public string get_PropName(int index) { return m_config.get_FieldName(index); }
        public string get_PropAlias(int index) { return m_config.Alias(index); }
        public string get_Domain(int index) { return m_config.get_FieldDomainName(index); }
        public esriFieldType get_DataType(int index) { return m_config.Type(index); }
        /// <summary>
        /// This stub returns a fixed 50 rather than the length of the field in its table.
        /// </summary>
        public int get_Length(int index) { return 50; }
        public string get_TableListClass(int index) { return m_config.get_TableListClass(index); }
        public string get_TableListDisplayField(int index) { return m_config.get_TableListDisplayField(index); }
        public string get_TableListStoreField(int index) { return m_config.get_TableListStoreField(index); }
        public jtxExtendedPropertiesDisplayType get_DisplayType(int index) { return m_config.get_DisplayType(index); }
        public string get_Filter(int index) { return m_config.get_Filter(index); }
        public int get_DisplayOrder(int index) { return index + 1; }
        public object DisplayProperty => m_config.get_FieldName(0);
        public bool get_UserVisible(int index) { return true; }

        /// <summary>The types that a field's value converts to; a field of another type takes any text.</summary>
        private static readonly Dictionary<esriFieldType, Type> ValueTypes = new Dictionary<esriFieldType, Type>
        {
            { esriFieldType.esriFieldTypeInteger, typeof(int) }, { esriFieldType.esriFieldTypeSmallInteger, typeof(short) },
            { esriFieldType.esriFieldTypeSingle, typeof(float) }, { esriFieldType.esriFieldTypeDouble, typeof(double) }, { esriFieldType.esriFieldTypeDate, typeof(DateTime) }
        };

        /// <summary>Writes the values set; a value that does not convert to its field's type is refused, and nothing is written.</summary>
        public void Store()
        {
            for (int i = 0; i < Count; i++)
            {
                string v = Get(m_config.get_FieldName(i));
                try
                {
                    if (!string.IsNullOrEmpty(v) && ValueTypes.TryGetValue(get_DataType(i), out Type type))
                        Convert.ChangeType(v, type, CultureInfo.InvariantCulture);
                }
                catch (Exception e) when (e is FormatException || e is OverflowException)
                {
                    throw new COMException("The value of " + get_PropAlias(i) + " does not fit its field", -2147216083);
                }
            }
            StoreKept();
        }
    }
}
