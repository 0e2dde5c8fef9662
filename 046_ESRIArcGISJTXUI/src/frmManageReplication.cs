/*
 * Lets a user view and edit the replication nodes of a JTX repository in a grid, and run
 * geoprocessing tools that create replicas, synchronize them or clear replication info. The grid
 * is filled from the configuration's node set with the parent first, and each row keeps its
 * IJTXReplicationNode in Tag once loaded or saved. Adding rows and editing cells enable the Save
 * button, which also serves as the pending-changes flag. The create and sync commands save first,
 * then pass the parent's name and URL and a value table of child rows to a tool found through
 * GetJTXToolbox. The sync times the tool returns are written to both the grid and the stored
 * nodes.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Data;
using System.Windows.Forms;

using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;

using Microsoft.Win32;

namespace ESRI.ArcGIS.JTXUI
{
    public partial class frmManageReplication : Form
    {
        #region Private Data Members

        /// <summary>
        /// Repository the form works on. It supplies the configuration manager and the repository
        /// name, receives the command trace messages, and becomes the Database of every node that
        /// ApplyChanges stores.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXDatabase m_ipDatabase;

        #endregion

        #region Constructor

        /// <summary>
        /// The database is stored before InitializeComponent, and LoadReplicationInfo runs after
        /// it, because loading reads both m_ipDatabase and the grid columns and buttons that
        /// InitializeComponent creates.
        /// </summary>
        public frmManageReplication(ESRI.ArcGIS.JTX.IJTXDatabase ipDB)
        {
            m_ipDatabase = ipDB;
            InitializeComponent();
            LoadReplicationInfo();
        }

        #endregion

        #region Public

        /// <summary>
        /// Releases the designer components only when called with disposing true, then lets the
        /// base form release its own resources.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #endregion

        #region Private

        #region Grid

        /// <summary>
        /// Rebuilds the grid from the stored node set. With no nodes it seeds one row that names
        /// the current repository as a connected parent and leaves Save enabled so that row can be
        /// stored. Otherwise it lists the first parent node and then every non-parent node, each
        /// row tagged with its node object.
        /// </summary>
        private void LoadReplicationInfo()
        {
            IJTXConfiguration3 ipJTXConfig = (IJTXConfiguration3)m_ipDatabase.ConfigurationManager;
            // Without a configuration manager the method returns before any row is added, so the
            // grid stays empty.
            if (ipJTXConfig == null) { return; }

            IJTXReplicationNodeSet ipNodes = ipJTXConfig.ReplicationNodes;

            // Clearing first means the grid holds only what the stored set contains.
            dataGridView.Rows.Clear();
            colLastSync.ReadOnly = true;

            // Handle null repnode list
            if ((null == ipNodes) || (0 == ipNodes.Count))
            {
                // The seeded row gets no Tag, so ApplyChanges will create a new node for it. Both
                // check boxes are set, so it is stored as the parent and counts as connected.
                IJTXDatabase3 ipJTXDB3 = (IJTXDatabase3)m_ipDatabase;
                if (ipJTXDB3 == null) { return; }

                int iRow = dataGridView.Rows.Add();
                DataGridViewRow row = dataGridView.Rows[iRow];
                row.Cells[colDatabaseName.Name].Value = ipJTXDB3.RepositoryName;
                row.Cells[colMaster.Name].Value = true;
                row.Cells[colReplicaType.Name].Value = true;

                // Rows.Add above has already raised RowsAdded, which enables Save. Setting it here
                // keeps the unsaved seed row pending, and the early return skips the reset at the
                // end of the method.
                btnSave.Enabled = true;
                return;
            }

            IJTXDatabase3 ipJTXDB3_2 = (IJTXDatabase3)m_ipDatabase;
            if (ipJTXDB3_2 == null) { return; }

            string sDatabaseName = ipJTXDB3_2.RepositoryName;
            // Records whether the first parent node's name equals this repository's name. It stays
            // true when no node is a parent.
            bool bParentMatches = true;

            // First pass: only the first parent node is added, so when a parent exists it is
            // always row 0. The break means any further parent nodes are not listed.
            for (int i = 0; i < ipNodes.Count; i++)
            {
                IJTXReplicationNode ipJTXRepNode = ipNodes[i];
                if ((ipJTXRepNode != null) && ipJTXRepNode.IsParent)
                {
                    int iRow = dataGridView.Rows.Add();
                    DataGridViewRow row = dataGridView.Rows[iRow];
                    row.Cells[colDatabaseName.Name].Value = ipJTXRepNode.Name;

                    // This is a case-sensitive string comparison. For example, a parent named REPO
                    // and a repository named repo count as a mismatch, which later disables the
                    // whole form.
                    if (sDatabaseName.Equals(ipJTXRepNode.Name)) { bParentMatches = true; }
                    else { bParentMatches = false; }

                    row.Cells[colServerURL.Name].Value = ipJTXRepNode.ServerURL;
                    row.Cells[colMaster.Name].Value = ipJTXRepNode.IsParent;
                    row.Cells[colReplicaType.Name].Value = ipJTXRepNode.IsConnected;

                    // Unset or very old dates show as an empty cell. For example,
                    // DateTime.MinValue or any date in year 1899 gives "", while a date in a later
                    // year is shown through ToString in the current culture's format.
                    if ((ipJTXRepNode.LastSync == System.DateTime.MinValue) ||
                        (ipJTXRepNode.LastSync.Year < 1900))
                    {
                        row.Cells[colLastSync.Name].Value = "";
                    }
                    else
                    {
                        row.Cells[colLastSync.Name].Value = ipJTXRepNode.LastSync.ToString();
                    }

                    // Each cell is locked as well as the column, because sync times are written
                    // only from tool results.
                    row.Cells[colLastSync.Name].ReadOnly = true;

                    // The Tag links the row to its stored node. ApplyChanges updates tagged nodes
                    // in place instead of creating new ones, and the delete and sync commands read
                    // the node from it.
                    row.Tag = ipJTXRepNode;
                    break;
                }
            }

            // Second pass: every non-parent node is added after the parent row, in the node set's
            // order.
            for (int i = 0; i < ipNodes.Count; i++)
            {
                IJTXReplicationNode ipJTXRepNode = ipNodes[i];
                if ((ipJTXRepNode != null) && (!ipJTXRepNode.IsParent))
                {
                    int iRow = dataGridView.Rows.Add();
                    DataGridViewRow row = dataGridView.Rows[iRow];
                    row.Cells[colDatabaseName.Name].Value = ipJTXRepNode.Name;
                    row.Cells[colServerURL.Name].Value = ipJTXRepNode.ServerURL;
                    row.Cells[colMaster.Name].Value = ipJTXRepNode.IsParent;
                    row.Cells[colReplicaType.Name].Value = ipJTXRepNode.IsConnected;

                    if ((ipJTXRepNode.LastSync == System.DateTime.MinValue) ||
                        (ipJTXRepNode.LastSync.Year < 1900))
                    {
                        row.Cells[colLastSync.Name].Value = "";
                    }
                    else
                    {
                        row.Cells[colLastSync.Name].Value = ipJTXRepNode.LastSync.ToString();
                    }
                    row.Cells[colLastSync.Name].ReadOnly = true;

                    row.Tag = ipJTXRepNode;
                }
            }

            // When the parent does not match, every control, the grid included, is disabled so
            // nothing can be edited or run. When it matches, only the parent column is locked,
            // which keeps the parent fixed.
            if (!bParentMatches)
            {
                dataGridView.Enabled = false;
                btnCreateReplica.Enabled = false;
                btnSync.Enabled = false;
                btnAddRow.Enabled = false;
                btnDelete.Enabled = false;
                btnSave.Enabled = false;
            }
            else
            {
                colMaster.ReadOnly = true;
            }

            // Each Rows.Add above raised RowsAdded, which enables Save. This resets it because the
            // loaded rows match what is stored.
            btnSave.Enabled = false;
        }

        /// <summary>
        /// Runs the create-replica tool for the parent and all child rows. It first checks that
        /// there are rows, at least one child and a parent, and it saves any pending edits. On
        /// success each child's returned sync time is written back to its row and node. Any failure
        /// shows the status dialog with the tool or callback messages.
        /// </summary>
        private void btnCreateReplica_Click(object sender, EventArgs e)
        {
            if ((null == dataGridView.Rows) || (0 == dataGridView.Rows.Count))
            {
                MessageBox.Show(this, Properties.Resources.ReplicationNoNodes,
                    Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // A single row marked as parent leaves no child to replicate to. A single row that is
            // not marked passes this check and is then stopped by the parent search below.
            if (dataGridView.Rows.Count == 1)
            {
                DataGridViewRow rPossibleParent = dataGridView.Rows[0];
                if ((rPossibleParent.Cells[colMaster.Name].Value != null) &&
                    (rPossibleParent.Cells[colMaster.Name].Value is bool) &&
                    ((bool)rPossibleParent.Cells[colMaster.Name].Value))
                {
                    MessageBox.Show(this, Properties.Resources.ReplicationNoChild,
                    Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
            }

            // The first row with a checked parent box becomes the parent. Later rows that are also
            // marked as parent are neither used as the parent nor sent as children.
            bool bMasterFound = false;
            DataGridViewRow dgrParent = null;
            foreach (DataGridViewRow r in dataGridView.Rows)
            {
                if ((r.Cells[colMaster.Name].Value != null) &&
                    (r.Cells[colMaster.Name].Value is bool) &&
                    ((bool)r.Cells[colMaster.Name].Value))
                {
                    bMasterFound = true;
                    dgrParent = r;
                    break;
                }
            }

            if (!bMasterFound)
            {
                MessageBox.Show(this, Properties.Resources.ReplicationCreateNoParent,
                    Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // An enabled Save means there are unsaved edits. Choosing Cancel aborts the whole
            // command, and choosing OK stores the rows before the tool runs. Save still enabled
            // after ApplyChanges means a row failed validation, and the command stops there.
            if (btnSave.Enabled)
            {
                if (MessageBox.Show(this, Properties.Resources.SavePendingChanges,
                        Properties.Resources.SavePendingChangesCaption,
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Question) == DialogResult.Cancel)
                {
                    return;
                }
                ApplyChanges();
                if (btnSave.Enabled) { return; }
            }

            // The helper finds the tool by toolbox path and tool name so that its parameter list
            // can be read. If the lookup fails, the error is reported and the command ends.
            IGPToolCommandHelper2 ipCommandHelper = new ESRI.ArcGIS.GeoprocessingUI.GPToolCommandHelperClass() as IGPToolCommandHelper2;
            string sTBX = GetJTXToolbox();
            string sTool = ESRI.ArcGIS.JTX.Utilities.Constants.JTX_CREATEJOBDATAREAPLICA;

            IGPTool ipGPTool = null;
            try
            {
                ipCommandHelper.SetToolByName(sTBX, sTool);
                ipGPTool = ipCommandHelper.Tool;
            }
            catch (Exception)
            {
                string sFailedToFind = string.Format(Properties.Resources.ReplicationFailedToFindTool, sTool, sTBX);
                MessageBox.Show(sFailedToFind, Properties.Resources.ReplicationCreateReplica, MessageBoxButtons.OK);
                return;
            }

            m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Retrieved tool " + sTool + ", from toolbox " + sTBX);

            // Parameters are matched by upper-cased name, so letter case in the tool's parameter
            // names does not matter. If any of the three is missing, the command returns without a
            // message.
            IArray ipArray = ipGPTool.ParameterInfo;

            IGPParameterEdit3 ipParentDatabase = null;
            IGPParameterEdit3 ipParentURL = null;
            IGPParameterEdit3 ipChildren = null;
            for (int i = 0; i < ipArray.Count; i++)
            {
                IGPParameter ipParam = (IGPParameter)ipArray.get_Element(i);
                if (ipParam.Name.ToUpper() == "INPUT_PARENT_REPOSITORY_NAME")
                {
                    ipParentDatabase = (IGPParameterEdit3)ipParam;
                }
                else if (ipParam.Name.ToUpper() == "INPUT_PARENT_REPOSITORY_URL")
                {
                    ipParentURL = (IGPParameterEdit3)ipParam;
                }
                else if (ipParam.Name.ToUpper() == "INPUT_MULTI_NAME")
                {
                    ipChildren = (IGPParameterEdit3)ipParam;
                }
            }

            if ((null == ipParentDatabase) || (null == ipParentURL) || (null == ipChildren)) { return; }
            // Setting up Parent values

            IGPValue ipParentDatabaseValue = null;
            IGPString ipParentName = null;
            IGPValue ipParentUrlValue = null;
            IGPString ipParentUrl = null;
            // Both flags are always set at this point because the command returned earlier when no
            // parent was found, so this block fills both parent values used in the argument array.
            if (bMasterFound && (dgrParent != null))
            {
                ipParentName = new GPStringClass();
                ipParentName.SetAsText((string)dgrParent.Cells[colDatabaseName.Name].Value);
                ipParentDatabase.Value = (IGPValue)ipParentName;
                ipParentDatabaseValue = (IGPValue)ipParentName;

                ipParentUrl = new GPStringClass();
                ipParentUrl.SetAsText((string)dgrParent.Cells[colServerURL.Name].Value);
                ipParentURL.Value = (IGPValue)ipParentUrl;
                ipParentUrlValue = (IGPValue)ipParentUrl;

                IJTXReplicationNodeEdit ipMasterEdit = (IJTXReplicationNodeEdit)dgrParent.Tag;

                m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Set Parent repository name to: " +
                    (string)dgrParent.Cells[colDatabaseName.Name].Value + ", Parent URL to: " +
                    (string)dgrParent.Cells[colServerURL.Name].Value);
            }

            // Setting up Children values

            IGPValueTable ipTable = new GPValueTableClass();
            // The child table's columns are name, connected flag and URL, in that order. Each
            // record built below must add its values in the same order.
            ipTable.AddDataType(new GPStringTypeClass());
            ipTable.AddDataType(new GPBooleanTypeClass());
            ipTable.AddDataType(new GPStringTypeClass());

            // Children are rows whose parent cell is null or false. A row whose parent cell holds
            // a value that is not a bool is skipped.
            foreach (DataGridViewRow r in dataGridView.Rows)
            {
                if ((null == r.Cells[colMaster.Name].Value) ||
                    ((r.Cells[colMaster.Name].Value is bool) &&
                    (!((bool)r.Cells[colMaster.Name].Value))))
                {
                    IArray ipInnerArr = new ESRI.ArcGIS.esriSystem.ArrayClass();

                    IGPString ipDatabaseName = null;
                    IGPValue ipDatabaseValue = null;
                    string sDatabaseName = (string)r.Cells[colDatabaseName.Name].Value;
                    // A null connected cell counts as false. For example, a newly added row whose
                    // box was never touched is sent as not connected.
                    bool bConnected = ((r.Cells[colReplicaType.Name].Value != null) && (((bool)r.Cells[colReplicaType.Name].Value)));
                    IGPBoolean ipIsConnected  = null;
                    string sDatabaseURL = (string)r.Cells[colServerURL.Name].Value;

                    ipDatabaseName = new GPStringClass();
                    ipDatabaseName.SetAsText(sDatabaseName);
                    ipDatabaseValue = (IGPValue)ipDatabaseName;
                    ipInnerArr.Add(ipDatabaseValue);

                    ipIsConnected = new GPBooleanClass();
                    ipIsConnected.Value = bConnected;
                    ipInnerArr.Add((IGPValue)ipIsConnected);

                    ipDatabaseName = new GPStringClass();
                    ipDatabaseName.SetAsText(sDatabaseURL);
                    ipDatabaseValue = (IGPValue)ipDatabaseName;
                    ipInnerArr.Add(ipDatabaseValue);

                    ipTable.AddRecord(ipInnerArr);

                    m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Added child with Repository Name = " + sDatabaseName +
                        ", URL = " + sDatabaseURL + ", Connected = " + bConnected);
                }
            }
            // The table is also set on the tool parameter, but Execute below takes its inputs from
            // the variant array.
            ipChildren.Value = (IGPValue)ipTable;

            // Set up a GPTool execution
            IGPValueTable ipTable2 = null;
            GPMessagesClass ipGPMessages = new GPMessagesClass();

            bool bOK = true;
            // The callback collects messages and a failure flag during Execute. Both are read
            // after the run to decide success and to fill the status dialog.
            IGeoProcessor2 ipGeoProcessor = new GeoProcessorClass();
            JTXGPCallback cb = new JTXGPCallback();
            ipGeoProcessor.RegisterGeoProcessorEvents(cb);
            // The wait cursor covers only the synchronous Execute call and is reset before any
            // dialog is shown.
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;

            ipGeoProcessor.AddToolbox(sTBX);

            // Execute takes positional arguments in this order: parent name, parent URL, then the
            // child table.
            IVariantArray ipVarArray = new VarArrayClass();
            ipVarArray.Add(ipParentDatabaseValue);
            ipVarArray.Add(ipParentUrlValue);
            ipVarArray.Add(ipTable);

            IGeoProcessorResult ipResult = null;
            m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Created GeoProcessor and set it up with the tool information and messages callback..");
            try
            {
                m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Invoking GeoProcessor Execute..");
                ipResult = ipGeoProcessor.Execute(sTool, ipVarArray, null);
                m_ipDatabase.LogMessage(5, 1000, "CreateReplica: GeoProcessor Execute completed..");
            }
            catch (Exception ex)
            {
                m_ipDatabase.LogMessage(5, 1000, "CreateReplica: GeoProcessor Execute caught exception = " + ex.Message + ", StackTrace = " + ex.StackTrace);
                bOK = false;
            }

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;

            // A failure reported through the callback marks the run as failed even when Execute
            // returned without throwing.
            if (cb.FailureMessages)
            {
                m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Found a Callback Failure message..");
                bOK = false;
            }

            ipGeoProcessor.UnRegisterGeoProcessorEvents(cb);

            ESRI.ArcGIS.JTXUI.Forms.frmReplicationCommandStatus dlg = new ESRI.ArcGIS.JTXUI.Forms.frmReplicationCommandStatus();
            m_ipDatabase.LogMessage(5, 1000, "CreateReplica: GP Messages = " + cb.Messages);

            if (!bOK)
            {
                m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Replication failure due to bOK false..");
                dlg.TitleMessage = Properties.Resources.ReplicationCreateReplica;
                dlg.Status = Properties.Resources.ReplicationCreateReplicaFailure;
                // When Execute threw there is no result, so the callback's collected text is shown
                // instead of the result messages.
                if (null == ipResult)
                {
                    dlg.Messages = cb.Messages;
                }
                else
                {
                    // The result messages are joined one per line for the dialog.
                    string sMessages = "";
                    for (int iIndex = 0; iIndex < ipResult.MessageCount; iIndex++)
                    {
                        sMessages = sMessages + ipResult.GetMessage(iIndex) + Environment.NewLine;
                    }
                    dlg.Messages = sMessages;
                }
                dlg.ShowDialog(this);
                return;
            }
            // Output 0 is read as a long status, where 0 means success. Output 1 is read as a
            // table whose records hold a node name in column 0 and a date in column 1.
            int iNumOutputs = ipResult.OutputCount;
            IGPValue ipStatus = ipResult.GetOutput(0);
            IGPValue ipGPValueTable2 = ipResult.GetOutput(1);
            ipTable2 = (IGPValueTable)ipGPValueTable2;

            IGPLong ipStatusValue = (IGPLong)ipStatus;
            int iStatus = ipStatusValue.Value;

            if (0 == iStatus)
            {
                if (bOK)
                {
                    dlg.TitleMessage = Properties.Resources.ReplicationCreateReplica;
                    dlg.Status = Properties.Resources.ReplicationCreateReplicaSuccess;
                    string sMessages = "";
                    for (int iIndex = 0; iIndex < ipResult.MessageCount; iIndex++)
                    {
                        sMessages = sMessages + ipResult.GetMessage(iIndex) + Environment.NewLine;
                    }
                    dlg.Messages = sMessages;

                    m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Succeeded, about to update the LastSync times on the nodes..");

                    // Each returned record is matched to the first grid row with the same database
                    // name, and the row's LastSync cell and its stored node are both updated. A
                    // returned name that matches no row is skipped.
                    for (int i = 0; i < ipTable2.RecordCount; i++)
                    {
                        IGPValue v1 = ipTable2.GetValue(i, 0);
                        IGPValue v2 = ipTable2.GetValue(i, 1);
                        IGPDate ipGPDate = (IGPDate)v2;
                        string sDatabaseName = v1.GetAsText();
                        System.DateTime dtLastSync = (System.DateTime)ipGPDate.Value;

                        foreach (DataGridViewRow r in dataGridView.Rows)
                        {
                            if ((r.Cells[colDatabaseName.Name].Value != null) &&
                                (sDatabaseName == (string)r.Cells[colDatabaseName.Name].Value))
                            {
                                IJTXReplicationNodeEdit ipRepNodeEdit = (IJTXReplicationNodeEdit)r.Tag;

                                r.Cells[colLastSync.Name].Value = dtLastSync.ToString();
                                ipRepNodeEdit.LastSync = dtLastSync;
                                ipRepNodeEdit.Store();

                                break;
                            }
                        }
                    }
                    dlg.ShowDialog(this);
                    return;
                }
            }

            // Reached when Execute finished without a reported failure but the tool returned a
            // nonzero status.
            m_ipDatabase.LogMessage(5, 1000, "CreateReplica: Failing because iStatus = " + iStatus + ", bOK = " + bOK);
            dlg.TitleMessage = Properties.Resources.ReplicationCreateReplica;
            dlg.Status = Properties.Resources.ReplicationCreateReplicaFailure;
            if (null == ipResult)
            {
                dlg.Messages = cb.Messages;
            }
            else
            {
                string sMessages = "";
                for (int iIndex = 0; iIndex < ipResult.MessageCount; iIndex++)
                {
                    sMessages = sMessages + ipResult.GetMessage(iIndex) + Environment.NewLine;
                }
                dlg.Messages = sMessages;
            }
            dlg.ShowDialog(this);
        }

        /// <summary>
        /// Runs the synchronize tool with the same checks, save step and parent lookup as replica
        /// creation. Each child record also carries the node's stored LastSync date. Returned sync
        /// times update rows and nodes the same way, but this command writes no log messages.
        /// </summary>
        private void btnSync_Click(object sender, EventArgs e)
        {
            if ((null == dataGridView.Rows) || (0 == dataGridView.Rows.Count))
            {
                MessageBox.Show(this, Properties.Resources.ReplicationNoNodes,
                    Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            if (dataGridView.Rows.Count == 1)
            {
                DataGridViewRow rPossibleParent = dataGridView.Rows[0];
                if ((rPossibleParent.Cells[colMaster.Name].Value != null) &&
                    (rPossibleParent.Cells[colMaster.Name].Value is bool) &&
                    ((bool)rPossibleParent.Cells[colMaster.Name].Value))
                {
                    MessageBox.Show(this, Properties.Resources.ReplicationNoChild,
                    Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return;
                }
            }

            bool bMasterFound = false;
            DataGridViewRow dgrParent = null;
            foreach (DataGridViewRow r in dataGridView.Rows)
            {
                if ((r.Cells[colMaster.Name].Value != null) &&
                    (r.Cells[colMaster.Name].Value is bool) &&
                    ((bool)r.Cells[colMaster.Name].Value))
                {
                    bMasterFound = true;
                    dgrParent = r;
                    break;
                }
            }

            if (!bMasterFound)
            {
                MessageBox.Show(this, Properties.Resources.ReplicationSyncNoParent,
                    Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            if (btnSave.Enabled)
            {
                if (MessageBox.Show(this, Properties.Resources.SavePendingChanges,
                        Properties.Resources.SavePendingChangesCaption,
                        MessageBoxButtons.OKCancel, MessageBoxIcon.Question) == DialogResult.Cancel)
                {
                    return;
                }
                ApplyChanges();
                if (btnSave.Enabled) { return; }
            }

            IGPToolCommandHelper2 ipCommandHelper = new ESRI.ArcGIS.GeoprocessingUI.GPToolCommandHelperClass() as IGPToolCommandHelper2;
            string sTBX = GetJTXToolbox();
            string sTool = ESRI.ArcGIS.JTX.Utilities.Constants.JTX_SYNCHRONIZEJOBDATA;

            IGPTool ipGPTool = null;
            try
            {
                ipCommandHelper.SetToolByName(sTBX, sTool);
                ipGPTool = ipCommandHelper.Tool;
            }
            catch (Exception)
            {
                string sFailedToFind = string.Format(Properties.Resources.ReplicationFailedToFindTool, sTool, sTBX);
                MessageBox.Show(sFailedToFind, Properties.Resources.ReplicationSyncReplica, MessageBoxButtons.OK);
                return;
            }

            IArray ipArray = ipGPTool.ParameterInfo;

            IGPParameterEdit3 ipParentDatabase = null;
            IGPParameterEdit3 ipParentURL = null;
            IGPParameterEdit3 ipChildren = null;
            for (int i = 0; i < ipArray.Count; i++)
            {
                IGPParameter ipParam = (IGPParameter)ipArray.get_Element(i);
                if (ipParam.Name.ToUpper() == "INPUT_PARENT_REPOSITORY_NAME")
                {
                    ipParentDatabase = (IGPParameterEdit3)ipParam;
                }
                else if (ipParam.Name.ToUpper() == "INPUT_PARENT_REPOSITORY_URL")
                {
                    ipParentURL = (IGPParameterEdit3)ipParam;
                }
                else if (ipParam.Name.ToUpper() == "INPUT_MULTI_NAME")
                {
                    ipChildren = (IGPParameterEdit3)ipParam;
                }
            }

            if ((null == ipParentDatabase) || (null == ipParentURL) || (null == ipChildren)) { return; }
            // Setting up Parent values

            IGPValue ipParentDatabaseValue = null;
            IGPString ipParentName = null;
            IGPValue ipParentUrlValue = null;
            IGPString ipParentUrl = null;
            if (bMasterFound && (dgrParent != null))
            {
                ipParentName = new GPStringClass();
                ipParentName.SetAsText((string)dgrParent.Cells[colDatabaseName.Name].Value);
                ipParentDatabase.Value = (IGPValue)ipParentName;
                ipParentDatabaseValue = (IGPValue)ipParentName;

                ipParentUrl = new GPStringClass();
                ipParentUrl.SetAsText((string)dgrParent.Cells[colServerURL.Name].Value);
                ipParentURL.Value = (IGPValue)ipParentUrl;
                ipParentUrlValue = (IGPValue)ipParentUrl;

                IJTXReplicationNodeEdit ipMasterEdit = (IJTXReplicationNodeEdit)dgrParent.Tag;
            }

            // Setting up Children values

            IGPValueTable ipTable = new GPValueTableClass();
            ipTable.AddDataType(new GPStringTypeClass());
            ipTable.AddDataType(new GPBooleanTypeClass());
            ipTable.AddDataType(new GPStringTypeClass());
            // The fourth column holds each child's last sync date, read from the row's node rather
            // than from the grid cell.
            ipTable.AddDataType(new GPDateTypeClass());

            foreach (DataGridViewRow r in dataGridView.Rows)
            {
                if ((null == r.Cells[colMaster.Name].Value) ||
                    ((r.Cells[colMaster.Name].Value is bool) &&
                    (!((bool)r.Cells[colMaster.Name].Value))))
                {
                    IArray ipInnerArr = new ESRI.ArcGIS.esriSystem.ArrayClass();

                    IGPString ipDatabaseName = null;
                    IGPValue ipDatabaseValue = null;
                    string sDatabaseName = (string)r.Cells[colDatabaseName.Name].Value;
                    bool bConnected = ((r.Cells[colReplicaType.Name].Value != null) && (((bool)r.Cells[colReplicaType.Name].Value)));
                    IGPBoolean ipIsConnected = null;
                    string sDatabaseURL = (string)r.Cells[colServerURL.Name].Value;

                    // Every child row needs a Tag here. The save step above guarantees one,
                    // because an untagged row can only come from an add, which enables Save and so
                    // forces ApplyChanges to create and tag a node.
                    IJTXReplicationNode ipRepNode = (IJTXReplicationNode)r.Tag;
                    DateTime dtLastSync = ipRepNode.LastSync;
                    IGPDate ipLastSync = null;

                    ipDatabaseName = new GPStringClass();
                    ipDatabaseName.SetAsText(sDatabaseName);
                    ipDatabaseValue = (IGPValue)ipDatabaseName;
                    ipInnerArr.Add(ipDatabaseValue);

                    ipIsConnected = new GPBooleanClass();
                    ipIsConnected.Value = bConnected;
                    ipInnerArr.Add((IGPValue)ipIsConnected);

                    ipDatabaseName = new GPStringClass();
                    ipDatabaseName.SetAsText(sDatabaseURL);
                    ipDatabaseValue = (IGPValue)ipDatabaseName;
                    ipInnerArr.Add(ipDatabaseValue);

                    ipLastSync = new GPDateClass();
                    ipLastSync.Value = dtLastSync;
                    ipInnerArr.Add((IGPValue)ipLastSync);

                    ipTable.AddRecord(ipInnerArr);
                }
            }
            ipChildren.Value = (IGPValue)ipTable;

            // Set up a GPTool execution
            IGPValueTable ipTable2 = null;
            GPMessagesClass ipGPMessages = new GPMessagesClass();

            bool bOK = true;
            IGeoProcessor2 ipGeoProcessor = new GeoProcessorClass();
            JTXGPCallback cb = new JTXGPCallback();
            ipGeoProcessor.RegisterGeoProcessorEvents(cb);
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;

            ipGeoProcessor.AddToolbox(sTBX);

            IVariantArray ipVarArray = new VarArrayClass();
            ipVarArray.Add(ipParentDatabaseValue);
            ipVarArray.Add(ipParentUrlValue);
            ipVarArray.Add(ipTable);

            IGeoProcessorResult ipResult = null;
            // Any exception from Execute is swallowed and only marks the run as failed. The
            // callback messages then fill the dialog.
            try { ipResult = ipGeoProcessor.Execute(sTool, ipVarArray, null); }
            catch (Exception) { bOK = false; }

            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;

            if (cb.FailureMessages) { bOK = false; }

            ipGeoProcessor.UnRegisterGeoProcessorEvents(cb);

            ESRI.ArcGIS.JTXUI.Forms.frmReplicationCommandStatus dlg = new ESRI.ArcGIS.JTXUI.Forms.frmReplicationCommandStatus();

            if (!bOK)
            {
                dlg.TitleMessage = Properties.Resources.ReplicationSyncReplica;
                dlg.Status = Properties.Resources.ReplicationSyncReplicaFailure;
                if (null == ipResult)
                {
                    dlg.Messages = cb.Messages;
                }
                else
                {
                    string sMessages = "";
                    for (int iIndex = 0; iIndex < ipResult.MessageCount; iIndex++)
                    {
                        sMessages = sMessages + ipResult.GetMessage(iIndex) + Environment.NewLine;
                    }
                    dlg.Messages = sMessages;
                }
                dlg.ShowDialog(this);
                return;
            }

            IGPValue ipStatus = ipResult.GetOutput(0);
            IGPValue ipGPValueTable2 = ipResult.GetOutput(1);
            ipTable2 = (IGPValueTable)ipGPValueTable2;

            IGPLong ipStatusValue = (IGPLong)ipStatus;
            int iStatus = ipStatusValue.Value;

            // A nonzero status falls through to the failure dialog below, which shows the result
            // messages.
            if (0 == iStatus)
            {
                if (bOK)
                {
                    dlg.TitleMessage = Properties.Resources.ReplicationSyncReplica;
                    dlg.Status = Properties.Resources.ReplicationSyncReplicaSuccess;
                    string sMessages = "";
                    for (int iIndex = 0; iIndex < ipResult.MessageCount; iIndex++)
                    {
                        sMessages = sMessages + ipResult.GetMessage(iIndex) + Environment.NewLine;
                    }
                    dlg.Messages = sMessages;

                    for (int i = 0; i < ipTable2.RecordCount; i++)
                    {
                        IGPValue v1 = ipTable2.GetValue(i, 0);
                        IGPValue v2 = ipTable2.GetValue(i, 1);
                        IGPDate ipGPDate = (IGPDate)v2;
                        string sDatabaseName = v1.GetAsText();
                        System.DateTime dtLastSync = (System.DateTime)ipGPDate.Value;

                        foreach (DataGridViewRow r in dataGridView.Rows)
                        {
                            if ((r.Cells[colDatabaseName.Name].Value != null) &&
                                (sDatabaseName == (string)r.Cells[colDatabaseName.Name].Value))
                            {
                                IJTXReplicationNodeEdit ipRepNodeEdit = (IJTXReplicationNodeEdit)r.Tag;

                                r.Cells[colLastSync.Name].Value = dtLastSync.ToString();
                                ipRepNodeEdit.LastSync = dtLastSync;
                                ipRepNodeEdit.Store();

                                break;
                            }
                        }
                    }
                    dlg.ShowDialog(this);
                    return;
                }
            }

            dlg.TitleMessage = Properties.Resources.ReplicationSyncReplica;
            dlg.Status = Properties.Resources.ReplicationSyncReplicaFailure;
            if (null == ipResult)
            {
                dlg.Messages = cb.Messages;
            }
            else
            {
                string sMessages = "";
                for (int iIndex = 0; iIndex < ipResult.MessageCount; iIndex++)
                {
                    sMessages = sMessages + ipResult.GetMessage(iIndex) + Environment.NewLine;
                }
                dlg.Messages = sMessages;
            }
            dlg.ShowDialog(this);
        }

        /// <summary>
        /// Builds the full path of the JTX toolbox file from the ArcGIS install directory stored in
        /// the local machine registry. The path is the install folder, then the toolboxes folder,
        /// then the toolbox name with .tbx appended.
        /// </summary>
        private string GetJTXToolbox()
        {
            string sInstallLocation = null;
            RegistryKey key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(ESRI.ArcGIS.JTX.Utilities.Constants.SOFTWARE_ARCGIS_KEY);
            if (key != null)
            {
                sInstallLocation = (string)key.GetValue(ESRI.ArcGIS.JTX.Utilities.Constants.ARCGIS_INSTALLDIR_KEY);
            }
            else
            {
                // Falls back to a second registry path when the key named by the constant is
                // absent.
                key = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\\ESRI\\ArcGIS");
                sInstallLocation = (string)key.GetValue(ESRI.ArcGIS.JTX.Utilities.Constants.ARCGIS_INSTALLDIR_KEY);
            }
            string sTBX = System.IO.Path.Combine(sInstallLocation, ESRI.ArcGIS.JTX.Utilities.Constants.ARCGIS_TOOLBOXES_FOLDER);

            sTBX = System.IO.Path.Combine(sTBX, ESRI.ArcGIS.JTX.Utilities.Constants.JTX_TOOLBOX);
            // For an install directory D, a folder name F and a toolbox name T, the result is
            // D\F\T.tbx.
            sTBX = sTBX + ".tbx";
            return sTBX;
        }

        /// <summary>
        /// Deletes every selected row after a single confirmation. For a stored node that is
        /// connected, a tool first clears the replication info at the node's URL, and the node is
        /// then removed from the configuration by ID. Untagged rows are only removed from the grid.
        /// </summary>
        private void btnDelete_Click(object sender, EventArgs e)
        {
            if (dataGridView.SelectedRows.Count == 0) { return; }

            if (MessageBox.Show(this, Properties.Resources.ConfirmDeleteReplicationNodes,
                    Properties.Resources.ConfirmDeletion,
                    MessageBoxButtons.YesNo, MessageBoxIcon.Question) == DialogResult.No)
            {
                return;
            }

            foreach (DataGridViewRow r in dataGridView.SelectedRows)
            {
                if ((r.Tag != null) && (r.Tag is IJTXReplicationNode))
                {
                    IJTXReplicationNode ipJTXRepNode = (IJTXReplicationNode)r.Tag;

                    IJTXConfiguration3 ipJTXConfig = (IJTXConfiguration3)m_ipDatabase.ConfigurationManager;
                    if (ipJTXConfig == null) { return; }

                    // Only connected nodes run the clear tool. A node that is not connected is
                    // deleted from the configuration directly.
                    if (ipJTXRepNode.IsConnected)
                    {
                        IGPToolCommandHelper2 ipCommandHelper = new ESRI.ArcGIS.GeoprocessingUI.GPToolCommandHelperClass() as IGPToolCommandHelper2;
                        string sTBX = GetJTXToolbox();
                        string sTool = ESRI.ArcGIS.JTX.Utilities.Constants.JTX_CLEARREPLICATIONINFO;

                        IGPTool ipGPTool = null;
                        try
                        {
                            ipCommandHelper.SetToolByName(sTBX, sTool);
                            ipGPTool = ipCommandHelper.Tool;
                        }
                        catch (Exception)
                        {
                            string sFailedToFind = string.Format(Properties.Resources.ReplicationFailedToFindTool, sTool, sTBX);
                            MessageBox.Show(sFailedToFind, Properties.Resources.ReplicationDeleteReplicationInfo, MessageBoxButtons.OK);
                            return;
                        }

                        IArray ipArray = ipGPTool.ParameterInfo;

                        IGPParameterEdit3 ipRepositoryURL = null;
                        for (int i = 0; i < ipArray.Count; i++)
                        {
                            IGPParameter ipParam = (IGPParameter)ipArray.get_Element(i);
                            // Only the URL parameter is needed, so the loop stops at the first
                            // match.
                            if (ipParam.Name.ToUpper() == "INPUT_REPOSITORY_URL")
                            {
                                ipRepositoryURL = (IGPParameterEdit3)ipParam;
                                break;
                            }
                        }

                        IGPValue ipRepositoryUrlValue = null;
                        IGPString ipRepositoryUrl = null;
                        ipRepositoryUrl = new GPStringClass();
                        // The node's stored ServerURL is used, not the grid cell, so an unsaved
                        // URL edit does not change which repository is cleared.
                        ipRepositoryUrl.SetAsText(ipJTXRepNode.ServerURL);
                        ipRepositoryURL.Value = (IGPValue)ipRepositoryUrl;
                        ipRepositoryUrlValue = (IGPValue)ipRepositoryUrl;

                        GPMessagesClass ipGPMessages = new GPMessagesClass();

                        bool bOK = true;
                        IGeoProcessor2 ipGeoProcessor = new GeoProcessorClass();
                        JTXGPCallback cb = new JTXGPCallback();
                        ipGeoProcessor.RegisterGeoProcessorEvents(cb);
                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;

                        ipGeoProcessor.AddToolbox(sTBX);

                        IVariantArray ipVarArray = new VarArrayClass();
                        ipVarArray.Add(ipRepositoryUrlValue);

                        // Success here is judged only by the callback failure flag. The returned
                        // result is not read.
                        ipGeoProcessor.Execute(sTool, ipVarArray, null);

                        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;

                        if (cb.FailureMessages) { bOK = false; }

                        ipGeoProcessor.UnRegisterGeoProcessorEvents(cb);
                        // On failure the method returns, so this node and any selected rows not
                        // yet handled stay in both the configuration and the grid.
                        if (!bOK)
                        {
                            string sMessage = string.Format(Properties.Resources.ReplicationDeleteNodeFailure, ipJTXRepNode.Name);
                            MessageBox.Show(sMessage);
                            return;
                        }
                    }
                    ipJTXConfig.DeleteReplicationNode(ipJTXRepNode.ID);
                }

                // The row is removed whether or not it had a stored node.
                dataGridView.Rows.Remove(r);
            }
            return;
        }

        /// <summary>
        /// Moves focus to the grid and deselects the first selected cell before storing, then
        /// validates and stores all rows through ApplyChanges.
        /// </summary>
        private void btnSave_Click(object sender, EventArgs e)
        {
            dataGridView.Focus();
            if (dataGridView.SelectedCells.Count > 0)
                dataGridView.SelectedCells[0].Selected = false;
            ApplyChanges();
        }

        /// <summary>
        /// Validates every row, then stores every row as a replication node. Success is signalled
        /// only by Save becoming disabled. After a validation failure Save stays enabled, and the
        /// create and sync commands check this to stop.
        /// </summary>
        private void ApplyChanges()
        {
            // Make sure validation passes.
            foreach (DataGridViewRow r in dataGridView.Rows)
            {
                // The first row missing a name or URL gets a message and its cell selected, and
                // nothing is stored, not even rows that passed. For example, if row 3 has an empty
                // URL, rows 1 and 2 are not saved either.
                if (r.Cells[colDatabaseName.Name].Value == null)
                {
                    MessageBox.Show(Properties.Resources.RepositoryNameRequired,
                            Properties.Resources.FieldRequired, MessageBoxButtons.OK);
                    r.Cells[colDatabaseName.Name].Selected = true;
                    return;
                }
                string sDatabaseName = (string)r.Cells[colDatabaseName.Name].Value;
                if (string.IsNullOrEmpty(sDatabaseName))
                {
                    MessageBox.Show(Properties.Resources.RepositoryNameRequired,
                            Properties.Resources.FieldRequired, MessageBoxButtons.OK);
                    r.Cells[colDatabaseName.Name].Selected = true;
                    return;
                }

                if (r.Cells[colServerURL.Name].Value == null)
                {
                    MessageBox.Show(Properties.Resources.ServerURLRequired,
                            Properties.Resources.FieldRequired, MessageBoxButtons.OK);
                    r.Cells[colServerURL.Name].Selected = true;
                    return;
                }
                string sServerURL = (string)r.Cells[colServerURL.Name].Value;
                if (string.IsNullOrEmpty(sServerURL))
                {
                    MessageBox.Show(Properties.Resources.ServerURLRequired,
                            Properties.Resources.FieldRequired, MessageBoxButtons.OK);
                    r.Cells[colServerURL.Name].Selected = true;
                    return;
                }
            }

            IJTXReplicationNode ipJTXRepNode = null;
            IJTXConfiguration3 ipJTXConfig = (IJTXConfiguration3)m_ipDatabase.ConfigurationManager;
            // Tagged rows update their existing node. Untagged rows get a new node from the
            // configuration, and the Tag is set so later saves reuse that node instead of creating
            // another.
            foreach (DataGridViewRow r in dataGridView.Rows)
            {
                if ((r.Tag != null) && (r.Tag is IJTXReplicationNode))
                {
                    ipJTXRepNode = (IJTXReplicationNode)r.Tag;
                }
                else
                {
                    ipJTXRepNode = ipJTXConfig.CreateReplicationNode();
                    r.Tag = ipJTXRepNode;
                }

                IJTXReplicationNodeEdit ipJTXREpEdit = (IJTXReplicationNodeEdit)ipJTXRepNode;
                if (ipJTXREpEdit != null)
                {
                    ipJTXREpEdit.Database = m_ipDatabase;
                    ipJTXREpEdit.Name = (string)r.Cells[colDatabaseName.Name].Value;

                    // A text field is copied only when its cell holds a string, so a null cell
                    // leaves the node's current value in place.
                    if (r.Cells[colServer.Name].Value is string)
                        ipJTXREpEdit.DBServer = (string)r.Cells[colServer.Name].Value;

                    if (r.Cells[colInstance.Name].Value is string)
                        ipJTXREpEdit.DBInstance = (string)r.Cells[colInstance.Name].Value;

                    if (r.Cells[colVersion.Name].Value is string)
                        ipJTXREpEdit.GDBVersion = (string)r.Cells[colVersion.Name].Value;

                    if (r.Cells[colServerURL.Name].Value is string)
                        ipJTXREpEdit.ServerURL = (string)r.Cells[colServerURL.Name].Value;

                    // A parent or connected cell that is null is stored as false.
                    if (null != r.Cells[colMaster.Name].Value)
                        ipJTXREpEdit.IsParent = (bool)r.Cells[colMaster.Name].Value;
                    else
                        ipJTXREpEdit.IsParent = false;

                    if (null != r.Cells[colReplicaType.Name].Value)
                        ipJTXREpEdit.IsConnected = (bool)r.Cells[colReplicaType.Name].Value;
                    else
                        ipJTXREpEdit.IsConnected = false;

                    ipJTXREpEdit.Store();
                }
            }
            // Reached only after every row was stored, so a disabled Save means the grid matches
            // what is stored.
            btnSave.Enabled = false;
        }

        /// <summary>
        /// Any added row, including rows added by loading or by the Add button, marks the grid as
        /// changed.
        /// </summary>
        private void dataGridView_RowsAdded(object sender, DataGridViewRowsAddedEventArgs e)
        {
            btnSave.Enabled = true;
        }

        /// <summary>
        /// Finishing a cell edit marks changes as pending even when the value did not change.
        /// </summary>
        private void dataGridView_CellEndEdit(object sender, DataGridViewCellEventArgs e)
        {
            btnSave.Enabled = true;
        }

        /// <summary>
        /// Deletes the stored node at once, with no confirmation and without the clear-info tool.
        /// It then cancels the grid's own deletion and removes the row itself. If the configuration
        /// manager is null, the method returns before canceling, so the grid deletes the row in its
        /// usual way.
        /// </summary>
        private void dataGridView_UserDeletingRow(object sender, DataGridViewRowCancelEventArgs e)
        {
            DataGridViewRow r = e.Row;
            if ((r.Tag != null) && (r.Tag is IJTXReplicationNode))
            {
                IJTXReplicationNode ipJTXRepNode = (IJTXReplicationNode)r.Tag;
                IJTXConfiguration3 ipJTXConfig = (IJTXConfiguration3)m_ipDatabase.ConfigurationManager;
                if (ipJTXConfig == null) { return; }
                ipJTXConfig.DeleteReplicationNode(ipJTXRepNode.ID);
            }
            e.Cancel = true;
            dataGridView.Rows.Remove(r);
        }

        /// <summary>
        /// The new row has no Tag and empty cells. RowsAdded enables Save, and ApplyChanges will
        /// require a name and URL for the row before anything is stored.
        /// </summary>
        private void btnAddRow_Click(object sender, EventArgs e)
        {
            dataGridView.Rows.Add();
        }
        #endregion

        #endregion
    }
}
