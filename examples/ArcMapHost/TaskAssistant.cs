// The task assistant (parts 023, 024, 029, 043) in the ArcMap stand-in: its extension, the commands of its design
// toolbar (found by the ProgIDs the toolbar definition lists) and the help command, every step command of 024 (as ArcMap
// creates the classes the add-in registers), and its dockable window. Extension on/off stands for ArcMap's Extensions
// dialog; Initialize asks the window's form to initialize as the extension's helper would (it stops at the form's
// extension check, a UID, under Mono).
using System;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap;

namespace ArcMapHost
{
    internal static class TaskAssistant
    {
        private class ItemDef : IItemDef
        {
            public string ID { get; set; }
            public bool Group { set { } }
            public int SubType { set { } }
        }

        public static void Load(ArcMapWindow window)
        {
            TaskAssistExtension extension = new TaskAssistExtension();
            window.AddExtension(extension);

            IToolBarDef toolbar = new TaskAssistantDockWinDesignToolbar();
            window.AddButton(toolbar.Caption + ":", () => { });
            for (int pos = 0; pos < toolbar.ItemCount; pos++)
            {
                ItemDef item = new ItemDef();
                toolbar.GetItemInfo(pos, item);
                window.AddCommand((ICommand)Activator.CreateInstance(typeof(TaskAssistExtension).Assembly.GetType(item.ID)));
            }
            foreach (ICommand command in new ICommand[] { new TaskAssistantHelpCMD(), new TaskAssistantDockWinConfigFileCMD() })
                window.AddCommand(command);
            foreach (Type type in typeof(ShowToolbarCMD).Assembly.GetExportedTypes().Where(t => typeof(ICommand).IsAssignableFrom(t) && !t.IsAbstract))
                window.AddCommand((ICommand)Activator.CreateInstance(type));

            TaskAssistantDockableWin dockableWindow = new TaskAssistantDockableWin();
            window.AddDockableWindow(dockableWindow);
            window.FormClosing += (s, e) => dockableWindow.OnDestroy();
            window.AddButton("Extension on/off", () => extension.State = extension.State == esriExtensionState.esriESEnabled ? esriExtensionState.esriESDisabled : esriExtensionState.esriESEnabled);
            window.AddButton("Initialize", () =>
            {
                try { dockableWindow.TaskAssistantForm.Initialize(window.App); }
                catch (Exception ex) { MessageBox.Show(window, ex.GetType().Name + ": " + ex.Message, "Task Assistant"); }
            });
        }
    }
}
