// Stand-in for the host's CatalogUI library: the catalog browser dialog picks a file with the file dialog, or an item of
// the file that its object filter opens as a container (a toolbox's tool); its catalog holds the GIS Servers folder
// (GISServer.cs).
using System.Collections.Generic;
using System.Drawing;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.Catalog;

namespace ESRI.ArcGIS.CatalogUI
{
    public interface IGxDialog
    {
        bool AllowMultiSelect { set; }
        bool RememberLocation { set; }
        string ButtonCaption { set; }
        string Title { set; }
        IGxObjectFilter ObjectFilter { set; }
        bool DoModalOpen(int parentWindow, out IEnumGxObject selection);
        object InternalCatalog { get; }
    }
    public interface GxDialog : IGxDialog { }
    public interface IGxApplication { }
    public interface IGxView
    {
        void Activate(IGxApplication Application, IGxCatalog Catalog);
        bool Applies(IGxObject Selection);
        void Deactivate();
        int hWnd { get; }
        string Name { get; }
        void Refresh();
        bool SupportsTools { get; }
        void SystemSettingChanged(int flag, string section);
        esriSystem.UID ClassID { get; }
        esriSystem.UID DefaultToolbarCLSID { get; }
    }
    public class GxDialogClass : GxDialog
    {
        private readonly OpenFileDialog m_dialog = new OpenFileDialog();
        private GxFilter m_filter;
        public bool AllowMultiSelect { set { m_dialog.Multiselect = value; } }
        public bool RememberLocation { set { m_dialog.RestoreDirectory = !value; } }
        public string ButtonCaption { set { } }
        public string Title { set { m_dialog.Title = value; } }
        public IGxObjectFilter ObjectFilter { set { m_filter = value as GxFilter; m_dialog.Filter = m_filter?.FileTypes ?? ""; } }
        public object InternalCatalog => new GxFiles(new List<IGxObject> { new GxGISServersFolderClass() });

        public bool DoModalOpen(int parentWindow, out IEnumGxObject selection)
        {
            List<IGxObject> files = new List<IGxObject>();
            if (m_dialog.ShowDialog() == DialogResult.OK)
                foreach (string f in m_dialog.FileNames)
                {
                    IGxObject item = m_filter != null ? m_filter.Open(f) : new GxFile(f);
                    if (item is IGxObjectContainer container) item = PickItem(item.Name, container.Children);
                    if (item != null) files.Add(item);
                }
            selection = new GxFiles(files);
            return files.Count > 0;
        }

        /// <summary>A container picked: the user picks one of its items in a list, as the catalog browses into it.</summary>
        private static IGxObject PickItem(string container, IEnumGxObject children)
        {
            List<IGxObject> items = new List<IGxObject>();
            children.Reset();
            for (IGxObject item = children.Next(); item != null; item = children.Next()) items.Add(item);
            using (Form form = new Form { Text = container, ClientSize = new Size(320, 260), StartPosition = FormStartPosition.CenterParent })
            {
                ListBox list = new ListBox { Dock = DockStyle.Fill };
                list.Items.AddRange(items.Select(i => i.Name).ToArray());
                Button open = new Button { Text = "Open", DialogResult = DialogResult.OK, Dock = DockStyle.Bottom };
                Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Dock = DockStyle.Bottom };
                list.DoubleClick += (s, e) => open.PerformClick();
                form.Controls.AddRange(new Control[] { list, open, cancel });
                form.AcceptButton = open;
                form.CancelButton = cancel;
                return form.ShowDialog() == DialogResult.OK && list.SelectedIndex >= 0 ? items[list.SelectedIndex] : null;
            }
        }
    }
    public class GxFilterGeoDatasetsClass : GxFilter { }
    public class GxFilterDatasetsAndLayersClass : GxFilter { }

    /// <summary>
    /// The dialog picks files: a filter offers the files of its types (all by default) and opens the one picked as its
    /// catalog item; it shows every item and saves under a name not yet taken.
    /// </summary>
    public abstract class GxFilter : IGxObjectFilter
    {
        public virtual string FileTypes => "";
        public virtual IGxObject Open(string path) { return new GxFile(path); }
        public bool CanDisplayObject(IGxObject obj) { return true; }
        public bool CanSaveObject(IGxObject Location, string newObjectName, ref bool objectAlreadyExists)
        {
            objectAlreadyExists = System.IO.File.Exists(System.IO.Path.Combine((string)Location.FullName, newObjectName));
            return true;
        }
    }

    /// <summary>A file picked in the dialog or selected in the catalog.</summary>
    public class GxFile : IGxObject
    {
        public GxFile(string path) { FullName = path; }
        public esriSystem.IName InternalObjectName => null;
        public object FullName { get; }
        public string Name => System.IO.Path.GetFileName((string)FullName);
        public object ClassID => null;
        public void Refresh() { }
    }
    public class GxFiles : IEnumGxObject, IGxObjectContainer
    {
        private readonly List<IGxObject> m_items;
        private int m_next;
        public GxFiles(List<IGxObject> items) { m_items = items; }
        public void Reset() { m_next = 0; }
        public IGxObject Next() { return m_next < m_items.Count ? m_items[m_next++] : null; }
        public IEnumGxObject Children => this;
    }
}
