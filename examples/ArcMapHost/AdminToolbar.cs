// The administration toolbar and commands (part 035) in the ArcMap stand-in: the sample database and the administration
// extension, the JTX Administration toolbar built from its item definitions (an item whose class no
// part holds shows as Missing, as in ArcMap), and the commands a user adds from the Customize dialog. The last two
// buttons stand for ArcMap's Extensions dialog and for a job opened by the workflow extension.
using System;
using System.IO;
using System.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXExt;

namespace ArcMapHost
{
    internal static class AdminToolbar
    {
        private class ItemDef : IItemDef
        {
            public string ID { get; set; }
            public bool Group { set { } }
            public int SubType { set { } }
        }

        public static void Load(ArcMapWindow window)
        {
            JTXDatabase db = new JTXDatabase("Sample", new JTXDataStore(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")));
            JTXExtensionClass extension = new JTXExtensionClass { Name = "JTX Administration Extension", Database = db };
            window.AddExtension(extension);

            IToolBarDef toolbar = new JTXConfigToolbar();
            window.AddButton(toolbar.Caption + ":", () => { });
            for (int pos = 0; pos < toolbar.ItemCount; pos++)
            {
                ItemDef item = new ItemDef();
                toolbar.GetItemInfo(pos, item);
                Type type = typeof(JTXConfigToolbar).Assembly.GetTypes().FirstOrDefault(t => t.GUID == new Guid(item.ID));
                if (type == null)
                    window.AddButton("Missing", () => { });
                else
                    window.AddCommand((ICommand)Activator.CreateInstance(type));
            }
            foreach (ICommand command in new ICommand[] { new LoadAOIBaseMap(), new StoreAOIBaseMap(), new StoreTAWorkflowCmd() })
                window.AddCommand(command);
            window.AddButton("Extension on/off", () => extension.State = extension.State == esriExtensionState.esriESEnabled ? esriExtensionState.esriESDisabled : esriExtensionState.esriESEnabled);
            window.AddButton("Open/close job 1", () => extension.Job = extension.Job == null ? db.JobManager.GetJob(1) : null);
        }
    }
}
