// Stand-in for the host's ArcMapUI library: the names that the program's code uses.
using System;
using System.Collections.Generic;
using System.Linq;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Framework;

namespace ESRI.ArcGIS.ArcMapUI
{
    public interface IMxDocument : IDocument
    {
        IActiveView ActiveView { get; set; }
        IPageLayout PageLayout { get; set; }
        IMap FocusMap { get; set; }
        IMaps Maps { get; }
        IContentsView CurrentContentsView { get; set; }
        int ContentsViewCount { get; }
        IContentsView ContentsView(int Index);
        object ContextItem { get; set; }
        object SelectedItem { get; }
        /// <summary>The operation stack (031 declares its IOperationStack without the Count and Item that callers read).</summary>
        object OperationStack { get; }
        void UpdateContents();
    }
    public interface IDocumentEvents_Event { event IDocumentEvents_ActiveViewChangedEventHandler ActiveViewChanged; event IDocumentEvents_NewDocumentEventHandler NewDocument; event IDocumentEvents_OpenDocumentEventHandler OpenDocument; event IDocumentEvents_CloseDocumentEventHandler CloseDocument; event IDocumentEvents_MapsChangedEventHandler MapsChanged; }
    public delegate void IDocumentEvents_ActiveViewChangedEventHandler();


    [System.Runtime.InteropServices.CoClass(typeof(MxDocumentClass))] public interface MxDocument : IMxDocument, IDocumentEvents_Event { }
    public interface IMxApplication { ISelectionEnvironment SelectionEnvironment { get; } }
    public interface IContentsView { string Name { get; } bool Visible { get; } object SelectedItem { get; set; } void Refresh(object Item); void AddToSelectedItems(object Item); void RemoveFromSelectedItems(object Item); }
    public interface IContentsView3 { string Tooltip { get; } }
    public delegate void IDocumentEvents_NewDocumentEventHandler();
    public delegate void IDocumentEvents_OpenDocumentEventHandler();
    public delegate void IDocumentEvents_CloseDocumentEventHandler();
    public delegate void IDocumentEvents_MapsChangedEventHandler();

    /// <summary>
    /// The open map document: its maps (a new document has one, the focus map), its contents views (the
    /// table of contents, current), the item a context menu acts on, and the events it sends.
    /// </summary>
    public class MxDocumentClass : MxDocument, IDocumentInfo2
    {
        private IMap m_focusMap = new MapClass();
        private readonly List<IContentsView> m_views = new List<IContentsView> { new TOCDisplayViewClass(), new TOCCatalogViewClass(), new TOCLegendDisplayViewClass(), new TOCLegendSelectionViewClass() };
        public MxDocumentClass() { Maps.Add(m_focusMap); CurrentContentsView = m_views[0]; }
        private readonly MapsClass m_maps = new MapsClass();
        public IMaps Maps => m_maps;
        public IMap FocusMap
        {
            get { return m_focusMap; }
            set { m_focusMap = value; ActiveViewChanged?.Invoke(); }
        }
        /// <summary>The view shown: a map shown becomes the focus map.</summary>
        public IActiveView ActiveView { get { return (IActiveView)m_focusMap; } set { FocusMap = value.FocusMap; } }
        public IPageLayout PageLayout { get; set; } = new PageLayoutClass();
        public IContentsView CurrentContentsView { get; set; }
        public int ContentsViewCount => m_views.Count;
        public IContentsView ContentsView(int Index) { return m_views[Index]; }
        public object ContextItem { get; set; }
        public object SelectedItem => CurrentContentsView?.SelectedItem;
        /// <summary>The stand-in keeps no undo history.</summary>
        public object OperationStack => null;
        public void UpdateContents() { CurrentContentsView?.Refresh(null); }
        public ICommandBars CommandBars { get; } = new CommandBarsClass();
        public event IDocumentEvents_NewDocumentEventHandler NewDocument;
        public event IDocumentEvents_OpenDocumentEventHandler OpenDocument;
        public event IDocumentEvents_CloseDocumentEventHandler CloseDocument;
        public event IDocumentEvents_ActiveViewChangedEventHandler ActiveViewChanged;
        public event IDocumentEvents_MapsChangedEventHandler MapsChanged;

        /// <summary>The document closes and another opens in its place (a new one when path is null), with one map.</summary>
        internal void Replace(string path)
        {
            CloseDocument?.Invoke();
            Path = path;
            m_maps.Clear();
            m_focusMap = new MapClass();
            Maps.Add(m_focusMap);
            MapsChanged?.Invoke();
            if (path == null) NewDocument?.Invoke(); else OpenDocument?.Invoke();
        }
        public string Path { get; internal set; }
        /// <summary>The document file's name; a new document is Untitled.</summary>
        public string Title => Path == null ? "Untitled" : System.IO.Path.GetFileName(Path);
        /// <summary>The folder of the document file; empty for a new document.</summary>
        public string Folder => Path == null ? "" : System.IO.Path.GetDirectoryName(Path);
    }

    /// <summary>The table of contents by drawing order: the items selected in it.</summary>
    public class TOCDisplayViewClass : IContentsView, IContentsView3
    {
        private readonly List<object> m_selected = new List<object>();
        public virtual string Name => "Display";
        public virtual string Tooltip => "List By Drawing Order";
        public bool Visible => true;
        /// <summary>Nothing, the one item selected, or a set of them.</summary>
        public object SelectedItem
        {
            get { return m_selected.Count == 0 ? null : m_selected.Count == 1 ? m_selected[0] : new SetObject(m_selected); }
            set { m_selected.Clear(); if (value != null) m_selected.Add(value); }
        }
        public void AddToSelectedItems(object Item) { if (!m_selected.Contains(Item)) m_selected.Add(Item); }
        public void RemoveFromSelectedItems(object Item) { m_selected.Remove(Item); }
        public void Refresh(object Item) { }
    }

    /// <summary>The other views of the table of contents: by source, by visibility and by selection.</summary>
    public class TOCCatalogViewClass : TOCDisplayViewClass { public override string Name => "Source"; public override string Tooltip => "List By Source"; }
    public class TOCLegendDisplayViewClass : TOCDisplayViewClass { public override string Name => "Visible"; public override string Tooltip => "List By Visibility"; }
    public class TOCLegendSelectionViewClass : TOCDisplayViewClass { public override string Name => "Selection"; public override string Tooltip => "List By Selection"; }

    /// <summary>
    /// The host application: one document, the extensions it has loaded, the current tool and the
    /// selection settings.
    /// </summary>
    public class MxApplicationClass : IApplication, IMxApplication, IExtensionManager, IDockableWindowManager
    {
        public string Name => "ArcMap";
        public string Caption { get; set; } = "ArcMap";
        public IDocument Document { get; } = new MxDocumentClass();
        public ITemplates Templates { get; } = new TemplatesClass();
        public void SaveDocument(string saveAsPath) { if (saveAsPath != null) ((MxDocumentClass)Document).Path = saveAsPath; }
        public void NewDocument(bool selectTemplate, string templatePath) { ((MxDocumentClass)Document).Replace(null); }
        public void OpenDocument(string path) { ((MxDocumentClass)Document).Replace(path); Caption = System.IO.Path.GetFileName(path) + " - ArcMap"; }
        public List<IExtension> Extensions { get; } = new List<IExtension>();
        /// <summary>An extension by its class GUID or its ProgID.</summary>
        public IExtension FindExtensionByCLSID(UID extensionCLSID) { return Extensions.FirstOrDefault(e => ComClass.Is(e, extensionCLSID.Value)); }
        public IExtension FindExtensionByName(string extensionName) { return Extensions.FirstOrDefault(e => e.Name == extensionName); }
        /// <summary>An extension by its name, or by its CLSID or ProgID given as a UID.</summary>
        public IExtension FindExtension(object nameOrID) { return nameOrID is string name ? FindExtensionByName(name) : FindExtensionByCLSID((UID)nameOrID); }
        public UID get_ExtensionCLSID(int Index) { return new UIDClass { Value = Extensions[Index].GetType().GUID.ToString("B") }; }
        /// <summary>The dockable windows that the host shows, found by the ProgID or CLSID of their definition's class.</summary>
        public List<DockableWindowClass> DockableWindows { get; } = new List<DockableWindowClass>();
        public IDockableWindow GetDockableWindow(UID dockWindowCLSID) { return DockableWindows.FirstOrDefault(w => ComClass.Is(w.Definition, dockWindowCLSID.Value)); }
        public ICommandItem CurrentTool { get; set; }
        public int hWnd { get; set; }
        public IStatusBar StatusBar { get; } = new StatusBarClass();
        public ISelectionEnvironment SelectionEnvironment { get; } = new SelectionEnvironmentClass();
    }
}
