// Stand-in for the host's Editor library: the names that the program's code uses.
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Editor
{
    public enum esriEditState { esriStateNotEditing, esriStateEditing, esriStateEditingUnfocused }
    public interface IEditor
    {
        IWorkspace EditWorkspace { get; }
        esriEditState EditState { get; }
        void StartEditing(IWorkspace workspace);
        void StopEditing(bool saveChanges);
        Carto.IMap Map { get; }
        IExtension FindExtension(UID extensionID); IEditTask CurrentTask { get; set; } int TaskCount { get; } IEditTask Task(int Index);
    }

    /// <summary>The host's editor extension: one edit session, on one workspace, at a time.</summary>
    [System.Runtime.InteropServices.ProgId("esriEditor.Editor")]
    public class EditorClass : IEditLayers, ISnapEnvironment, IEditor, IExtension, IEditProperties4
    {
        public bool ClassicSnapping { get; set; }
        public string Name => "ESRI Object Editor";
        public IWorkspace EditWorkspace { get; private set; }
        public esriEditState EditState => EditWorkspace == null ? esriEditState.esriStateNotEditing : esriEditState.esriStateEditing;
        public void StartEditing(IWorkspace workspace)
        {
            ((IWorkspaceEdit)workspace).StartEditing(true);
            EditWorkspace = workspace;
        }
        public void StopEditing(bool saveChanges)
        {
            ((IWorkspaceEdit)EditWorkspace).StopEditing(saveChanges);
            EditWorkspace = null;
        }
        private Framework.IApplication m_app;
        public void Startup(ref object initializationData) { m_app = initializationData as Framework.IApplication; }
        /// <summary>The map the editor works on: the focus map of its application.</summary>
        public Carto.IMap Map => (m_app?.Document as ArcMapUI.IMxDocument)?.FocusMap;
        /// <summary>A layer is editable while its feature class is in the workspace being edited.</summary>
        public bool IsEditable(Carto.IFeatureLayer Layer) { return EditWorkspace != null && (Layer?.FeatureClass as IDataset)?.Workspace == EditWorkspace; }
        public void Shutdown() { }
        /// <summary>The editor's own extensions, such as its snapping window, by class GUID or ProgID (the class's full name).</summary>
        public System.Collections.Generic.List<IExtension> Extensions { get; } = new System.Collections.Generic.List<IExtension>();
        public IExtension FindExtension(UID extensionID)
        {
            string id = System.Convert.ToString(extensionID.Value);
            return Extensions.Find(e => e.GetType().GUID.ToString("B").Equals(id, System.StringComparison.OrdinalIgnoreCase) || e.GetType().FullName == id);
        }
        public System.Collections.Generic.List<IEditTask> Tasks { get; } = new System.Collections.Generic.List<IEditTask>();
        public int TaskCount => Tasks.Count;
        public IEditTask Task(int Index) { return Tasks[Index]; }
        public IEditTask CurrentTask { get; set; }
        public Carto.IFeatureLayer CurrentLayer { get; private set; }
        public int CurrentSubtype { get; private set; }
        public void SetCurrentLayer(Carto.IFeatureLayer Layer, int Subtype) { CurrentLayer = Layer; CurrentSubtype = Subtype; }
        private readonly System.Collections.Generic.List<ISnapAgent> m_snapAgents = new System.Collections.Generic.List<ISnapAgent>();
        public int SnapAgentCount => m_snapAgents.Count;
        public ISnapAgent SnapAgent(int Index) { return m_snapAgents[Index]; }
        public void AddSnapAgent(ISnapAgent SnapAgent) { m_snapAgents.Add(SnapAgent); }
        public void RemoveSnapAgent(int Index) { m_snapAgents.RemoveAt(Index); }
    }


    public interface IEditor3 { Carto.IEditTemplate CurrentTemplate { get; set; } }
    public interface IEditTask { string Name { get; } }
    public interface IEditLayers { bool IsEditable(Carto.IFeatureLayer Layer); Carto.IFeatureLayer CurrentLayer { get; } int CurrentSubtype { get; } void SetCurrentLayer(Carto.IFeatureLayer Layer, int Subtype); }
    public interface ISnapEnvironment { int SnapAgentCount { get; } ISnapAgent SnapAgent(int Index); void AddSnapAgent(ISnapAgent SnapAgent); void RemoveSnapAgent(int Index); }
    public interface ISnapAgent { string Name { get; } }
    public interface ISnapAgentCategory { string Category { get; } }
    public interface IEditProperties4 { bool ClassicSnapping { get; set; } }
    public interface IFeatureSnapAgent : ISnapAgent { IFeatureClass FeatureClass { get; set; } Geometry.esriGeometryHitPartType HitType { get; set; } }
    public interface ISnappingWindow { void RefreshContents(); }
    [System.Runtime.InteropServices.CoClass(typeof(FeatureSnapClass))] public interface FeatureSnap : IFeatureSnapAgent { }
    /// <summary>Snaps to the parts (vertices, edges, ends) of the features of one feature class.</summary>
    public class FeatureSnapClass : FeatureSnap
    {
        public string Name => FeatureClass?.AliasName;
        public IFeatureClass FeatureClass { get; set; }
        public Geometry.esriGeometryHitPartType HitType { get; set; }
    }
    public interface IEditEvents_Event { event IEditEvents_OnStartEditingEventHandler OnStartEditing; event IEditEvents_OnStopEditingEventHandler OnStopEditing; }
    public interface IEditEvents2_Event { event IEditEvents2_OnStopOperationEventHandler OnStopOperation; event IEditEvents2_OnStartOperationEventHandler OnStartOperation; event IEditEvents2_OnSaveEditsEventHandler OnSaveEdits; }
    public interface IEditEvents5_Event { event IEditEvents5_OnTemplatesAddedEventHandler OnTemplatesAdded; event IEditEvents5_OnTemplatesRemovedEventHandler OnTemplatesRemoved; event IEditEvents5_OnTemplateModifiedEventHandler OnTemplateModified; }
    public delegate void IEditEvents_OnStartEditingEventHandler();
    public delegate void IEditEvents_OnStopEditingEventHandler(bool save);
    public delegate void IEditEvents2_OnStopOperationEventHandler();
    public delegate void IEditEvents2_OnStartOperationEventHandler();
    public delegate void IEditEvents2_OnSaveEditsEventHandler();
    public delegate void IEditEvents5_OnTemplatesAddedEventHandler(IArray editTemplates);
    public delegate void IEditEvents5_OnTemplatesRemovedEventHandler(IArray editTemplates);
    public delegate void IEditEvents5_OnTemplateModifiedEventHandler(Carto.IEditTemplate editTemplate);
}
