/*
 * Exports logged JTX transactions as XML, either as one file holding the whole set or as one file
 * per transaction in a chosen folder. The constructor keeps the database and its transaction
 * manager, and the two radio buttons swap which path box and browse button are enabled. The
 * text-change handlers tie OK to the path having text. OK builds an optional filter from the query
 * text, fetches the logged transactions, writes them and closes with OK; on an exception it shows
 * the message and stays open. The query button fills the query text from an expression dialog over
 * the transactions table.
 */
using System;
using System.IO;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    public partial class promptExportTransactions : Form
    {
        private ESRI.ArcGIS.JTX.IJTXDatabase m_ipDatabase;
        private ESRI.ArcGIS.JTX.IJTXTransactionManager m_ipTransManager;

        public promptExportTransactions(ESRI.ArcGIS.JTX.IJTXDatabase ipDatabase)
        {
            InitializeComponent();
            m_ipDatabase = ipDatabase;
            // The manager is read once here, so every export in this dialog uses the same
            // instance.
            m_ipTransManager = ipDatabase.TransactionManager;
        }

        private void promptExportTransactions_Load(object sender, EventArgs e)
        {
            // Load starts in single-file mode with OK disabled until a path is entered.
            button_okay.Enabled = false;
            radioButton_allTrans.Checked = true;
            // The designer already checks radioButton_allTrans, so the assignment above raises no
            // CheckedChanged and the folder controls must be disabled here.
            textBox_folderPath.Enabled = false;
            button_browseFolder.Enabled = false;
        }

        private void radioButton_allTrans_CheckedChanged(object sender, EventArgs e)
        {
            bool bAllTransChecked = radioButton_allTrans.Checked;
            textBox_filePath.Enabled = bAllTransChecked;
            button_browseFile.Enabled = bAllTransChecked;

            textBox_folderPath.Enabled = !bAllTransChecked;
            button_browseFolder.Enabled = !bAllTransChecked;

            // Switching modes fires both radio handlers, but only the newly checked one sets OK.
            // For example, moving to per-transaction with a filled file box and an empty folder
            // box disables OK.
            if (bAllTransChecked)
            { button_okay.Enabled = textBox_filePath.Text.Length > 0; }
        }

        private void radioButton_perTrans_CheckedChanged(object sender, EventArgs e)
        {
            bool bPerTransChecked = radioButton_perTrans.Checked;
            textBox_filePath.Enabled = !bPerTransChecked;
            button_browseFile.Enabled = !bPerTransChecked;

            textBox_folderPath.Enabled = bPerTransChecked;
            button_browseFolder.Enabled = bPerTransChecked;

            if (bPerTransChecked)
            { button_okay.Enabled = textBox_folderPath.Text.Length > 0; }
        }

        private void button_browseFile_Click(object sender, EventArgs e)
        {
            if (DialogResult.OK == saveFileDialog.ShowDialog(this))
            { textBox_filePath.Text = saveFileDialog.FileName; }
        }

        private void button_browseFolder_Click(object sender, EventArgs e)
        {
            if (DialogResult.OK == folderBrowser.ShowDialog(this))
            { textBox_folderPath.Text = folderBrowser.SelectedPath; }
        }

        /// <summary>
        /// Each text box sets OK from its own text alone.
        /// </summary>
        private void textBox_filePath_TextChanged(object sender, EventArgs e)
        { button_okay.Enabled = textBox_filePath.Text.Length > 0; }

        private void textBox_folderPath_TextChanged(object sender, EventArgs e)
        { button_okay.Enabled = textBox_folderPath.Text.Length > 0; }

        private void button_okay_Click(object sender, EventArgs e)
        {
            Cursor.Current = Cursors.WaitCursor;
            try
            {
                IQueryFilter ipFilter = null;
                // An empty query leaves the filter null, and that null is passed as is to
                // GetLoggedTransactions.
                if (textBox_query.Text.Length > 0)
                {
                    ipFilter = new QueryFilterClass();
                    ipFilter.SubFields = "*";
                    ipFilter.WhereClause = textBox_query.Text;
                }

                IJTXTransactionSet ipTransSet = m_ipTransManager.GetLoggedTransactions(ipFilter);
                if (radioButton_allTrans.Checked)
                {
                    // The whole set's XML goes into a single file, which StreamWriter creates or
                    // overwrites.
                    using (StreamWriter sw = new StreamWriter(textBox_filePath.Text))
                    { sw.Write(ipTransSet.XML); }
                }
                else
                {
                    IJTXTransaction ipTrans = null;
                    // The loop ends when Next returns null. A transaction with ID 42 becomes
                    // JTX42.xml in the folder. If a write fails, files already written stay on
                    // disk.
                    while (null != (ipTrans = ipTransSet.Next()))
                    {
                        string strFilename = "JTX" + ipTrans.ID.ToString() + ".xml";
                        using (StreamWriter sw = new StreamWriter(System.IO.Path.Combine(textBox_folderPath.Text, strFilename)))
                        { sw.Write(ipTrans.XML); }
                    }
                }
            }
            catch (Exception ex)
            {
                Cursor.Current = Cursors.Default;
                MessageBox.Show(this, ex.Message, this.Text, MessageBoxButtons.OK, MessageBoxIcon.Error);
                // None keeps the dialog open so the path or query can be changed; the finally
                // block still resets the cursor.
                this.DialogResult = DialogResult.None;
                return;
            }
            finally
            { Cursor.Current = Cursors.Default; }

            // This is reached only after every write has succeeded.
            this.DialogResult = DialogResult.OK;
            this.Close();
        }

        private void button_cancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            this.Close();
        }

        private void button_buildQuery_Click(object sender, EventArgs e)
        {
            frmQueryExpression ofrmQueryExpression = new frmQueryExpression();
            IFeatureWorkspace ipFWS = m_ipDatabase.JTXWorkspace as IFeatureWorkspace;

            // The expression dialog works on the qualified transactions table, so its where clause
            // uses that table's fields.
            ofrmQueryExpression.Table = ipFWS.OpenTable(m_ipDatabase.QualifyDatasetName(Constants.JTX_TABLE_TRANSACTIONS));
            
            if (DialogResult.OK == ofrmQueryExpression.ShowDialog(this))
            { textBox_query.Text = ofrmQueryExpression.WhereClause; }
        }
    }
}
