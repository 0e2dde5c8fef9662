// The geodatabase history tools (part 005) in the ArcMap stand-in: the sample database's data layers, the
// workflow extension, the History Inspector window and tool, the Load History command and the
// transaction layer's property page.
using System;
using System.IO;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Editor;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms;

namespace ArcMapHost
{
    internal static class HistoryTools
    {
        public static void Load(ArcMapWindow window)
        {
            JTXDatabase db = new JTXDatabase("Sample", new JTXDataStore(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")));
            IFeatureWorkspace data = (IFeatureWorkspace)db.GetDataWorkspace("data1", "");
            foreach (string name in new[] { "Parcels", "Hydrants" })
            {
                IFeatureLayer layer = new FeatureLayerClass();
                layer.Name = name;
                layer.FeatureClass = data.OpenFeatureClass(name);
                window.Map.AddLayer(layer);
            }
            EditorClass editor = window.Editor;
            window.AddExtension(new JTXExtensionClass { Database = db });

            window.AddDockableWindow(new HistoryInspectorForm());
            window.AddCommand(new HistoryInspectorTool());
            window.AddCommand(new HistoryLoaderCommand());
            window.LayerPropertyPages.Add(() => new TransactionLayerPropertyPage());
            window.AddButton("Layer Properties...", window.ShowLayerProperties);
            window.AddButton("Start Editing", () => editor.StartEditing((IWorkspace)data));
            window.AddButton("Stop Editing", () => editor.StopEditing(true));
        }
    }
}
