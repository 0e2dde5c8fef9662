// Stand-in for the host's Geoprocessing library: the classes that callers create with new; each keeps what is set on it. No tool runs here.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
    public class GPStringClass : IGPString
    {
        public string Value { get; set; }
        public string GetAsText() { return Value; }
        public IGPMessage SetAsText(string text) { Value = text; return null; }
        public bool IsEmpty() { return Value == null; }
        public void Empty() { Value = null; }
    }

    public class GPBooleanClass : IGPBoolean, IGPValue
    {
        private bool? m_value;
        public bool Value { get { return m_value ?? false; } set { m_value = value; } }
        public string GetAsText() { return m_value == null ? "" : (m_value.Value ? "true" : "false"); }
        public IGPMessage SetAsText(string text) { m_value = bool.Parse(text); return null; }
        public bool IsEmpty() { return m_value == null; }
        public void Empty() { m_value = null; }
    }

    public class GPDateClass : IGPDate, IGPValue
    {
        private DateTime? m_value;
        public DateTime Value { get { return m_value ?? DateTime.MinValue; } set { m_value = value; } }
        public string GetAsText() { return m_value == null ? "" : m_value.Value.ToString(CultureInfo.InvariantCulture); }
        public IGPMessage SetAsText(string text) { m_value = DateTime.Parse(text, CultureInfo.InvariantCulture); return null; }
        public bool IsEmpty() { return m_value == null; }
        public void Empty() { m_value = null; }
    }

    public class GPStringTypeClass : IGPDataType { public string Name { get { return "GPString"; } } }

    public class GPBooleanTypeClass : IGPDataType { public string Name { get { return "GPBoolean"; } } }

    public class GPValueTableClass : IGPValueTable, IGPValue
    {
        private readonly List<IGPDataType> m_types = new List<IGPDataType>();
        private readonly List<List<IGPValue>> m_records = new List<List<IGPValue>>();

        public int RecordCount { get { return m_records.Count; } }
        public void AddDataType(IGPDataType pDataType) { m_types.Add(pDataType); }
        public void RemoveDataType(int Index) { m_types.RemoveAt(Index); }
        public IGPValue GetValue(int row, int col) { return m_records[row][col]; }
        public void SetValue(int row, int col, IGPValue ppValue) { m_records[row][col] = ppValue; }
        public void AddRecord(IArray pValues) { m_records.Add(ToRecord(pValues)); }
        public void InsertRecord(int Index, IArray pValues) { m_records.Insert(Index, ToRecord(pValues)); }
        public void ReplaceRecord(int Index, IArray pValues) { m_records[Index] = ToRecord(pValues); }
        public void RemoveRecord(int Index) { m_records.RemoveAt(Index); }
        public void RemoveValue(IGPValue pValue) { m_records.RemoveAll(r => r.Contains(pValue)); }

        public IArray GetRecord(int Index)
        {
            IArray values = new ArrayClass();
            foreach (IGPValue value in m_records[Index])
                values.Add(value);
            return values;
        }

        public string GetAsText() { return string.Join("; ", m_records.Select(r => string.Join(" ", r.Select(v => v.GetAsText())))); }
        public IGPMessage SetAsText(string text) { throw new NotSupportedException(); }
        public bool IsEmpty() { return m_records.Count == 0; }
        public void Empty() { m_records.Clear(); }

        private static List<IGPValue> ToRecord(IArray pValues)
        {
            var record = new List<IGPValue>();
            for (int i = 0; i < pValues.Count; i++)
                record.Add((IGPValue)pValues.get_Element(i));
            return record;
        }
    }

    public class GeoProcessorClass : GeoProcessor, IGeoProcessor2, IGPComHelper
    {
        private readonly List<string> m_toolboxes = new List<string>();
        private readonly List<IGeoProcessorEvents> m_listeners = new List<IGeoProcessorEvents>();
        private IGPEnvironmentManager m_environmentManager;

        public object Extent { get; set; }
        public object ToolBox { get; set; }
        public object outputCoordinateSystem { get; set; }

        public IGPEnvironmentManager EnvironmentManager
        {
            get { return m_environmentManager ?? (m_environmentManager = new GPEnvironmentManagerClass()); }
        }

        public string GetMessages(ref object severity) { return ""; }
        public void AddToolbox(string toolbox) { m_toolboxes.Add(toolbox); }
        public void RegisterGeoProcessorEvents(IGeoProcessorEvents events) { m_listeners.Add(events); }
        public void UnRegisterGeoProcessorEvents(IGeoProcessorEvents events) { m_listeners.Remove(events); }

        public IGeoProcessorResult Execute(string Name, IVariantArray ipValues, ITrackCancel pTrackCancel)
        {
            throw new System.Runtime.InteropServices.COMException("No geoprocessing engine is available to run " + Name + ".");
        }
        /// <summary>The toolbox tools run as Execute runs them.</summary>
        public object Dissolve(object inFeatures, object outFeatureClass, object dissolveField, object statisticsFields, object multiPart) { return Execute("Dissolve", null, null); }
        public object CopyFeatures(object inFeatures, object outFeatureClass) { return Execute("CopyFeatures", null, null); }
        public object Identity(object inFeatures, object identityFeatures, object outFeatureClass, object joinAttributes, object clusterTolerance, object relationship) { return Execute("Identity", null, null); }
    }
}
