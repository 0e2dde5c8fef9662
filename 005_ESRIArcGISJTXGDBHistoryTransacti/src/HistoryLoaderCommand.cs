/*
 * Lets a user choose archive sessions and feature layers in a dialog, then adds those sessions'
 * changes to the focus map as one group of three coloured graphics layers. OnClick sets up the
 * dialog with the extension's database and the focus map and, on OK, calls LoadChanges. It shows
 * an information message when nothing matched and an error message when loading throws.
 * LoadChanges reads the jobs table (only for a job-name filter) and the sessions table through
 * query definitions on the JTX workspace, and filters the session rows in memory. It then asks the
 * helper for each chosen layer's changes and files each change by type into the add, modify or
 * delete layer.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.ADF.BaseClasses;
using ESRI.ArcGIS.ADF.CATIDs;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Schema;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
    /// <summary>
    /// The Load History command: the History Loader dialog chooses sessions (by date range, job and logged-by user)
    /// and layers; their changes are added to the map as a group layer of transaction layers (adds, modifies,
    /// deletes), which the History Inspector lists by transaction.
    /// </summary>
    [Guid("F047FBD7-E973-4469-9C41-24221A634A3C")]
    [ClassInterface(ClassInterfaceType.None)]
    [ProgId("ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.HistoryLoaderCommand")]
    public class HistoryLoaderCommand : BaseCommand
    {
        /// <summary>
        /// Run at COM registration; MxCommands.Register puts the command into ArcMap's command
        /// category.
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

        public HistoryLoaderCommand()
        {
            m_category = Properties.Resources.Category;
            m_caption = Properties.Resources.HistLoaderCaption;
            m_toolTip = Properties.Resources.HistLoaderTooltip;
            m_message = Properties.Resources.HistLoaderMessage;
            m_name = "JTX_HistoryLoaderCommand";
            m_bitmap = Properties.Resources.LoadChanges16;
        }

        public override void OnCreate(object hook)
        {
            m_app = (IApplication)hook;
        }

        public override void OnClick()
        {
            IJTXDatabase db = ((IJTXExtension)m_app.FindExtensionByName(Properties.Resources.ExtensionName)).Database;
            IMap map = ((IMxDocument)m_app.Document).FocusMap;
            HistoryLoader loader = new HistoryLoader();
            loader.Database = db;
            loader.Map = map;
            // Nothing is read or added to the map unless the dialog closes with OK.
            if (loader.ShowDialog() != DialogResult.OK)
                return;
            try
            {
                // False covers two cases, no session passing the filters or no change in any
                // chosen layer, and both show the same message.
                if (!LoadChanges(db, map, loader))
                    MessageBox.Show(Properties.Resources.HistLoaderNoTransFound, Properties.Resources.HistLoaderCaption, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
            catch (Exception ex)
            {
                MessageBox.Show(Properties.Resources.HistLoaderError + Environment.NewLine + ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Adds the changes of the sessions and layers the loader chose to the map; false when there are none.
        /// The filters are applied to the session rows here, so no entered value becomes part of a query.
        /// </summary>
        public static bool LoadChanges(IJTXDatabase db, IMap map, HistoryLoader loader)
        {
            // Maps job id to job name. It is filled only when the job-name filter is on; otherwise
            // it stays empty and is never consulted.
            Dictionary<int, string> jobNames = new Dictionary<int, string>();
            if (loader.UsesJobName)
            {
                ICursor jobs = Query(db, JTX_JOBS.TABLE_NAME, JTX_JOBS.JOB_ID + "," + JTX_JOBS.JOB_NAME);
                for (IRow row = jobs.NextRow(); row != null; row = jobs.NextRow())
                    jobNames[(int)row.get_Value(0)] = (string)row.get_Value(1);
            }

            // Keyed by archive time, so when two sessions share an ArchiveTime only the one read
            // later is kept. The keys also become the list of dates passed to the helper for each
            // layer.
            Dictionary<DateTime, JobSessionRecord> sessions = new Dictionary<DateTime, JobSessionRecord>();
            ICursor cursor = Query(db, JTX_HISTORY_SESSIONS.TABLE_NAME, JTX_HISTORY_SESSIONS.ARCHIVE_DATE + "," + JTX_HISTORY_SESSIONS.JOB_ID + "," +
                JTX_HISTORY_SESSIONS.LOGGED_BY + "," + JTX_HISTORY_SESSIONS.DATA_WS_ID);
            for (IRow row = cursor.NextRow(); row != null; row = cursor.NextRow())
            {
                JobSessionRecord session = new JobSessionRecord();
                // The get_Value indexes follow the SubFields order given to Query: 0 archive date,
                // 1 job id, 2 logged-by, 3 data workspace id.
                session.ArchiveTime = (DateTime)row.get_Value(0);
                session.JobID = (int)row.get_Value(1);
                session.LoggedBy = (string)row.get_Value(2);
                session.DatabaseID = (string)row.get_Value(3);
                string jobName;
                // A filter is skipped when its Uses flag is false. The date range includes both
                // ends: with ToDate at midnight, a session archived exactly at that midnight
                // passes, and one an hour later does not. The job-name filter rejects a session
                // whose job id is not in jobNames and otherwise compares names ignoring case.
                // Logged-by must match exactly.
                if ((!loader.UsesDateRange || (session.ArchiveTime >= loader.FromDate && session.ArchiveTime <= loader.ToDate))
                    && (!loader.UsesJobID || session.JobID == loader.JobID)
                    && (!loader.UsesJobName || (jobNames.TryGetValue(session.JobID, out jobName) && jobName.Equals(loader.JobName, StringComparison.OrdinalIgnoreCase)))
                    && (!loader.UsesLoggedBy || session.LoggedBy == loader.LoggedBy))
                {
                    sessions[session.ArchiveTime] = session;
                }
            }
            if (sessions.Count == 0)
                return false;

            IActiveView view = (IActiveView)map;
            // Adds are drawn in green, modifies in blue and deletes in red; all three layers share
            // the map's view for redraws.
            TransactionLayer adds = new TransactionLayer(Properties.Resources.Adds, view, Color(0, 200, 0));
            TransactionLayer modifies = new TransactionLayer(Properties.Resources.Modifies, view, Color(0, 0, 255));
            TransactionLayer deletes = new TransactionLayer(Properties.Resources.Deletes, view, Color(255, 0, 0));
            bool found = false;
            foreach (IFeatureLayer layer in loader.SelectedLayers)
            {
                List<JobSessionRecord> records;
                // The same session dates and records are handed over for every layer, so each
                // layer is searched over the same filtered sessions.
                IJTXChangeSet changes = GDBHistoryTransactionHelper.GetChangesFromDates(db, "", layer.FeatureClass,
                    new List<DateTime>(sessions.Keys), sessions, out records);
                for (int i = 0; i < changes.Count; i++)
                {
                    IJTXChange change = changes[i];
                    found = true;
                    // Inserts are placed at the after shape, deletes at the before shape, and
                    // updates at the after shape.
                    if (change.ChangeType == jtxTransactionType.jtxTransactionInsert)
                        adds.AddChange(change, change.AfterFeature.Shape);
                    else if (change.ChangeType == jtxTransactionType.jtxTransactionDelete)
                        deletes.AddChange(change, change.BeforeFeature.Shape);
                    else if (change.ChangeType == jtxTransactionType.jtxTransactionUpdate)
                    {
                        // Each update is a pair of entries, as the History Inspector reads them.
                        modifies.AddChange(change, change.AfterFeature.Shape);
                        // For example, with the entries [update A, its partner, insert B]: at i=0,
                        // A's after shape goes to modifies and i moves past the partner; at i=2, B
                        // goes to adds.
                        i++;
                    }
                }
            }
            // found turns true for any change entry at all, so the map is left untouched only when
            // no chosen layer returned changes.
            if (!found)
                return false;

            // The group is built and added only after every layer has been read, so an exception
            // in the loop adds nothing to the map.
            IGroupLayer group = new GroupLayerClass();
            group.Name = loader.LayerName;
            group.Add(adds);
            group.Add(modifies);
            group.Add(deletes);
            map.AddLayer(group);
            view.Refresh();
            return true;
        }

        /// <summary>
        /// No where clause is set, so every row of the table is returned. Tables gets the name
        /// qualified by the JTX database, and SubFields fixes the column order that callers read by
        /// index.
        /// </summary>
        private static ICursor Query(IJTXDatabase db, string table, string fields)
        {
            IQueryDef queryDef = ((IFeatureWorkspace)db.JTXWorkspace).CreateQueryDef();
            queryDef.Tables = db.QualifyDatasetName(table);
            queryDef.SubFields = fields;
            return queryDef.Evaluate();
        }

        /// <summary>
        /// Builds an RGB colour from 0–255 channel values for the transaction layers' symbols.
        /// </summary>
        private static IRgbColor Color(int red, int green, int blue)
        {
            IRgbColor color = new RgbColorClass();
            color.Red = red;
            color.Green = green;
            color.Blue = blue;
            return color;
        }
    }
}
