// Stand-in for the workflow core (ESRI.ArcGIS.JTX): a job's extended properties. Each extended property table of
// JTX_AUX_PROPS (its FIELDS) is a table of the data file; a job's records are its rows whose FOREIGN_KEY column holds
// the job's ID, one attribute per field.
using System.Linq;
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

        public IJTXAuxRecordContainer GetRecordContainer(string name)
        {
            IJTXAuxContainerConfig2 config = Containers.FirstOrDefault(c => c.TableName == name);
            return config == null ? null : new JTXAuxRecordContainer(Data, config, ID);
        }
    }

    internal class JTXAuxRecordContainer : IJTXAuxRecordContainer
    {
        private readonly JTXDataStore m_store;
        private readonly IJTXAuxContainerConfig2 m_config;
        private readonly int m_jobID;
        public JTXAuxRecordContainer(JTXDataStore store, IJTXAuxContainerConfig2 config, int jobID) { m_store = store; m_config = config; m_jobID = jobID; }
        public string TableName => m_config.TableName;
        public string TableAlias => m_config.TableName;
        public esriRelCardinality RelationshipType => m_config.Cardinality;

        public IJTXAuxRecordSet GetRecords()
        {
            return new JTXAuxRecordSet(JTXTables.Rows(m_store, TableName).Where(r => (int?)r.Attribute(m_config.ForeignKeyField) == m_jobID)
                .Select(r => (IJTXAuxRecord)new JTXAuxRecord(m_store, r, m_config)));
        }

        public IJTXAuxRecord CreateRecord()
        {
            XElement row = JTXTables.NewRow(m_store, TableName, "OBJECTID");
            row.SetAttributeValue(m_config.ForeignKeyField, m_jobID);
            return new JTXAuxRecord(m_store, row, m_config);
        }

        public void DeleteRecord(IJTXAuxRecord record) { ((JTXAuxRecord)record).Row.Remove(); }
    }

    internal class JTXAuxRecordSet : JTXSet<IJTXAuxRecord>, IJTXAuxRecordSet { public JTXAuxRecordSet(System.Collections.Generic.IEnumerable<IJTXAuxRecord> i) : base(i) { } }

    /// <summary>A record: its fields are the container's, shown as text boxes in their order, all editable.</summary>
    internal class JTXAuxRecord : JTXRow, IJTXAuxRecord3
    {
        private readonly IJTXAuxContainerConfig2 m_config;
        public JTXAuxRecord(JTXDataStore s, XElement r, IJTXAuxContainerConfig2 config) : base(s, r) { m_config = config; }
        public int Count => m_config.Count;
        public object get_Data(int index) { return Get(m_config.get_FieldName(index)); }
        public void set_Data(int index, object value) { Set(m_config.get_FieldName(index), value); }
        public bool get_CanUpdate(int index) { return true; }
        public bool get_Required(int index) { return false; }
        public string get_PropName(int index) { return m_config.get_FieldName(index); }
        public string get_PropAlias(int index) { return m_config.get_FieldName(index); }
        public string get_Domain(int index) { return ""; }
        public esriFieldType get_DataType(int index) { return m_config.get_DataType(index); }
        public int get_Length(int index) { return 50; }
        public string get_TableListClass(int index) { return ""; }
        public string get_TableListDisplayField(int index) { return ""; }
        public string get_TableListStoreField(int index) { return ""; }
        public jtxExtendedPropertiesDisplayType get_DisplayType(int index) { return jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeAuto; }
        public string get_Filter(int index) { return ""; }
        public int get_DisplayOrder(int index) { return index; }
        public object DisplayProperty => m_config.get_FieldName(0);
        public bool get_UserVisible(int index) { return true; }
        public void Store() { }
    }
}
