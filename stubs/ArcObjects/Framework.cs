// Stand-in for the host's desktop Framework library: the names that the program's code uses.
namespace ESRI.ArcGIS.Framework
{
    public interface IApplication
    {
        string Name { get; }
        IDocument Document { get; }
        ITemplates Templates { get; }
        void SaveDocument(string saveAsPath);
        esriSystem.IExtension FindExtensionByCLSID(esriSystem.UID extensionCLSID);
        esriSystem.IExtension FindExtensionByName(string extensionName);
        ICommandItem CurrentTool { get; set; }
        string Caption { get; set; }
        void OpenDocument(string path);
        int hWnd { get; }
        esriSystem.IStatusBar StatusBar { get; }
    }
    /// <summary>The application's status bar: the text of each pane.</summary>
    public class StatusBarClass : esriSystem.IStatusBar
    {
        private readonly System.Collections.Generic.Dictionary<int, string> m_panes = new System.Collections.Generic.Dictionary<int, string>();
        public string this[int pane] { get { return m_panes.TryGetValue(pane, out string s) ? s : ""; } set { m_panes[pane] = value; } }
    }
    public interface IDocument { ICommandBars CommandBars { get; } string Title { get; } }
    public interface IDocumentDirty2 { void SetClean(); }
    public interface IDocumentInfo2 { string Folder { get; } string Path { get; } }
    public interface ITemplates
    {
        int Count { get; }
        string this[int index] { get; }
    }
    public interface IDockableWindowDef
    {
        void OnCreate(object hook);
        void OnDestroy();
        string Caption { get; }
        int ChildHWND { get; }
        string Name { get; }
        object UserData { get; }
    }
    public interface IDockableWindowImageDef { int Bitmap { get; } }
    public interface IDockableWindow { string Caption { get; set; } bool IsVisible(); void Show(bool Show); object UserData { get; } }
    public interface IDockableWindowManager { IDockableWindow GetDockableWindow(esriSystem.UID dockWindowCLSID); }
    internal static class ComClass
    {
        /// <summary>Whether the object's class is the one an identifier names: its "{CLSID}" or its ProgID (ProgId attribute, else the class's full name).</summary>
        internal static bool Is(object o, object id)
        {
            string s = System.Convert.ToString(id);
            return o != null && (o.GetType().GUID.ToString("B").Equals(s, System.StringComparison.OrdinalIgnoreCase) || System.Runtime.InteropServices.Marshal.GenerateProgIdForType(o.GetType()) == s);
        }
    }
    /// <summary>The host's frame of a dockable window: its definition's caption and user data, its window shown or hidden.</summary>
    public class DockableWindowClass : IDockableWindow
    {
        /// <summary>
        /// Show and IsVisible act on the control behind the definition's ChildHWND; with no such
        /// control, Show does nothing and IsVisible is false.
        /// </summary>
        public DockableWindowClass(IDockableWindowDef definition) { Definition = definition; Caption = definition.Caption; }
        public IDockableWindowDef Definition { get; }
        public string Caption { get; set; }
        public object UserData => Definition.UserData;
        private System.Windows.Forms.Control Window => System.Windows.Forms.Control.FromHandle((System.IntPtr)Definition.ChildHWND);
        public bool IsVisible() { return Window?.Visible == true; }
        public void Show(bool Show) { if (Window != null) Window.Visible = Show; }
    }
    public interface ICommandBar { bool IsVisible(); void Dock(esriDockFlags dockFlags, ICommandBar referenceBar); }
    /// <summary>A toolbar of the host, made from its definition: shown, hidden or toggled by docking.</summary>
    public class CommandBarClass : ICommandBar, ICommandItem
    {
        public CommandBarClass(esriSystem.IToolBarDef definition) { Definition = definition; }
        public esriSystem.IToolBarDef Definition { get; }
        public event System.Action VisibleChanged;
        private bool m_visible = true;
        public bool IsVisible() { return m_visible; }
        /// <summary>
        /// Only visibility is tracked here: referenceBar is ignored and the bar is never placed,
        /// whereas the host's Dock also positions the toolbar relative to the reference bar.
        /// </summary>
        public void Dock(esriDockFlags dockFlags, ICommandBar referenceBar)
        {
            m_visible = dockFlags == esriDockFlags.esriDockToggle ? !m_visible : dockFlags == esriDockFlags.esriDockShow;
            VisibleChanged?.Invoke();
        }
        public string Name => Definition.Name;
        public string Caption => Definition.Caption;
        public esriSystem.UID ID => null;
        public int Type => 1;
        public string Category => "";
        public string Tooltip => Caption;
        public string Message => Caption;
        public esriSystem.ICommand Command => null;
        public void Execute() { }
    }
    public enum esriDockFlags { esriDockHide, esriDockShow, esriDockToggle }
    public interface IMouseCursor { void SetCursor(object cursorID); }
    /// <summary>The application's mouse cursor: 0 the arrow, 2 the hourglass.</summary>
    [System.Runtime.InteropServices.CoClass(typeof(MouseCursorClass))] public interface MouseCursor : IMouseCursor { }
    public class MouseCursorClass : MouseCursor
    {
        public void SetCursor(object cursorID) { System.Windows.Forms.Cursor.Current = System.Convert.ToInt32(cursorID) == 2 ? System.Windows.Forms.Cursors.WaitCursor : System.Windows.Forms.Cursors.Default; }
    }
    public interface IComPropertyPageSite { void PageChanged(); }
    public interface IComPropertyPage
    {
        int Priority { get; set; }
        string Title { get; set; }
        int Width { get; }
        int Height { get; }
        int Activate();
        void Deactivate();
        bool Applies(esriSystem.ISet objects);
        void SetObjects(esriSystem.ISet objects);
        IComPropertyPageSite PageSite { set; }
        bool IsPageDirty { get; }
        void Apply();
        void Cancel();
        void Show();
        void Hide();
        string HelpFile { get; }
        int get_HelpContextID(int controlID);
    }


    public interface ICommandBars { ICommandItem Find(object identifier, bool noRecurse, bool noCreate); }
    public interface ICommandItem { string Name { get; } esriSystem.UID ID { get; } int Type { get; } string Caption { get; } string Category { get; } string Tooltip { get; } string Message { get; } esriSystem.ICommand Command { get; } void Execute(); }
    /// <summary>A command of the host: the command's own texts; executing it clicks it.</summary>
    public class CommandItemClass : ICommandItem
    {
        public CommandItemClass(esriSystem.ICommand command) { Command = command; }
        public esriSystem.ICommand Command { get; }
        public string Name => Command.Name;
        /// <summary>
        /// ID is always null in this stub, where the host gives the item's UID.
        /// </summary>
        public esriSystem.UID ID => null;
        public int Type => 0;
        public string Caption => Command.Caption;
        public string Category => Command.Category;
        public string Tooltip => Command.Tooltip;
        public string Message => Command.Message;
        public void Execute() { Command.OnClick(); }
    }
    public interface IProgressDialogFactory { esriSystem.IStepProgressor Create(esriSystem.ITrackCancel trackCancel, int parentHWND); }
    public interface IProgressDialog2 { bool CancelEnabled { get; set; } string Title { get; set; } int Animation { get; set; } void ShowDialog(); void HideDialog(); }
    [System.Runtime.InteropServices.CoClass(typeof(ProgressDialogFactoryClass))] public interface ProgressDialogFactory : IProgressDialogFactory { }
    public class ProgressDialogFactoryClass : ProgressDialogFactory
    {
        /// <summary>
        /// trackCancel and parentHWND are ignored here, so the dialog is tied to no cancel tracker
        /// or parent window, unlike the host's factory.
        /// </summary>
        public esriSystem.IStepProgressor Create(esriSystem.ITrackCancel trackCancel, int parentHWND) { return new ProgressDialogClass(); }
    }
    /// <summary>A progress dialog: its message, range and position; the stand-in shows no window.</summary>
    public class ProgressDialogClass : esriSystem.IStepProgressor, IProgressDialog2
    {
        public string Message { get; set; }
        public int MinRange { get; set; }
        public int MaxRange { get; set; } = 100;
        public int StepValue { get; set; } = 1;
        public int Position { get; set; }
        public bool CancelEnabled { get; set; }
        public string Title { get; set; }
        public int Animation { get; set; }
        public bool Visible { get; private set; }
        public void Show() { Visible = true; }
        public void Hide() { Visible = false; }
        public void ShowDialog() { Visible = true; }
        public void HideDialog() { Visible = false; }
        public void Step() { Position = System.Math.Min(MaxRange, Position + StepValue); }
    }
    /// <summary>The host's commands and toolbars, found by their name or by the ProgID or CLSID of their command's or definition's class.</summary>
    public class CommandBarsClass : ICommandBars
    {
        public System.Collections.Generic.List<ICommandItem> Items { get; } = new System.Collections.Generic.List<ICommandItem>();
        public ICommandItem Find(object identifier, bool noRecurse, bool noCreate)
        {
            string id = System.Convert.ToString((identifier as esriSystem.IUID)?.Value ?? identifier);
            return Items.Find(i => string.Equals(i.Name, id, System.StringComparison.OrdinalIgnoreCase) || ComClass.Is((object)(i as CommandBarClass)?.Definition ?? i.Command, id));
        }
    }
    public class TemplatesClass : ITemplates
    {
        /// <summary>
        /// Nothing ever fills this list, so Count is 0 in this stub, whereas the host's templates
        /// include at least its Normal template.
        /// </summary>
        private readonly System.Collections.Generic.List<string> m_paths = new System.Collections.Generic.List<string>();
        public int Count => m_paths.Count;
        public string this[int index] => m_paths[index];
    }
}
