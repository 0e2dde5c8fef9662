using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.JTX;
using System.Data;
using System.IO;

namespace ESRI.ArcGIS.JTXExt
{
    public partial class StoreTAWorkflowDialog : Form
    {

        #region Data Members

        /// <summary>
        /// Both fields must be set by the caller before any button is used.
        /// </summary>
        public IJTXConfiguration2 pJTXConfig;
        public IApplication m_App;
        #endregion
        // Constructor

        public StoreTAWorkflowDialog()
        {
            InitializeComponent();
        }

        #region Events
        private void btnAddNew_Click(object sender, EventArgs e)
        {
            // Show the StoreNewTAWorkflowDialog
            this.DialogResult = DialogResult.Cancel;
            this.Hide();
            // This dialog is hidden first so only the name prompt is visible while it is modal.
            StoreNewTAWorkflowDialog pDlg = new StoreNewTAWorkflowDialog();

            pDlg.ShowDialog(this);
            string aliasName = pDlg.NewAliasName;
            bool tempXml;
            // The workflow is saved only after the new name has been entered.
            string xmlFilePath = SaveTAWorkflow(out tempXml);
            if (!string.IsNullOrEmpty(xmlFilePath))
            {
                try
                {
                    string styleFilePath = xmlFilePath.Replace(".xml", ".TMStyle");
                    pJTXConfig.AddTaskAssistantWorkflowRecord(aliasName, xmlFilePath, styleFilePath);
                    MessageBox.Show(Properties.Resources.TAMStoreWorkflowSuccess);
                }
                catch (Exception ex)
                {
                    MessageBox.Show(string.Format(Properties.Resources.TAMStoreWorkflowError, xmlFilePath, ex.Message), Properties.Resources.TAMStoreWorkflowTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                }
                finally
                {
                    if (tempXml)
                    {
                        //we created the XML temporarily, delete it
                        try
                        {
                            if (File.Exists(xmlFilePath))
                            {
                                File.Delete(xmlFilePath);
                            }
                        }
                        catch (Exception)
                        {
                            //do nothing.
                        }
                        // The style file is removed in its own try so a failure deleting the XML
                        // does not leave it behind.
                        try
                        {
                            if (File.Exists(xmlFilePath.Replace(".xml", ".TMStyle")))
                            {
                                File.Delete(xmlFilePath.Replace(".xml", ".TMStyle"));
                            }
                        }
                        catch (Exception)
                        {
                            //do nothing.
                        }
                    }
                }
            }

            pDlg.Close();
            this.Close();

        }

        private void btnOK_Click(object sender, EventArgs e)
        {
            // Do logic to Save the current TA Workflow with the the name checked in the CheckedListBox
            string aliasName = "";
            bool tempXml;
            string xmlFilePath = SaveTAWorkflow(out tempXml);
            // Nothing was saved, so close without touching any stored record.
            if (xmlFilePath == null)
            {
                this.Close();
                return;
            }
            try
            {
                // With nothing ticked, no record is written.
                for (int i = 0; i < clbTAWorkflowList.CheckedItems.Count; i++)
                {
                    aliasName = clbTAWorkflowList.CheckedItems[i].ToString();

                    IJTXTaskAssistantWorkflowRecord pTaskAssistantRecord;
                    // If a record fails partway through, the records already written keep the new
                    // workflow. The error is reported once for the whole batch.
                    pTaskAssistantRecord = pJTXConfig.GetTaskAssistantWorkflowRecord(aliasName);

                    // The same path is stored into every ticked record. For example, wf.xml pairs
                    // with wf.TMStyle.
                    string styleFilePath = xmlFilePath.Replace(".xml", ".TMStyle");
                    pTaskAssistantRecord.StoreWorkflowXMLFile(xmlFilePath, styleFilePath);
                }
                MessageBox.Show(Properties.Resources.TAMStoreWorkflowSuccess);
            }
            catch (Exception ex)
            {
                MessageBox.Show(string.Format(Properties.Resources.TAMStoreWorkflowError, xmlFilePath, ex.Message), Properties.Resources.TAMStoreWorkflowTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
            }
            finally
            {
                // Only files this dialog created are deleted. A workflow file the user opened is
                // left alone.
                if (tempXml)
                {
                    //we created the XML temporarily, delete it
                    try
                    {
                        if (File.Exists(xmlFilePath))
                        {
                            File.Delete(xmlFilePath);
                        }
                    }
                    catch (Exception)
                    {
                        //do nothing.
                    }
                    try
                    {
                        if (File.Exists(xmlFilePath.Replace(".xml", ".TMStyle")))
                        {
                            File.Delete(xmlFilePath.Replace(".xml", ".TMStyle"));
                        }
                    }
                    catch (Exception)
                    {
                        //do nothing.
                    }
                }
            }

            //close the dialog
            this.Close();
        }

        private void Cancel_Click(object sender, EventArgs e)
        {
            // This just closes the dialog without any changes
            this.Close();
        }
        #endregion

        /// <summary>
        /// Save the current Task Assistant workflow
        /// </summary>
        /// <param name="isTemp">True when the returned file name is a temporary file (and must be deleted later), false otherwise.</param>
        /// <returns>The name (and path) of the Task Assistant workflow file that was saved.</returns>
        private string SaveTAWorkflow(out bool isTemp)
        {
            string xmlFileName = null;
            // The out value is assigned before the try so every return path has set it. It becomes
            // true only once a temp file name is chosen.
            isTemp = false; //assume the file we return is one the user selected/edited
            try
            {
                // The helper is loaded and called through reflection, so its types are found by
                // name at run time.
                RuntimeAssembly pTAHelper = TAMInstanceManager.GetInstance(TAMClassType.TaskAssistantHelper);

                Type taHelperType = pTAHelper.GetType("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinHelper");  
                System.Reflection.ConstructorInfo taIHelperConstructor = taHelperType.GetConstructor(new Type[] { typeof(IApplication) });

                var arcGIS = taIHelperConstructor.Invoke(new object[] { this.m_App });

                if (arcGIS != null)
                {
                    //TaskAssistantDockWinHelper does not implement IsTAInitialized, so we have to look at the ITaskAssistantHelper explicitly
                    Boolean isTAInitialized = (Boolean)taHelperType.GetInterface("ITaskAssistantHelper").GetProperty("IsTAInitialized").GetValue(arcGIS, null);
                    if (isTAInitialized)
                    {
                        Type taInterface = taHelperType.GetInterface("Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ITaskAssistantControl");
                        xmlFileName = taInterface.GetProperty("CurrentWorkflowFile").GetValue(arcGIS, null) as string;
                        if (string.IsNullOrEmpty(xmlFileName))
                        {
                            //current workflow was loaded from a database, store it as a temporary XML
                            isTemp = true; //tell caller the file is temporary
                            if (!TAMInstanceManager.IsDesigner)
                            {
                                //if we're not running as a designer, stop--otherwise we'd show a Save As dialog, but not save to the database
                                System.Windows.Forms.MessageBox.Show(Properties.Resources.ErrorSavingNoDesigner, Properties.Resources.TAMStoreWorkflowTitle);
                                // isTemp is already true here, but the null return makes both
                                // callers skip storing and cleanup.
                                return null;
                            }
                            // A fresh GUID name keeps concurrent stores from colliding in the temp
                            // folder. If TMP is unset, Path.Combine throws, and the catch below
                            // reports the error and returns null.
                            string tempFileName = Guid.NewGuid().ToString() + ".xml";
                            string tempPath = Environment.GetEnvironmentVariable("TMP");
                            xmlFileName = System.IO.Path.Combine(tempPath, tempFileName);
                        }
                        //save the current workflow file to the specified file name.
                        taInterface.GetMethod("SaveWorkflow").Invoke(arcGIS, new object[] { xmlFileName });
                    }
                    else
                    {
                        System.Windows.Forms.MessageBox.Show(Properties.Resources.TAMNotInitialized);
                    }
                }
            }
            catch(Exception exception)
            {
                // xmlFileName is still null if the failure came before a file name was known.
                System.Windows.Forms.MessageBox.Show(string.Format(Properties.Resources.TAMStoreWorkflowError, xmlFileName, exception.Message), Properties.Resources.TAMStoreWorkflowTitle, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return null;
            }
            // This is also null when the helper could not be built or Task Assistant is not
            // initialized. Callers treat null as nothing to store.
            return xmlFileName;
        }

      

    }
}
