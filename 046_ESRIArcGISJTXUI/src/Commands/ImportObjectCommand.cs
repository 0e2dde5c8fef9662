/*
 * Toolbar command that reads a configuration file chosen by the user and passes its text to the
 * import method of the single selected object. Enabled requires exactly one selection that
 * implements IJTXConfigObjectImport and reports CanImport, which lets OnClick cast
 * SelectedObjects[0] without further checks. The file is read through
 * JTXUtilities.GetXMLSafeString into a pre-sized buffer. Any exception is shown in a message box.
 */
using System;
using System.IO;
using System.Text;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    class ImportObjectCommand : IJTXToolbarButton
    {
        #region Members

        private IJTXConfigManagerApplication m_configApp;

        #endregion

        #region IJTXToolbarItem Members

        public void Attach(object initData)
        {
            this.m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ImportObjectCommand"; }
        }

        public string Caption
        {
            get { return Properties.Resources.ImportObjCaption; }
        }

        public string ToolTip
        {
            get { return Properties.Resources.ImportObjTooltip; }
        }

        public bool Enabled
        {
            get
            {
                if (this.m_configApp.SelectedObjects.Count == 1 && 
                    this.m_configApp.SelectedObjects[0] is IJTXConfigObjectImport &&
                    ((IJTXConfigObjectImport)this.m_configApp.SelectedObjects[0]).CanImport)
                    return true;
                return false;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get
            {
                return Properties.Resources.Export16;
            }
        }

        #endregion

        #region IJTXToolbarButton Members

        public void OnClick()
        {
            OpenFileDialog openFileDialog = new OpenFileDialog();
            openFileDialog.RestoreDirectory = true;
            openFileDialog.Filter = Resources.ConfigFilter;
            if (openFileDialog.ShowDialog() == DialogResult.OK)
            {
                TextReader reader = null;
                try
                {
                    FileInfo info = new FileInfo(openFileDialog.FileName);
                    // The buffer is pre-sized to the file length plus 300 characters, so a
                    // 1,000-byte file starts with a capacity of 1,300.
                    int capacity = 0;
                    if (info == null)
                        capacity = 0x186a0;
                    else
                        capacity = ((int)info.Length) + 300;
                    // Byte-order-mark detection is on, with UTF-8 used when the file has no mark.
                    reader = new StreamReader(openFileDialog.FileName, Encoding.UTF8, true, 1);
                    StringBuilder buffer = new StringBuilder(capacity);
                    JTXUtilities.GetXMLSafeString(buffer, reader);
                    // Closing and nulling the reader here means the finally block closes it only
                    // when an exception skipped this point.
                    reader.Close();
                    reader = null;
                    string xmlString = buffer.ToString();
                    buffer = null; // take up less space
                    // The node is refreshed only when Import returns true; a false result shows no
                    // message and leaves the display unchanged.
                    if (((IJTXConfigObjectImport)this.m_configApp.SelectedObjects[0]).Import(xmlString))
                        m_configApp.RefreshObject(this.m_configApp.SelectedObjects[0]);
                }
                catch (Exception ex)
                {
                    System.Windows.Forms.MessageBox.Show(ex.Message, Resources.ImportFileError, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                }
                finally
                {
                    if (reader != null)
                        reader.Close();
                }
            }
        }

        #endregion
    }
}
