// Stand-in for the host's CatalogUI library: the catalog browser dialog picks a file with the file dialog; its catalog
// holds the GIS Servers folder (GISServer.cs).
using System.Collections.Generic;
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
        public bool AllowMultiSelect { set { m_dialog.Multiselect = value; } }
        public bool RememberLocation { set { m_dialog.RestoreDirectory = !value; } }
        public string ButtonCaption { set { } }
        public string Title { set { m_dialog.Title = value; } }
        public IGxObjectFilter ObjectFilter { set { } }
        public object InternalCatalog => new GxFiles(new List<IGxObject> { new GxGISServersFolderClass() });

        public bool DoModalOpen(int parentWindow, out IEnumGxObject selection)
        {
            List<IGxObject> files = new List<IGxObject>();
            if (m_dialog.ShowDialog() == DialogResult.OK)
                foreach (string f in m_dialog.FileNames)
                    files.Add(new GxFile(f));
            selection = new GxFiles(files);
            return files.Count > 0;
        }
    }
    public class GxFilterGeoDatasetsClass : GxFilter { }
    public class GxFilterDatasetsAndLayersClass : GxFilter { }
    public class GxFilterToolsClass : GxFilter { }

    /// <summary>The dialog picks files, so a filter shows every item and saves under a name not yet taken.</summary>
    public abstract class GxFilter : IGxObjectFilter
    {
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
    internal class GxFiles : IEnumGxObject, IGxObjectContainer
    {
        private readonly List<IGxObject> m_items;
        private int m_next;
        public GxFiles(List<IGxObject> items) { m_items = items; }
        public void Reset() { m_next = 0; }
        public IGxObject Next() { return m_next < m_items.Count ? m_items[m_next++] : null; }
        public IEnumGxObject Children => this;
    }
}
