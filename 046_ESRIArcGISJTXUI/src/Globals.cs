/*
 * Static helpers for the job tracking UI. They rank the configured priorities, fill a ListView
 * from a job query's XML result, delete a workflow's rows, and move configuration objects in and
 * out of the database as XML. PopulateJobList returns the XML it displayed; a caller that passes
 * that string back as strOldXml on the next call skips the repopulate when the query result has
 * not changed. The import methods share one sequence on the JTX workspace: start or join a
 * transaction, read the XML into a stream reader with ReadXML, settle import conflicts through
 * frmImportConflicts or automatic resolution, call ImportXML with that reader, then commit,
 * aborting instead on cancel or error. The only shared state is the priority list field, and it is
 * rebuilt on every call.
 */
using System;
using System.Xml.XPath;
using System.IO;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using System.Collections;
using System.Collections.Generic;
using System.Globalization;
using System.Xml;
using System.Text;

using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTX.Utilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using JTXUtilities = ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities;
using ESRI.ArcGIS.JTXUI.Properties;

using Infragistics.Win.UltraWinToolbars;
namespace ESRI.ArcGIS.JTXUI
{
    internal static class Globals
    {
        public static void InvalidateUsers()
        {
        }
        public static void InvalidateGroups()
        {
        }

        /// <summary>
        /// Holds the list most recently built by Priorities; it is reset at the start of each call,
        /// so it reflects the configuration as it is when the call is made.
        /// </summary>
        private static SortedList m_pPrioritiesSorted;
        /// <summary>
        /// Orders the configured priorities by ascending Value and re-keys them by zero-based rank.
        /// For example, priority values 10, -1 and 5 come back as key 0 to -1, key 1 to 5 and key 2
        /// to 10. Two priorities with the same Value make the SortedList throw, and the method then
        /// shows the message and returns null.
        /// </summary>
        public static SortedList Priorities(IJTXDatabase pDB)
        {
            try
            {
                m_pPrioritiesSorted = null;
                if (m_pPrioritiesSorted == null)
                {
                    m_pPrioritiesSorted = new SortedList();

                    IJTXConfiguration pConfig = pDB.ConfigurationManager;

                    SortedList tempSortList = new SortedList();
                    IJTXPrioritySet pPriorities = pConfig.Priorities;
                    for (int i = 0; i < pPriorities.Count; i++)
                    {
                        IJTXPriority pPriority = pPriorities[i];
                        // The priority's Value is the sort key, so a repeated Value raises
                        // ArgumentException and sends control to the catch.
                        tempSortList.Add(pPriority.Value, pPriority);
                    }


                    // GetValueList yields the priorities in ascending key order, which the next
                    // loop turns into consecutive integer keys.
                    IList sortedValues = tempSortList.GetValueList();
                    for (int i = 0; i < sortedValues.Count; i++)
                    {
                        IJTXPriority pPriority = (IJTXPriority)sortedValues[i];
                        m_pPrioritiesSorted.Add(i, pPriority);
                    }
                }
                return m_pPrioritiesSorted;
            }
            catch (Exception eError)
            {
                MessageBox.Show(eError.Message);
                // Callers get null on any failure and must check for it before enumerating.
                return null;
            }
        }

        /// <summary>
        /// Rebuilds the ListView's columns and rows from the XML produced by pQuery and returns
        /// that XML, or strOldXml unchanged when the result matches it. A null query, an invalid
        /// query, an empty result, or any parse error returns an empty string. An empty string
        /// never equals a real result, so the next call repopulates.
        /// </summary>
        public static String PopulateJobList(IJTXDatabase pDB, ListView lvwJobs, IJTXQuery pQuery, String strOldXml)
        {
            pDB.LogMessage(5, 1000, "PopulateJobList");
            try
            {
                String strXML = "";

                //clear the table?
                if (pQuery == null)
                {
                    // Clear removes both the columns and the items, leaving an empty list view.
                    lvwJobs.Clear();
                    return "";
                }

                try
                {
                    pDB.LogMessage(5, 1000, "Before EvaluateXML");
                    strXML = pQuery.EvaluateXML();
                    pDB.LogMessage(5, 1000, "After EvaluateXML");

                    //don't bother to re-populate if they are the same
                    if ((strOldXml == strXML))
                    {
                        // Nothing on screen is touched in this case, and the caller keeps its
                        // current string.
                        return strOldXml;
                    }
                }
                catch (COMException e)
                {
                    // A query that the JTX engine cannot evaluate surfaces as a COMException. It
                    // is reported as an invalid query and the list is left as it was.
                    MessageBox.Show(Resources.QueryInvalid + " " + e.Message, Resources.Error, MessageBoxButtons.OK,
                        MessageBoxIcon.Warning);
                    return "";
                }

                // Old rows and headers are removed only after a new, different result is in hand.
                lvwJobs.Items.Clear();
                lvwJobs.Columns.Clear();

                try
                {
                    XPathDocument xPathDoc = new XPathDocument(new XmlTextReader(new StringReader(strXML)));
                    XPathNavigator xPathNav = xPathDoc.CreateNavigator();

                    //Look for the columns
                    XPathNodeIterator xPathNodes = xPathNav.Select("//COLUMN");
                    // iChars totals the header text lengths for the first, header-only width pass
                    // below.
                    int iChars = 0;
                    int iCurrent = 0;

                    //The first node is all the columns, so omit it
                    xPathNodes.MoveNext();
                    // Count includes the skipped first node, so the array has one slot for each
                    // remaining COLUMN node.
                    ColumnHeader[] ColHdrs = new ColumnHeader[xPathNodes.Count - 1];

                    while (xPathNodes.MoveNext())
                    {
                        XPathNavigator nav2 = xPathNodes.Current;
                        // For each COLUMN node after the first, the navigator steps to its first
                        // child and then to that child's first attribute. Each value visited
                        // becomes a header.
                        nav2.MoveToFirstChild();

                        nav2.MoveToFirstAttribute();
                        do
                        {
                            ColumnHeader colHeader = new ColumnHeader();
                            colHeader.Text = nav2.Value;
                            iChars += colHeader.Text.Length;
                            ColHdrs[iCurrent] = colHeader;
                            iCurrent++;
                        }
                        while (nav2.MoveToNext());
                    }
                    lvwJobs.Columns.AddRange(ColHdrs);
                    for (int i = 0; i < lvwJobs.Columns.Count; i++)
                    {
                        // Each column gets a share of the width, less 30 pixels, in proportion to
                        // its header length. For example, with a 530 wide list and headers "ID"
                        // and "Name", iChars is 6 and the widths are 500*2/6 = 166 and 500*4/6 =
                        // 333.
                        lvwJobs.Columns[i].Width = (int)((lvwJobs.Width - 30) * (lvwJobs.Columns[i].Text.Length / (double)iChars));
                    }
                    pDB.LogMessage(5, 1000, "After Headers");

                    xPathNodes = xPathNav.Select("//ROW");
                    if (xPathNodes == null || xPathNodes.Count == 0)
                    {
                        // Headers stay in place, but returning an empty string instead of the XML
                        // means an identical result is not treated as already shown next time.
                        return "";
                    }

                    //Add the columns (ignore ID)
                    bool[] bEachColumnNumeric = new bool[lvwJobs.Columns.Count];
                    // Every column starts as numeric and is downgraded by the first value that
                    // does not parse.
                    for (int i = 0; i < lvwJobs.Columns.Count; i++)
                    {
                        bEachColumnNumeric[i] = true;
                    }

                    ListViewItem[] items = new ListViewItem[xPathNodes.Count];

                    int iRow = 0;
                    while (xPathNodes.MoveNext())
                    {
                        XPathNavigator nav = xPathNodes.Current;
                        nav.MoveToFirstChild();
                        nav.MoveToFirstAttribute();
                        // The first attribute of each row is the job ID; it is kept in Tag rather
                        // than shown. The next attribute is the first visible column.
                        String strJobID = nav.Value;
                        nav.MoveToNext();
                        String strColumn1 = nav.Value;
                        if (strJobID == "")
                        {
                            // Empty ID and first-column values become "0" so that int.Parse and
                            // the numeric check get a value.
                            strJobID = "0";
                        }
                        if (strColumn1 == "")
                        {
                            strColumn1 = "0";
                        }
                        ListViewItem lvi = new ListViewItem(strColumn1);
                        // A job ID that is not an integer makes int.Parse throw, and the catch
                        // below returns an empty string.
                        lvi.Tag = int.Parse(strJobID);
                        double dtemp;
                        // NumberStyles.Any with a null provider parses by the current culture. One
                        // failing row marks the column as text for the whole list.
                        if (bEachColumnNumeric[0] && !double.TryParse(strColumn1, NumberStyles.Any, null, out dtemp))
                        {
                            bEachColumnNumeric[0] = false;
                        }
                        int iColumn = 1;
                        while (nav.MoveToNext())
                        {
                            String strValue = nav.Value;
                            // iColumn indexes the per-column flags, so a row must not carry more
                            // values than there are columns.
                            if (bEachColumnNumeric[iColumn] && !double.TryParse(strValue, NumberStyles.Any, null, out dtemp))
                            {
                                bEachColumnNumeric[iColumn] = false;
                            }
                            lvi.SubItems.Add(strValue);
                            iColumn++;
                        }
                        items[iRow] = lvi;
                        iRow++;

                    }
                    // All rows are added in one call after the loop, not one by one.
                    lvwJobs.Items.AddRange(items);

                    if ((lvwJobs.ListViewItemSorter != null))
                    {
                        if (lvwJobs.ListViewItemSorter is SmartListViewColumnSorter)
                        {
                            SmartListViewColumnSorter pColumnSorter = (SmartListViewColumnSorter)lvwJobs.ListViewItemSorter;
                            // The sorter receives the numeric flags so that numeric columns
                            // compare by value, not as text.
                            pColumnSorter.NumericField = bEachColumnNumeric;
                        }
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show(ex.Message);
                    return "";
                }

                // The second width pass sizes each column by the longer of its header and the
                // first row's cell.
                int[] iCharsPerColumn = new int[lvwJobs.Columns.Count];
                int iTotalChars = 0;
                // Items[0] exists here because an empty row set already returned above.
                ListViewItem firstItem = lvwJobs.Items[0];
                for (int i = 0; i < lvwJobs.Columns.Count; i++)
                {
                    int iHeaderLength = lvwJobs.Columns[i].Text.Length;
                    iHeaderLength = (iHeaderLength < 5 ? 5 : iHeaderLength);
                    int iCellLength = firstItem.SubItems[i].Text.Length;
                    // Header and cell lengths are both raised to at least 5 characters, so short
                    // columns keep a usable width.
                    iCellLength = (iCellLength < 5 ? 5 : iCellLength);

                    // For example, header "Job Name" (8) with cell "Fix" (3, raised to 5) gives 8,
                    // and header "ID" (2, raised to 5) with an 11-character cell gives 11. The
                    // total is 19, so with 500 pixels to share the widths are 500*8/19 = 210 and
                    // 500*11/19 = 289.
                    iCharsPerColumn[i] =
                        iCellLength > iHeaderLength
                            ? iCellLength
                            : iHeaderLength;
                    iTotalChars += iCharsPerColumn[i];
                }
                for (int i = 0; i < lvwJobs.Columns.Count; i++)
                {
                    lvwJobs.Columns[i].Width = (int)((lvwJobs.Width - 30) * ((double)iCharsPerColumn[i] / iTotalChars));
                }

                pDB.LogMessage(5, 1000, "After Resize");

                pDB.LogMessage(5, 1000, "~PopulateJobList");
                // The returned XML is what the caller should pass as strOldXml next time.
                return strXML;
            }
            catch (Exception eError)
            {
                MessageBox.Show(eError.Message);
                return "";
            }
        }

        /// <summary>
        /// Deletes the rows tied to one workflow (job type) from the job type blob table, the step
        /// table and the step cross-reference table. A null database or a negative ID returns
        /// without doing anything.
        /// </summary>
        public static void CleanUpWorkflow(IJTXDatabase pDatabase, int workflowID)
        {
            try
            {
                if (pDatabase == null || workflowID < 0)
                {
                    return;
                }

                IFeatureWorkspace pWorkspace = (IFeatureWorkspace)pDatabase.JTXWorkspace;
                IQueryFilter pFilter = new QueryFilterClass();

                // The blob table is filtered on a literal JOBTYPEID column, while the two step
                // tables use Constants.FIELD_JOBTYPEID. The same filter object is reused with its
                // clause swapped.
                String strWhereClause = "JOBTYPEID=" + workflowID;

                ITable pTab = pWorkspace.OpenTable(pDatabase.QualifyDatasetName(Constants.JTX_TABLE_JOB_TYPE_BLOB));
                pFilter.WhereClause = strWhereClause;

                // No transaction is started here, so rows deleted before a failing step are not
                // restored by this method.
                pTab.DeleteSearchedRows(pFilter);

                strWhereClause = Constants.FIELD_JOBTYPEID + "=" + workflowID;

                pFilter.WhereClause = strWhereClause;

                pTab = pWorkspace.OpenTable(pDatabase.QualifyDatasetName(Constants.JTX_TABLE_JTX_JOB_TYPE_STEP_TABLE));
                pTab.DeleteSearchedRows(pFilter);

                pTab = pWorkspace.OpenTable(pDatabase.QualifyDatasetName(Constants.JTX_TABLE_JTX_JOB_TYPE_STEP_XREF_TABLE));
                pTab.DeleteSearchedRows(pFilter);
            }
            catch (Exception eError)
            {
                // Errors are shown and swallowed; the caller gets no signal that the cleanup
                // stopped partway.
                MessageBox.Show(eError.Message);
            }
        }


        #region Import/Export

        /// <summary>
        /// Serializes without package mode; see the three-argument overload.
        /// </summary>
        internal static string SerializeObject(string objectType, object obj)
        {
            return SerializeObject(objectType, obj, false);
        }

        internal static string SerializeObject(string objectType, object obj, bool bPackageMode)
        {
            IJTXXMLStreamWriter xmlStreamWriter = new JTXXMLStreamWriterClass();

            if (bPackageMode)
            {
                IJTXXMLStreamWriter2 xmlWriter2 = (IJTXXMLStreamWriter2)xmlStreamWriter;
                // Package mode is available only through IJTXXMLStreamWriter2, so the writer is
                // cast just when it is requested.
                xmlWriter2.PackageMode = true;
            }
            xmlStreamWriter.AddJTXObject(objectType, obj);
            // The writer's XML property holds the serialized object as one string.
            string xmlString = xmlStreamWriter.XML;
            return xmlString;
        }

        /// <summary>
        /// Asks for a target file, then serializes obj with the JTX XML writer and saves it.
        /// Cancelling the dialog writes nothing and shows no message.
        /// </summary>
        internal static void ExportObject(string objectType, object obj)
        {
            SaveFileDialog dlgExport = new SaveFileDialog();
            dlgExport.RestoreDirectory = true;
            dlgExport.Filter = Resources.ConfigFilter;


            if (dlgExport.ShowDialog() == DialogResult.OK)
            {
                IJTXXMLStreamWriter xmlStreamWriter = new JTXXMLStreamWriterClass();
                xmlStreamWriter.AddJTXObject(objectType, obj);
                string xmlString = xmlStreamWriter.XML;
                // Passing false for append replaces any existing file, and the text is written as
                // UTF-8.
                TextWriter failWriter = new StreamWriter(dlgExport.FileName, false, System.Text.Encoding.UTF8);
                failWriter.Write(xmlString);
                failWriter.Close();

                MessageBox.Show(Resources.ExportCompleted, Resources.Export, MessageBoxButtons.OK,
                    MessageBoxIcon.Information);
            }
        }

        /// <summary>
        /// Runs the interactive import. The user picks a file, it is imported into the current
        /// database with conflicts resolved through the dialog, and on success the view is
        /// refreshed.
        /// </summary>
        internal static void ImportConfigurationFile(IJTXConfigManagerApplication configApp)
        {
            OpenFileDialog dlgImport = new OpenFileDialog();
            dlgImport.RestoreDirectory = true;
            dlgImport.Filter = Resources.ConfigFilterBoth;

            if (dlgImport.ShowDialog() == DialogResult.OK)
            {
                FileInfo fileInfo = new FileInfo(dlgImport.FileName);

                IJTXDatabase currentDatabase = configApp.GetCurrentDatabase();
                // bAutoResolve is false, so conflicts go to frmImportConflicts and the user is
                // asked whether to clear the database first.
                if (ImportConfigurationFile(dlgImport.FileName, currentDatabase, false))
                {
                    // The completion message includes the log path from the configuration
                    // manager's local settings, where the import writes its messages.
                    string strLogPath = ((IJTXLocalSettings)currentDatabase.ConfigurationManager).LogPath;
                    string msg = String.Format(Resources.ImportCompleted, strLogPath);
                    MessageBox.Show(msg, Resources.Import, MessageBoxButtons.OK, MessageBoxIcon.Information);
                    //Refresh the display
                    List<IJTXConfigObject> lstObjs = configApp.SelectedObjects;
                    // Only the database of the first selected object is refreshed; with nothing
                    // selected, no refresh happens.
                    if (lstObjs.Count > 0)
                    {
                        IJTXConfigManagerDatabase db = configApp.GetDatabaseForCurrentObject(lstObjs[0]);
                        IJTXConfigObject cfgObj = configApp.GetObjectForDatabase(db);
                        configApp.RefreshObject(cfgObj);
                    }

                }
            }
        }

        /// <summary>
        /// Imports a configuration XML file into pDB and returns true on success and false on
        /// cancel or failure. With bAutoResolve, conflicts are resolved without prompting and
        /// existing content is replaced. Otherwise the user resolves conflicts in a dialog and
        /// chooses whether to clear the database first.
        /// </summary>
        public static bool ImportConfigurationFile(String strFilename, IJTXDatabase pDB, bool bAutoResolve)
        {
            if (pDB == null)
            {
                MessageBox.Show("No current database");
                return false;
            }
            pDB.LogMessage(5, 1000, "WMXConfigurationManager:ImportConfigurationFile Passing in " + strFilename + " as the JXL..");

            ITransactions pTransactions = (ITransactions)pDB.JTXWorkspace;
            // A transaction that is already open belongs to the caller. This method then neither
            // commits nor aborts it and leaves that to the caller.
            bool bInTransaction = pTransactions.InTransaction;
            if (!bInTransaction)
            {
                pTransactions.StartTransaction();
            }
            try
            {
                IJTXTransfer pTransfer = (IJTXTransfer)pDB;
                bool bCancel;
                // When there are no conflicts, the cancel flag set by ReadXML alone decides
                // whether the import goes ahead.
                IJTXXMLStreamReader xmlReader = pTransfer.ReadXML(strFilename, out bCancel);
                if (xmlReader.ImportConflicts.Count > 0)
                {
                    if (!bAutoResolve)
                    {
                        frmImportConflicts frm = new frmImportConflicts();
                        // Only an OK from the conflict dialog lets the import continue.
                        if (frm.ShowDialog(pDB, xmlReader) == DialogResult.OK)
                        {
                            bCancel = false;
                        }
                        else
                        {
                            pDB.LogMessage(4, 1000, "Cancelled resolving conflicts - unable to import");
                            // The transaction is aborted only if this method opened it, and the
                            // COM reader is released before returning false.
                            if (!bInTransaction) { pTransactions.AbortTransaction(); }
                            if (Marshal.IsComObject(xmlReader)) Marshal.ReleaseComObject(xmlReader);
                            xmlReader = null;
                            return false;
                        }
                    }
                    else
                    {
                        // Auto resolve
                        bCancel = false;
                        // Every conflict is visited, even after one has failed, so all unresolved
                        // ones are logged before the import is cancelled.
                        IJTXImportConflictSet impConflictSet = xmlReader.ImportConflicts;
                        for (int i = 0; i < impConflictSet.Count; i++)
                        {
                            IJTXImportConflict impConflict = impConflictSet[i];
                            if (impConflict is IJTXImportConflictAuxPropTableNotExist)
                            {
                                // A missing or outdated aux table is created or upgraded before
                                // Resolve, so resolution finds the table in the expected shape.
                                // A later conflict that cancels the import aborts the transaction
                                // these schema changes were made in.
                                CreateTable(pDB, (IJTXImportConflictAuxPropTableNotExist)impConflict);
                            }
                            else if (impConflict is IJTXImpConflictAuxTableUpgrade)
                            {
                                UpgradeTable(pDB, (IJTXImpConflictAuxTableUpgrade)impConflict);
                            }
                            // A failed Resolve does not stop the loop; it only sets bCancel, which
                            // stops the import afterward.
                            if (!impConflict.Resolve())
                            {
                                pDB.LogMessage(4, 1000, "Unable to resolve conflict " + impConflict.Description);
                                bCancel = true;
                            }
                        }
                    }
                }

                if (!bCancel)
                {
                    bool bOverwrite;
                    if (bAutoResolve)
                    {
                        // Replace - do not erase the database and re import
                        bOverwrite = true;
                    }
                    else
                    {
                        // Yes means the database is cleared before importing (bOverwrite false).
                        // No means the imported objects replace existing ones (bOverwrite true).
                        // Cancel aborts.
                        DialogResult result =
                            MessageBox.Show(Resources.ImportConfigWarning,
                                Resources.ClearDatabase, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question);
                        if (result == DialogResult.Cancel)
                        {
                            if (!bInTransaction) { pTransactions.AbortTransaction(); }
                            return false;
                        }
                        else if (result == DialogResult.Yes)
                        {
                            bOverwrite = false;
                        }
                        else
                        {
                            bOverwrite = true;
                        }
                    }
                    strFilename = "";
                    strFilename = null;
                    // The file name reference is dropped and a collection is forced before the
                    // import itself runs.
                    InvokeGC();
                    if (!bOverwrite)
                    {
                        // ClearDatabase runs inside the same transaction, so an import failure
                        // afterward aborts the clearing too when this method owns the transaction.
                        pTransfer.ClearDatabase();
                    }

                    // The file name argument is null because the content is already held by
                    // xmlReader from ReadXML.
                    pTransfer.ImportXML(null, out bCancel, xmlReader);
                    if (!bInTransaction)
                    {
                        // The commit happens before the administrator check, so a failure in
                        // CreateAdminUser does not undo the import.
                        pTransactions.CommitTransaction();
                    }
                    //Cleanup
                    if (Marshal.IsComObject(xmlReader)) Marshal.ReleaseComObject(xmlReader);
                    xmlReader = null;
                   
                    InvokeGC();
                    // Check if the current user is in the imported file - if not insert the current user as
                    // an Administrator
                    if (bOverwrite == false)
                    {
                        try
                        {
                            // After a cleared-database import, the current user may be missing or
                            // not an administrator, so CreateAdminUser makes sure the user exists
                            // with administrator rights.
                            CreateAdminUser(pDB);
                        }
                        catch (Exception exc)
                        {
                            // A failure here is logged and shown but the method still returns
                            // true, because the import itself has already been committed.
                            pDB.LogMessage(3, 1000,
                                "Failed adding the current user as an administrator: " + exc.Message);
                            MessageBox.Show(Resources.ErrorAddingUserAsAdmin + Environment.NewLine + exc.Message);
                        }
                    }
                }
                else
                {
                    pDB.LogMessage(3, 1000, "Unable to resolve all conflicts, not importing");
                    // Reached when the user or automatic resolution left a conflict unresolved, or
                    // when ReadXML set the cancel flag.
                    if (!bInTransaction) { pTransactions.AbortTransaction(); }
                    return false;
                }

            }
            catch (Exception exc)
            {
                pDB.LogMessage(3, 1000, "Failed during import" + exc.Message);
                // The abort runs only if this method started the transaction and it is still open,
                // since it may already have been committed or aborted before the exception.
                if (!bInTransaction)
                {
                    if (pTransactions.InTransaction)
                    {
                        pTransactions.AbortTransaction();
                    }
                }
                MessageBox.Show(exc.Message);
                return false;
            }
            finally
            {
                strFilename = null;
                // The finally block runs on every exit path, including the early returns, so the
                // forced collection always happens.
                InvokeGC();
            }
            return true;
        }

        /// <summary>
        /// Makes the current system user an administrator, creating the user if needed. With a
        /// portal user store, a user that cannot be found causes an exception instead of a new
        /// user.
        /// </summary>
        private static void CreateAdminUser(IJTXDatabase pDB)
        {
            IJTXUser pUser = null;
            IJTXUser3 jtxUser3 = null;
            IJTXUserConfig pUserConfig = null;
        
            // Search for current user in user store
            try
            {
                string sCurrentUserName = ConfigurationCache.GetCurrentSystemUser(true);
                pUser = pDB.ConfigurationManager.GetUser(sCurrentUserName);
            }
            catch (Exception)
            {
                // Any lookup failure is treated the same as the user not being found.
                pUser = null;
            }
            bool isPortal = DatabaseUtilities.IsPortalUserStore((IJTXConfigurationProperties)pDB.ConfigurationManager);
            if ((pUser == null) & (isPortal))
            {
                // A portal store does not get a locally created user, so the caller receives an
                // exception with the portal username message.
                throw (new Exception(Resources.InvalidPortalUsername));
            }
            if (pUser == null)
            {
                // Create a new User/administrator
                IJTXConfigurationEdit pConfigEdit = (IJTXConfigurationEdit)pDB.ConfigurationManager;
                // A new user is created through the edit interface and filled in through
                // IJTXUserConfig and IJTXUser3 views of the same object.
                pUser = pConfigEdit.CreateUser();
                pUserConfig = (IJTXUserConfig)pUser;
                jtxUser3 = (IJTXUser3)pUser;

                pUserConfig.UserName = ConfigurationCache.GetCurrentSystemUser(true);
                IFeatureWorkspace pfWs = pDB.JTXWorkspace as IFeatureWorkspace;
                ITable pTable = pfWs.OpenTable(pDB.QualifyDatasetName(Constants.JTX_TABLE_JTX_USERS_TABLE));

                IQueryFilter queryFilter = new QueryFilterClass();

                string strFullName = Resources.Administrator + " " + Resources.User;
                string strAppend = "";
                // Finds a full name not yet used in the users table. The suffix is empty on the
                // first try, then 1, 2 and so on. If the base name and the base name plus 1 are
                // taken, the loop stops at 2 and FullName and LastName get the suffix 2. If all
                // 1000 candidates are taken, the loop ends with suffix 999 and that name is used.
                for (int i = 0; i < 1000; i++)
                {
                    strAppend = (i == 0) ? "" : i.ToString();
                    // UPPER on both sides makes the name comparison case-insensitive. The
                    // workspace's literal marker comes before the name and a single quote closes
                    // it.
                    queryFilter.WhereClause = "UPPER(FULL_NAME) = UPPER(" +
                                              JTXUtilities.GetLiteralMarker(pDB.JTXWorkspace) + strFullName + strAppend + "')";
                    if (pTable.RowCount(queryFilter) == 0)
                    {
                        break;
                    }
                }

                pUserConfig.FullName = strFullName + strAppend;
                pUserConfig.FirstName = Resources.Administrator;
                pUserConfig.LastName = Resources.User + strAppend;
                // The user is stored once with its names and then again after the administrator
                // flag is set.
                pUserConfig.Store();

                jtxUser3.IsAdministrator = true;
                pUserConfig.Store();
            }
            else 
            {
                pUserConfig = (IJTXUserConfig)pUser;
                jtxUser3 = (IJTXUser3)pUser;
                if (jtxUser3.IsAdministrator == false)
                {
                    jtxUser3.IsAdministrator = true;
                    // For a portal user the administrator flag is set on the object but Store is
                    // not called.
                    if (!isPortal)
                    {
                        pUserConfig.Store();
                    }
                }
            }
        }

        /// <summary>
        /// Creates the aux properties table named in the conflict, in the JTX workspace, with the
        /// conflict's field definitions. Any failure is logged and rethrown.
        /// </summary>
        private static void CreateTable(IJTXDatabase pDB, IJTXImportConflictAuxPropTableNotExist pMissingTable)
        {
            string strMissingTable = pMissingTable.TableName;
            try
            {
                IFields pFields = pMissingTable.Fields;
                IWorkspace workspace = pDB.JTXWorkspace;
                IFeatureWorkspace pfWs = (IFeatureWorkspace)workspace;
                // The null class IDs and the empty configuration keyword leave those choices to
                // the workspace defaults.
                ITable pAuxTable = pfWs.CreateTable(strMissingTable, pFields, null, null, "");
            }
            catch (Exception exc)
            {
                pDB.LogMessage(5, 1000, "Could not create missing aux properties table " + strMissingTable
                    + " due to error " + exc.Message);
                // The rethrow reaches the import's catch, which aborts the transaction when the
                // import owns it.
                throw;
            }
        }

        /// <summary>
        /// Opens the existing aux table named in the conflict and brings its schema up to the
        /// conflict's field definitions through JTXUtilities.UpgradeTable. Failures are logged and
        /// rethrown.
        /// </summary>
        private static void UpgradeTable(IJTXDatabase pDB, IJTXImpConflictAuxTableUpgrade pUpgradeTable)
        {
            string strTable = pUpgradeTable.TableName;
            try
            {
                IFields pFields = pUpgradeTable.Fields;
                IWorkspace workspace = pDB.JTXWorkspace;
                IFeatureWorkspace pfWs = (IFeatureWorkspace)workspace;
                // The table name from the conflict is opened as given, without QualifyDatasetName.
                ITable pAuxTable = pfWs.OpenTable(strTable);
                JTXUtilities.UpgradeTable(workspace, pAuxTable, pFields);
            }
            catch (Exception exc)
            {
                pDB.LogMessage(5, 1000, "Could not update aux properties table " + strTable
                    + " due to error " + exc.Message);
                throw;
            }
        }

        /// <summary>
        /// Forces a full collection and waits for pending finalizers, so objects whose last
        /// references were just dropped are finalized before the next step runs.
        /// </summary>
        private static void InvokeGC()
        {
            System.GC.Collect();
            System.GC.WaitForPendingFinalizers();
        }


        
        /// <summary>
        /// Imports the XML text in xml into database inside a new transaction, showing the conflict
        /// dialog when needed. Cancel and errors abort the transaction; errors are shown in a
        /// message box and not rethrown.
        /// </summary>
        internal static void DeserializeObject(IJTXDatabase database, string xml)
        {
            ITransactions pTransaction = (ITransactions)database.JTXWorkspace;
            // A transaction is started unconditionally here, unlike the file import, which joins
            // one that is already open.
            pTransaction.StartTransaction();
            try
            {
                IJTXTransfer pTransfer = (IJTXTransfer)database;
                bool bCancel;
                // The XML text itself is passed to ReadXML, and the resulting reader is what
                // ImportXML consumes below.
                IJTXXMLStreamReader xmlStreamReader = pTransfer.ReadXML(xml, out bCancel);

                if ((xmlStreamReader.ImportConflicts.Count > 0))
                {
                    frmImportConflicts frm = new frmImportConflicts();
                    if (frm.ShowDialog(database, xmlStreamReader) == DialogResult.OK)
                    {
                        bCancel = false;
                    }
                    else
                    {
                        if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                        xmlStreamReader = null;
                        xml = "";
                        xml = null;
                        // Cancelling the conflict dialog releases the reader and aborts, so
                        // nothing from the XML reaches the database.
                        pTransaction.AbortTransaction();
                        return;
                    }
                }
                //we dont need that anymore
                if (!bCancel)
                {
                    xml = "";
                    xml = null;
                    // Clearing xml here affects only this method's copy of the reference; the
                    // import works from xmlStreamReader.
                    pTransfer.ImportXML(null, out bCancel, xmlStreamReader);
                    pTransaction.CommitTransaction();
                    //Cleanup
                    if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                    xmlStreamReader = null;

                }
                else
                {
                    xml = "";
                    xml = null;
                    pTransaction.AbortTransaction();
                    return;
                }
            }
            catch (Exception eError)
            {
                // Any failure in reading, resolving or importing aborts the whole transaction.
                pTransaction.AbortTransaction();
                MessageBox.Show(eError.Message);
                xml = "";
                xml = null;
                return;
            }
            xml = "";
            xml = null;
        }
        
        /// <summary>
        /// Imports the XML text in xmlRep and returns true when it is committed or false when
        /// conflict resolution is cancelled. A non-empty objectName requires every object in the
        /// XML to have that name; otherwise the transaction is aborted and the exception is
        /// rethrown to the caller.
        /// </summary>
        internal static bool ImportObject(IJTXDatabase database, String xmlRep, String objectName, String realName)
        {
            ITransactions pTransaction = (ITransactions)database.JTXWorkspace;
            pTransaction.StartTransaction();
            try
            {
                IJTXTransfer pTransfer = (IJTXTransfer)database;
                bool bCancel;
                IJTXXMLStreamReader xmlStreamReader = pTransfer.ReadXML(xmlRep, out bCancel);

                if (objectName != "")
                {
                    string[] pieArray = xmlStreamReader.ObjectNames;
                    foreach (String actual in pieArray)
                    {
                        // A single object with a different name rejects the whole import.
                        if (actual != objectName)
                        {
                            if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                            // The reader is released before the throw, and the catch then aborts
                            // the transaction and rethrows.
                            throw (new Exception(Resources.ImportNotValid1));
                        }
                    }
                }
                if ((xmlStreamReader.ImportConflicts.Count > 0))
                {
                    frmImportConflicts frm = new frmImportConflicts();

                    if (frm.ShowDialog(database, xmlStreamReader) == DialogResult.OK)
                    {
                        bCancel = false;
                    }
                    else
                    {
                        if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                        xmlStreamReader = null;
                        pTransaction.AbortTransaction();
                        return false;
                    }
                }
                if (!bCancel)
                {
                    pTransfer.ImportXML(null, out bCancel, xmlStreamReader);
                    pTransaction.CommitTransaction();
                    //Cleanup
                    if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                    xmlStreamReader = null;
                }
                else
                {
                    pTransaction.AbortTransaction();
                    return false;
                }
            }
            catch (Exception)
            {
                pTransaction.AbortTransaction();
                // Errors propagate to the caller after the abort, unlike the message-box handling
                // in DeserializeObject.
                throw;
            }
            return true;
        }

        /// <summary>
        /// Lets the user pick a file and imports its objects into database. A non-empty objectName
        /// requires every object in the file to have that name, and a mismatch is reported with the
        /// file name and realName. A completion message appears only after a commit.
        /// </summary>
        internal static void ImportObject(IJTXDatabase database, String objectName, String realName)
        {
            OpenFileDialog dlgImport = new OpenFileDialog();
            dlgImport.RestoreDirectory = true;
            dlgImport.Filter = Resources.ConfigFilter;

            if (dlgImport.ShowDialog() == DialogResult.OK)
            {
                FileInfo fileInfo = new FileInfo(dlgImport.FileName);
                int iFileSize = 0;
                if (fileInfo == null)
                {
                    iFileSize = 100000;
                }
                else
                {
                    //incase of multibyte encoding provide us with somemore space
                    iFileSize = (int)fileInfo.Length + 300;
                }
                // The file is read as UTF-8 unless a byte order mark names another encoding.
                TextReader reader = new StreamReader(dlgImport.FileName, System.Text.Encoding.UTF8, true, 1);
                // The builder starts with the file length in bytes plus 300 characters; for
                // example, a 2000-byte file gives a capacity of 2300.
                StringBuilder xmlRep = new StringBuilder(iFileSize);
                // GetXMLSafeString reads the file through reader into xmlRep, and the resulting
                // string is what ReadXML parses.
                JTXUtilities.GetXMLSafeString(xmlRep, reader);
                reader.Close();
                reader = null;
                string xml = xmlRep.ToString();
                xmlRep = null;
                ITransactions pTransaction = (ITransactions)database.JTXWorkspace;
                pTransaction.StartTransaction();
                try
                {
                    IJTXTransfer pTransfer = (IJTXTransfer)database;
                    bool bCancel;
                    IJTXXMLStreamReader xmlStreamReader = pTransfer.ReadXML(xml, out bCancel);

                    if (objectName != "")
                    {
                        string[] pieArray = xmlStreamReader.ObjectNames;
                        foreach (String actual in pieArray)
                        {
                            if (actual != objectName)
                            {
                                MessageBox.Show(
                                    string.Format(Resources.ImportNotValid, dlgImport.FileName, realName),
                                    Resources.ImportFileError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                                if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                                // A name mismatch is shown to the user and the transaction is
                                // aborted; nothing is thrown.
                                pTransaction.AbortTransaction();
                                return;
                            }
                        }
                    }
                    if ((xmlStreamReader.ImportConflicts.Count > 0))
                    {
                        frmImportConflicts frm = new frmImportConflicts();

                        if (frm.ShowDialog(database, xmlStreamReader) == DialogResult.OK)
                        {
                            bCancel = false;
                        }
                        else
                        {
                            if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                            xmlStreamReader = null;
                            xml = "";
                            xml = null;
                            pTransaction.AbortTransaction();
                            return;
                        }
                    }
                    //we dont need that anymore
                    if (!bCancel)
                    {
                        xml = "";
                        xml = null;

                        pTransfer.ImportXML(null, out bCancel, xmlStreamReader);
                        pTransaction.CommitTransaction();
                        //Cleanup
                        if (Marshal.IsComObject(xmlStreamReader)) Marshal.ReleaseComObject(xmlStreamReader);
                        xmlStreamReader = null;
                    }
                    else
                    {
                        xml = "";
                        xml = null;
                        pTransaction.AbortTransaction();
                        return;
                    }
                }
                catch (Exception eError)
                {
                    pTransaction.AbortTransaction();
                    MessageBox.Show(eError.Message);
                    xml = "";
                    xml = null;
                    return;
                }
                xml = "";
                xml = null;
                // Reached only after a successful commit, since every cancel and error path
                // returns earlier.
                MessageBox.Show(Resources.ImportCompleted, Resources.Import, MessageBoxButtons.OK,
                    MessageBoxIcon.Information);
            }
        }
        #endregion
    }
}
