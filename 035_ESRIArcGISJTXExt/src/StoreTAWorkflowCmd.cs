/*
 * An ArcMap command that opens a dialog for storing the task-assistant workflow into one of the
 * configuration's workflow records. OnCreate must run first: it keeps the application and finds
 * the job-tracking extension by name, and both OnClick and Enabled use these. OnClick hands the
 * dialog the configuration and the application, then fills its checked list with each record's
 * alias before showing it modally.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.CATIDs;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXExt
{
    /// <summary>
    /// Opens the StoreTAWorkflowDialog on the database's configuration, listing the task-assistant workflow records
    /// the current workflow may be stored into.
    /// </summary>
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("A2BC4A95-D2E9-4E09-B6D6-84625DFB883A")]
    public class StoreTAWorkflowCmd : ICommand
    {
        public StoreTAWorkflowCmd()
        {
            try
            {
                m_Bitmap = Properties.Resources.Store_TA_Workflow;
                // The colour of the top-left pixel is treated as the background and made
                // transparent.
                m_Bitmap.MakeTransparent(m_Bitmap.GetPixel(0, 0));
                // If loading the image throws, m_hBitmap stays IntPtr.Zero and Bitmap reports 0.
                m_hBitmap = m_Bitmap.GetHbitmap();
            }
            catch
            {
            }
        }

        #region COM Registration Function(s)
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(String regKey)
        {
            // Registers the class under ArcMap's command category during COM registration so
            // ArcMap can list it; UnregisterFunction removes that entry.
            MxCommands.Register(regKey);
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(String regKey)
        {
            MxCommands.Unregister(regKey);
        }
        #endregion

        #region ICommand Members
        public void OnCreate(object hook)
        {
            m_pApp = (IApplication)hook;
            m_pJtxExtension = m_pApp.FindExtensionByName(Properties.Resources.ExtensionName);
        }

        public void OnClick()
        {
            IJTXConfiguration2 pJTXConfig = (IJTXConfiguration2)((IJTXExtension)m_pJtxExtension).Database.ConfigurationManager;
            StoreTAWorkflowDialog pDlg = new StoreTAWorkflowDialog();
            pDlg.pJTXConfig = pJTXConfig;
            pDlg.m_App = m_pApp;
            IJTXTaskAssistantWorkflowRecordSet pRecords = pJTXConfig.TaskAssistantWorkflowRecords;
            // The record set is walked with Next until it returns null, and aliases appear in the
            // order the set yields them.
            for (IJTXTaskAssistantWorkflowRecord pRecord = pRecords.Next(); pRecord != null; pRecord = pRecords.Next())
                pDlg.clbTAWorkflowList.Items.Add(pRecord.Alias);
            pDlg.ShowDialog();
        }

        public bool Enabled
        {
            get
            {
                IExtensionConfig pConfig = m_pJtxExtension as IExtensionConfig;
                // Enabled only while the extension is turned on and no job is currently open in
                // it.
                return pConfig.State == esriExtensionState.esriESEnabled &&
                    ((IJTXExtension)m_pJtxExtension).Job == null;
            }
        }

        public string Caption => Properties.Resources.TAMStoreWorkflowCaption;
        public string Tooltip => Properties.Resources.TAMStoreWorkflowCaption;
        public string Message => Properties.Resources.TAMStoreWorkflowMessage;
        public int Bitmap => m_hBitmap.ToInt32();
        /// <summary>
        /// For this class, this gives ESRI.ArcGIS.JTXExt.StoreTAWorkflowCmd.
        /// </summary>
        public string Name => this.GetType().Namespace + "." + this.GetType().Name;
        public bool Checked => false;
        public string HelpFile => null;
        public int HelpContextID => 0;
        public string Category => Globals.JTX_COMMANDS_CATEGORY;
        #endregion

        #region Private Member(s)
        private System.Drawing.Bitmap m_Bitmap = null;
        private IntPtr m_hBitmap = IntPtr.Zero;
        private IApplication m_pApp = null;
        private IExtension m_pJtxExtension = null;
        #endregion
    }
}
