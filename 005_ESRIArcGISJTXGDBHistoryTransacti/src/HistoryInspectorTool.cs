/*
 * Adds a map tool to ArcMap's command categories through COM registration and, on each mouse press
 * on the map, hands the click to the shared History Inspector window. OnCreate keeps the
 * application hook. OnMouseDown later uses that hook to fetch the JTX extension's database and the
 * focus map, then passes them to the inspector together with the pixel position X, Y.
 */
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.BaseClasses;
using ESRI.ArcGIS.ADF.CATIDs;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
    /// <summary>
    /// The History Inspector tool: a click on the map lists, in the History Inspector window, the archived
    /// changes of what lies around the clicked point.
    /// </summary>
    [Guid("3AA5A720-7621-4D87-B657-ABCF20A0E3E9")]
    [ClassInterface(ClassInterfaceType.None)]
    [ProgId("ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.HistoryInspectorTool")]
    public class HistoryInspectorTool : BaseTool
    {
        /// <summary>
        /// Run at COM registration of the assembly; MxCommands.Register places the class in
        /// ArcMap's command category so it can be added to the user interface.
        /// </summary>
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(string regKey)
        {
            MxCommands.Register(regKey);
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(string regKey)
        {
            MxCommands.Unregister(regKey);
        }

        private IApplication m_app;

        public HistoryInspectorTool()
        {
            m_category = Properties.Resources.Category;
            m_caption = Properties.Resources.HistInspectorCaption;
            m_toolTip = Properties.Resources.HistInspectorToolTip;
            m_message = Properties.Resources.HistInspectorMessage;
            m_name = "JTX_HistoryInspectorTool";
            m_bitmap = Properties.Resources.IdentifyHistoryTrans16;
        }

        public override void OnCreate(object hook)
        {
            m_app = (IApplication)hook;
        }

        public override void OnMouseDown(int Button, int Shift, int X, int Y)
        {
            // If no inspector instance is available, the click does nothing.
            HistoryInspectorForm inspector = HistoryInspectorForm.Instance;
            if (inspector == null)
                return;
            // The database is assigned on every click, before PopulateTreeView, so the tree is
            // always filled against the extension's current database.
            inspector.Database = ((IJTXExtension)m_app.FindExtensionByName(Properties.Resources.ExtensionName)).Database;
            inspector.PopulateTreeView(m_app, ((IMxDocument)m_app.Document).FocusMap, X, Y);
        }
    }
}
