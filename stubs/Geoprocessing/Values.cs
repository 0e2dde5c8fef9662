// Stand-in for the host's Geoprocessing library: the classes that callers create with new; each keeps what is set on it.
// The geoprocessor does no tool's work: a run succeeds, and its messages name the tool and the values it was given.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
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

    public class GPLongClass : IGPLong, IGPValue
    {
        private int? m_value;
        public int Value { get { return m_value ?? 0; } set { m_value = value; } }
        public string GetAsText() { return m_value == null ? "" : m_value.Value.ToString(CultureInfo.InvariantCulture); }
        public IGPMessage SetAsText(string text) { m_value = int.Parse(text, CultureInfo.InvariantCulture); return null; }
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
        /// <summary>
        /// Unlike the library's value table, which parses a text form into records, this one throws
        /// on any text.
        /// </summary>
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
        private IGeoProcessorResult m_result;

        public object Extent { get; set; }
        public object ToolBox { get; set; }
        public object outputCoordinateSystem { get; set; }

        public IGPEnvironmentManager EnvironmentManager
        {
            get { return m_environmentManager ?? (m_environmentManager = new GPEnvironmentManagerClass()); }
        }

        /// <summary>
        /// The severity argument is ignored, unlike the library's geoprocessor, which filters the
        /// messages by that severity: every message of the last Execute comes back, or an empty
        /// string before any run.
        /// </summary>
        public string GetMessages(ref object severity) { return m_result == null ? "" : m_result.GetMessages(0); }
        public void AddToolbox(string toolbox) { m_toolboxes.Add(toolbox); }
        /// <summary>
        /// Listeners are only kept in a list and none is ever called, so no tool-execution or
        /// message events reach them, whereas the library's geoprocessor calls its registered
        /// listeners while tools run.
        /// </summary>
        public void RegisterGeoProcessorEvents(IGeoProcessorEvents events) { m_listeners.Add(events); }
        public void UnRegisterGeoProcessorEvents(IGeoProcessorEvents events) { m_listeners.Remove(events); }

        /// <summary>
        /// The tool's work is not done: the result succeeds, its messages name the tool and the values given, and its
        /// outputs are the values of the tool's output parameters as the added toolboxes give them (none without the tool).
        /// </summary>
        public IGeoProcessorResult Execute(string Name, IVariantArray ipValues, ITrackCancel pTrackCancel)
        {
            var values = (ArrayObject)ComClassFactory.Unwrap(ipValues);
            List<object> inputs = Enumerable.Range(0, values == null ? 0 : values.Count).Select(values.get_Element).ToList();
            IGPTool tool = m_toolboxes.Where(File.Exists).Select(t => new GPToolboxObject(t).FindTool(Name)).FirstOrDefault(t => t != null);
            IArray parameters = tool?.ParameterInfo;
            List<IGPValue> outputs = Enumerable.Range(0, parameters == null ? 0 : parameters.Count).Select(i => (IGPParameter)parameters.get_Element(i))
                .Where(p => p.Direction == esriGPParameterDirection.esriGPParameterDirectionOutput).Select(p => p.Value).ToList();
            string given = string.Join(" ", inputs.Select(v => v is IGPValue ? ((IGPValue)v).GetAsText() : v is Carto.ILayer ? ((Carto.ILayer)v).Name : Convert.ToString(v, CultureInfo.InvariantCulture)));
            m_result = new GeoProcessorResultObject(new[] { "Executing: " + Name + " " + given, "Succeeded." }, inputs, outputs);
            return m_result;
        }
        /// <summary>The toolbox tools run as Execute runs them.</summary>
        public object Dissolve(object inFeatures, object outFeatureClass, object dissolveField, object statisticsFields, object multiPart) { return Execute("Dissolve", Values(inFeatures, outFeatureClass, dissolveField, statisticsFields, multiPart), null); }
        public object CopyFeatures(object inFeatures, object outFeatureClass) { return Execute("CopyFeatures", Values(inFeatures, outFeatureClass), null); }
        public object Identity(object inFeatures, object identityFeatures, object outFeatureClass, object joinAttributes, object clusterTolerance, object relationship) { return Execute("Identity", Values(inFeatures, identityFeatures, outFeatureClass, joinAttributes, clusterTolerance, relationship), null); }

        private static IVariantArray Values(params object[] values)
        {
            var array = new ArrayObject();
            foreach (object value in values)
                array.Add(value);
            return array;
        }
    }

    /// <summary>A succeeded run: its messages, the values it was given and its outputs.</summary>
    public class GeoProcessorResultObject : IGeoProcessorResult
    {
        private readonly string[] m_messages;
        private readonly List<object> m_inputs;
        private readonly List<IGPValue> m_outputs;

        public GeoProcessorResultObject(string[] messages, List<object> inputs, List<IGPValue> outputs)
        {
            m_messages = messages;
            m_inputs = inputs;
            m_outputs = outputs;
        }

        public int MessageCount => m_messages.Length;
        public string GetMessage(int Index) { return m_messages[Index]; }
        public int GetSeverity(int Index) { return 0; }
        public int GetReturnCode(int Index) { return 0; }
        public string GetMessages(int severity) { return string.Join(Environment.NewLine, m_messages); }
        public int MaxSeverity => 0;
        public int OutputCount => m_outputs.Count;
        public IGPValue GetOutput(int Index) { return m_outputs[Index]; }
        public int InputCount => m_inputs.Count;
        public IGPValue GetInput(int Index) { return m_inputs[Index] as IGPValue; }
        public object ReturnValue => m_outputs.Count > 0 ? m_outputs[0] : null;
        /// <summary>
        /// Throws, where the library returns the run's messages as an IGPMessages object; here the
        /// messages are reached only through GetMessage and GetMessages.
        /// </summary>
        public IGPMessages GetResultMessages() { throw new NotSupportedException(); }
        public string GetMapImageURL(ILongArray pParamIndexes, int Height, int Width, int resolution) { throw new NotSupportedException(); }
        public void Cancel() { }
    }
}
