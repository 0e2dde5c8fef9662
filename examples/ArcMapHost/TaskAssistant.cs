// The task assistant (parts 023, 024, 029, 043) in the ArcMap stand-in: its classes registered as its setup does, its
// extension, its design toolbar (commands found by the ProgIDs the toolbar definition lists) and the
// help command, every step command of 024 (as ArcMap creates the classes the add-in registers), four of them with the
// parameters a workflow step gives them, and its dockable window.
// Extension on/off stands for ArcMap's Extensions dialog: turning it on initializes the window's form.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Framework;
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
            ArcMapWindow.Register(typeof(TaskAssistExtension).Assembly);
            ArcMapWindow.Register(typeof(ShowToolbarCMD).Assembly);
            TaskAssistExtension extension = new TaskAssistExtension();
            window.AddExtension(extension);

            IToolBarDef toolbar = new TaskAssistantDockWinDesignToolbar();
            CommandBarClass bar = new CommandBarClass(toolbar);
            List<ToolStripButton> buttons = new List<ToolStripButton> { window.AddButton(toolbar.Caption + ":", () => { }) };
            for (int pos = 0; pos < toolbar.ItemCount; pos++)
            {
                ItemDef item = new ItemDef();
                toolbar.GetItemInfo(pos, item);
                buttons.Add(window.AddCommand((ICommand)Activator.CreateInstance(typeof(TaskAssistExtension).Assembly.GetType(item.ID))));
            }
            bar.VisibleChanged += () => buttons.ForEach(b => b.Visible = bar.IsVisible());
            ((CommandBarsClass)window.App.Document.CommandBars).Items.Add(bar);
            foreach (ICommand command in new ICommand[] { new TaskAssistantHelpCMD(), new TaskAssistantDockWinConfigFileCMD() })
                window.AddCommand(command);
            List<ICommand> steps = typeof(ShowToolbarCMD).Assembly.GetExportedTypes().Where(t => typeof(ICommand).IsAssignableFrom(t) && !t.IsAbstract)
                .Select(t => (ICommand)Activator.CreateInstance(t)).ToList();
            steps.ForEach(c => window.AddCommand(c));

            TaskAssistantDockableWin dockableWindow = new TaskAssistantDockableWin();
            window.AddDockableWindow(dockableWindow);
            window.FormClosing += (s, e) => dockableWindow.OnDestroy();
            window.AddButton("Extension on/off", () => extension.State = extension.State == esriExtensionState.esriESEnabled ? esriExtensionState.esriESDisabled : esriExtensionState.esriESEnabled);

            OpenWorkflowCMD open = steps.OfType<OpenWorkflowCMD>().Single();
            HideToolbarCMD hide = steps.OfType<HideToolbarCMD>().Single();
            ShowToolbarCMD show = steps.OfType<ShowToolbarCMD>().Single();
            ActivateDockableWindowCMD dock = steps.OfType<ActivateDockableWindowCMD>().Single();
            // The sample workflow is opened from the temp folder: the tree's recent-files list shortens longer paths
            // with shlwapi (Windows only).
            string sample = Path.Combine(Path.GetTempPath(), "TaskAssistantSample.xml");
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "TaskAssistantSample.xml"), sample, true);
            open.SetParameters(sample);
            hide.SetParameters(hide.GetParameterDialogValues());
            show.SetParameters(show.GetParameterDialogValues());
            dock.SetParameters(dockableWindow.Caption + "," + TaskAssistantDockableWin.PROGID);
        }
    }
}
