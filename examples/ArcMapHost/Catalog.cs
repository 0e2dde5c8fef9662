// ArcCatalog's part for the task assistant's catalog previews (part 023): with a file selected, it creates each preview
// class that the add-in registers, takes the preview's window into its own, activates it and asks whether it applies to
// the file's catalog object (a preview that applies opens the file), and shows the previews that do, one tab each.
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.CatalogUI;
using Esri.Dorvito.Apps.TaskAssistantSDK;
using Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap;

namespace ArcMapHost
{
    internal static class Catalog
    {
        public static Form Show(string file)
        {
            // The previews read their style sheets from the task assistant's Data folder, which is beside this program.
            TAConfig.Instance.InstallDataPath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data");
            Form window = new Form { Text = "ArcCatalog - " + file, ClientSize = new Size(700, 600) };
            TabControl previews = new TabControl { Dock = DockStyle.Fill };
            window.Controls.Add(previews);
            foreach (Type type in typeof(TaskAssistantGxView).Assembly.GetExportedTypes().Where(t => typeof(IGxView).IsAssignableFrom(t)))
            {
                IGxView view = (IGxView)Activator.CreateInstance(type);
                Control control = Control.FromHandle((IntPtr)view.hWnd);
                // A form's window is made a child window, as ArcCatalog's SetParent does.
                if (control is Form form) { form.TopLevel = false; form.FormBorderStyle = FormBorderStyle.None; }
                control.Dock = DockStyle.Fill;
                // The previews keep the catalog application and catalog only to hand them back.
                view.Activate(null, null);
                if (!view.Applies(new GxFile(file)))
                {
                    view.Deactivate();
                    continue;
                }
                TabPage tab = new TabPage(view.Name);
                tab.Controls.Add(control);
                previews.TabPages.Add(tab);
                window.FormClosing += (s, e) => view.Deactivate();
            }
            return window;
        }
    }
}
