// Stand-in for the host's Geoprocessing COM classes and toolboxes. Under Mono a module initializer registers, through
// the COM class factory stand-in, the managed objects that `new` of ToolboxWorkspaceFactoryClass, GPEnvironmentManagerClass
// and GPDateTypeClass gives. A toolbox workspace is a folder, its toolboxes are its `.tbx` files, here XML:
// <Toolbox alias=".." displayName=".."><Tool name=".." displayName=".." description=".." category="..">
// <Parameter name=".." type="GPString|GPLong|GPBoolean|GPDate|GPValueTable" direction="Output" value=".."/></Tool></Toolbox>.
// Tools are found by name; no tool's work is done here.
namespace ESRI.ArcGIS.Geoprocessing
{
    using System;
    using System.Collections.Generic;
    using System.IO;
    using System.Linq;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Xml.Linq;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;

    internal static class ComClasses
    {
        [ModuleInitializer]
        internal static void Register()
        {
            ComClassFactory.Register(typeof(ToolboxWorkspaceFactoryClass), () => new ToolboxWorkspaceFactoryObject());
            ComClassFactory.Register(typeof(GPEnvironmentManagerClass), () => new GPEnvironmentManagerObject());
            ComClassFactory.Register(typeof(GPDateTypeClass), () => new GPDataTypeObject("GPDate"));
        }
    }

    /// <summary>Opens a folder of toolboxes.</summary>
    public class ToolboxWorkspaceFactoryObject : ToolboxWorkspaceFactory
    {
        public IWorkspace OpenFromFile(string fileName, int hWnd) { return new ToolboxWorkspaceObject(fileName); }
        /// <summary>
        /// Opening from connection properties always throws here. The host's workspace factories
        /// can open a workspace from a property set as well as from a path.
        /// </summary>
        public IWorkspace Open(IPropertySet ConnectionProperties, int hWnd) { throw new NotSupportedException(); }
    }

    /// <summary>A folder whose `.tbx` files are its toolboxes (none when there is no such folder).</summary>
    public class ToolboxWorkspaceObject : IWorkspace, IToolboxWorkspace
    {
        private readonly string m_folder;
        public ToolboxWorkspaceObject(string folder) { m_folder = folder; }

        private IEnumerable<GPToolboxObject> All => (Directory.Exists(m_folder) ? Directory.GetFiles(m_folder, "*.tbx") : new string[0]).OrderBy(f => f).Select(f => new GPToolboxObject(f));
        public IEnumGPToolboxName ToolboxNames => new GPEnum(All);
        public IEnumGPToolbox Toolboxes => new GPEnum(All);

        public IGPToolbox OpenToolbox(string Name)
        {
            string file = Path.Combine(m_folder, Name);
            if (!File.Exists(file)) throw new COMException("The toolbox " + Name + " was not found in " + m_folder + ".");
            return new GPToolboxObject(file);
        }

        public IPropertySet ConnectionProperties => throw new NotSupportedException();
        public IEnumDatasetName get_DatasetNames(esriDatasetType DatasetType) { throw new NotSupportedException(); }
        public IEnumDataset get_Datasets(esriDatasetType esriDTFeatureDataset) { throw new NotSupportedException(); }
        public IEnumDatasetName DatasetNames(esriDatasetType DatasetType) { throw new NotSupportedException(); }
        public IEnumDataset Datasets(esriDatasetType DatasetType) { throw new NotSupportedException(); }
    }

    /// <summary>A toolbox file and its tools, read when first asked for.</summary>
    public class GPToolboxObject : IGPToolbox, IGPToolbox2, IGPToolboxName
    {
        private XElement m_root;
        public GPToolboxObject(string path) { PathName = path; }

        public string PathName { get; }
        private XElement Root => m_root ?? (m_root = XDocument.Load(PathName).Root);
        public string Alias => (string)Root.Attribute("alias") ?? "";
        public string DisplayName => (string)Root.Attribute("displayName") ?? Path.GetFileNameWithoutExtension(PathName);
        internal IEnumerable<GPToolObject> All => Root.Elements("Tool").Select(t => new GPToolObject(this, t));
        public IEnumGPToolName ToolNames => new GPEnum(All);
        public IEnumGPTool Tools => new GPEnum(All);

        public IGPTool OpenTool(string Name) { return FindTool(Name) ?? throw new COMException("The tool " + Name + " was not found in " + PathName + "."); }
        internal IGPTool FindTool(string name) { return All.FirstOrDefault(t => t.Name.Equals(name, StringComparison.OrdinalIgnoreCase)); }
    }

    /// <summary>A tool of a toolbox, which is also its own name object; its parameters are made once, as the toolbox gives them.</summary>
    public class GPToolObject : IGPTool, IGPToolName, IName
    {
        private readonly XElement m_tool;
        private ArrayObject m_parameters;

        public GPToolObject(GPToolboxObject toolbox, XElement tool)
        {
            Toolbox = toolbox;
            m_tool = tool;
        }

        public string Name => (string)m_tool.Attribute("name");
        public string DisplayName => (string)m_tool.Attribute("displayName") ?? Name;
        public string Description => (string)m_tool.Attribute("description") ?? "";
        public string ToolCategory => (string)m_tool.Attribute("category") ?? "";
        /// <summary>
        /// Every tool here reports itself as a function tool, whatever its toolbox file says. The
        /// host reports each tool's own kind, such as a model tool or a script tool.
        /// </summary>
        public esriGPToolType ToolType => esriGPToolType.esriGPFunctionTool;
        public IGPToolbox2 Toolbox { get; }
        public string NameString => Path.Combine(Toolbox.PathName, Name);
        public object Open() { return this; }

        public IArray ParameterInfo
        {
            get
            {
                if (m_parameters == null)
                {
                    m_parameters = new ArrayObject();
                    foreach (XElement parameter in m_tool.Elements("Parameter"))
                        m_parameters.Add(new GPToolParameter(parameter));
                }
                return m_parameters;
            }
        }
    }

    /// <summary>A tool's parameter; its value starts empty, or as the toolbox gives it.</summary>
    public class GPToolParameter : IGPParameter, IGPParameterEdit3
    {
        public GPToolParameter(XElement parameter)
        {
            Name = (string)parameter.Attribute("name");
            DisplayName = (string)parameter.Attribute("displayName") ?? Name;
            DataType = new GPDataTypeObject((string)parameter.Attribute("type") ?? "GPString");
            Direction = (string)parameter.Attribute("direction") == "Output" ? esriGPParameterDirection.esriGPParameterDirectionOutput : esriGPParameterDirection.esriGPParameterDirectionInput;
            Enabled = true;
            switch (DataType.Name)
            {
                case "GPLong": Value = new GPLongClass(); break;
                case "GPBoolean": Value = new GPBooleanClass(); break;
                case "GPDate": Value = new GPDateClass(); break;
                case "GPValueTable": Value = new GPValueTableClass(); break;
                default: Value = new GPStringClass(); break;
            }
            if (parameter.Attribute("value") != null)
                Value.SetAsText((string)parameter.Attribute("value"));
        }

        public string Name { get; set; }
        public string DisplayName { get; set; }
        public esriGPParameterDirection Direction { get; set; }
        public IGPDataType DataType { get; set; }
        public esriGPParameterType ParameterType { get; set; }
        public IEnumBSTR ParameterDependencies { get; set; }
        public IGPDomain Domain { get; set; }
        public bool Enabled { get; set; }
        public IGPValue Value { get; set; }
        public UID ControlCLSID { get; set; }
        public string DefaultEnvironmentName { get; set; }
        public int DisplayOrder { get; set; }
        public bool Altered { get; set; }
        public bool HasBeenValidated { get; set; }
        public string Category { get; set; }
        public IGPChoiceList ChoiceList { get; set; }
        public bool Managed { get; set; }
        /// <summary>
        /// This always throws here. The host's parameter edit interface records the named parameter
        /// as a dependency, so that it appears in ParameterDependencies.
        /// </summary>
        public void AddDependency(string Name) { throw new NotSupportedException(); }
    }

    /// <summary>A data type known by its name (GPDateTypeClass gives "GPDate").</summary>
    public class GPDataTypeObject : GPDateType
    {
        public GPDataTypeObject(string name) { Name = name; }
        public string Name { get; }
    }

    /// <summary>Toolboxes, their names or tools, one at a time.</summary>
    internal class GPEnum : IEnumGPToolbox, IEnumGPToolboxName, IEnumGPTool, IEnumGPToolName
    {
        private readonly List<object> m_items;
        private int m_next;
        public GPEnum(IEnumerable<object> items) { m_items = items.ToList(); }
        private object Next() { return m_next < m_items.Count ? m_items[m_next++] : null; }
        public void Reset() { m_next = 0; }
        IGPToolbox2 IEnumGPToolbox.Next() { return (IGPToolbox2)Next(); }
        IGPToolboxName IEnumGPToolboxName.Next() { return (IGPToolboxName)Next(); }
        IGPTool IEnumGPTool.Next() { return (IGPTool)Next(); }
        IGPToolName IEnumGPToolName.Next() { return (IGPToolName)Next(); }
    }

    /// <summary>The geoprocessor's environment settings, kept as they are set.</summary>
    public class GPEnvironmentManagerObject : GPEnvironmentManager, IGeoProcessorSettings
    {
        /// <summary>
        /// Only these three flags are kept here. The host's environment manager also holds the list
        /// of geoprocessing environments and finds them by name.
        /// </summary>
        public bool TemporaryMapLayers { get; set; }
        public bool AddOutputsToMap { get; set; }
        public bool OverwriteOutput { get; set; }
    }
}
