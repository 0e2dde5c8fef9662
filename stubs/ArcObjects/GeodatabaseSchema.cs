// Stand-in for the host's Geodatabase library: what the configuration manager (046) does with the workflow database's
// own workspace (GdbWorkspace in Geodatabase.cs): transactions, versioned-table checks, new tables, row counts; and the
// geoprocessing message list of its replication tools.
// A table element with versioned="true" is registered as versioned.
using System.Linq;
using System.Xml.Linq;

namespace ESRI.ArcGIS.Geodatabase
{
    /// <summary>Geoprocessing messages: none arrive, as no tool runs here.</summary>
    public class GPMessagesClass : IGPMessages { }
    public interface ITransactions { void StartTransaction(); void CommitTransaction(); void AbortTransaction(); bool InTransaction { get; } }
    public interface IObjectClassDescription { IFields RequiredFields { get; } esriSystem.UID InstanceCLSID { get; } }
    /// <summary>A table's description: it requires the object-ID field.</summary>
    public class ObjectClassDescriptionClass : IObjectClassDescription
    {
        public IFields RequiredFields => new GdbFields(new[] { new GdbField { Name = "OBJECTID", Type = esriFieldType.esriFieldTypeOID } });
        public esriSystem.UID InstanceCLSID => null;
    }

    public partial interface IFeatureWorkspace
    {
        ITable CreateTable(string Name, IFields Fields, esriSystem.UID CLSID, esriSystem.UID EXTCLSID, string ConfigKeyword);
        IFeatureClass CreateFeatureClass(string Name, IFields Fields, esriSystem.UID CLSID, esriSystem.UID EXTCLSID, esriFeatureType FeatureType, string ShapeFieldName, string ConfigKeyword);
    }
    public partial interface ITable { int RowCount(IQueryFilter QueryFilter); }

    internal partial class GdbWorkspace : ITransactions, IFeatureWorkspaceManage2
    {
        // A transaction keeps a copy of the data, like an edit session, and gives it back when aborted.
        private XElement m_transaction;
        public void StartTransaction() { m_transaction = new XElement(Root); }
        public void CommitTransaction() { m_transaction = null; }
        public void AbortTransaction()
        {
            if (m_transaction != null) Root.ReplaceNodes(m_transaction.Nodes());
            m_transaction = null;
        }
        public bool InTransaction => m_transaction != null;

        public bool IsRegisteredAsVersioned(esriSystem.IName poiName)
        {
            XElement t = Root.Elements().FirstOrDefault(e => e.Name.LocalName.Equals(((IDatasetName)poiName).Name, System.StringComparison.OrdinalIgnoreCase));
            return (bool?)t?.Attribute("versioned") ?? false;
        }

        public ITable CreateTable(string Name, IFields Fields, esriSystem.UID CLSID, esriSystem.UID EXTCLSID, string ConfigKeyword)
        {
            Root.Add(new XElement(Name));
            return CreateTableFields(OpenTable(Name), Fields);
        }

        public IFeatureClass CreateFeatureClass(string Name, IFields Fields, esriSystem.UID CLSID, esriSystem.UID EXTCLSID, esriFeatureType FeatureType, string ShapeFieldName, string ConfigKeyword)
        {
            Root.Add(new XElement(Name, new XAttribute("shapeType", "Polygon")));
            return (IFeatureClass)CreateTableFields(OpenTable(Name), Fields);
        }

        private static ITable CreateTableFields(ITable table, IFields fields)
        {
            for (int i = 0; i < fields.FieldCount; i++)
                if (table.FindField(fields.get_Field(i).Name) < 0) table.AddField(fields.get_Field(i));
            return table;
        }
    }

    internal partial class GdbTable
    {
        public int RowCount(IQueryFilter QueryFilter) { return Query(QueryFilter).Rows().Count(); }
    }
}
