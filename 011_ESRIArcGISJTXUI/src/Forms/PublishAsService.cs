/*
 * Runs a multi-page wizard that collects service-definition settings in one of three flows:
 * upload, save to a local file, or overwrite a service. Each flow is a list of panels, and all
 * three share the same selection panel as their first page. The flow type is read from that page.
 * Next writes the current panel into the flow's property set, reads back the name, folder, server
 * connection and path, checks the service name, and shows the next panel. On the last page the
 * button reads Continue, which hides this form and opens WorkflowManagerServiceEditor2 with the
 * captured values. A one-second timer re-runs the current panel's validation to enable or disable
 * Next, and m_eType with m_currentIdx picks that panel.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.PublishToArcGISServer;
using System.Text.RegularExpressions;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    public class PublishAsService : Form
    {
        /// <summary>
        /// Defaults to upload and is re-read from the selection panel each time Next is pressed on
        /// the first page.
        /// </summary>
        private esriJTXServiceDefinitionType m_eType = esriJTXServiceDefinitionType.esriJTXUpload;
        /// <summary>
        /// Each list holds the pages of one flow in order; index 0 of all three is the same
        /// SelectControl instance.
        /// </summary>
        private List<IJTXPublishServicePanel> m_listPublish;
        private List<IJTXPublishServicePanel> m_listSave;
        private List<IJTXPublishServicePanel> m_listOverwrite;
        /// <summary>
        /// Each flow has its own property set, so values entered in one flow are kept apart from
        /// the others.
        /// </summary>
        private IPropertySet m_ipPublishProps = new PropertySetClass();
        private IPropertySet m_ipSaveProps = new PropertySetClass();
        private IPropertySet m_ipOverwriteProps = new PropertySetClass();
        /// <summary>
        /// Index into the active flow's list, shared by Next, Back and the validation timer.
        /// </summary>
        private int m_currentIdx;
        private string m_strServiceName = "";
        private string m_strServiceFolder = "";
        private IJTXDatabase m_ipDatabase;
        private Timer m_validationTimer;
        private IAGSServerConnectionName m_ipServerName;
        /// <summary>
        /// Starts as the JTX connection directory but is overwritten by CaptureProperties after
        /// each Next.
        /// </summary>
        private string m_strPathToSD = "";
        private IWin32Window m_parentWindow;

        private IContainer components = null;
        private Label label1;
        private NoSelectButton btnCancel;
        private Button btnNext;
        private NoSelectButton btnBack;
        private Panel panel_container;

        public PublishAsService(IJTXDatabase ipDB, IWin32Window parentWindow)
        {
            m_ipDatabase = ipDB;
            m_parentWindow = parentWindow;
            m_strPathToSD = JTXUtilities.GetJTXConnectionDirectory();

            InitializeComponent();

            LoadPanels();
            btnBack.Visible = false;
            btnNext.Enabled = true;

            m_validationTimer = new Timer();
            // Polls ValidateProperties on the visible panel every second through
            // UpdateButtonEnabled.
            m_validationTimer.Interval = 1000;
            m_validationTimer.Tick += new EventHandler(m_validationTimer_Tick);
            m_validationTimer.Start();

            // Pressing Enter triggers Next.
            this.AcceptButton = btnNext;
        }

        void m_validationTimer_Tick(object sender, EventArgs e)
        {
            this.UpdateButtonEnabled();
        }

        /// <summary>
        /// Picks the visible panel from the list for m_eType at m_currentIdx. Next is enabled only
        /// when that panel validates. With any other type value the panel is null and Next keeps
        /// its current state.
        /// </summary>
        private void UpdateButtonEnabled()
        {
            if (m_currentIdx == 0)
            {
                btnBack.Visible = false;
            }

            IJTXPublishServicePanel publishPanel = null;
            if (m_eType == esriJTXServiceDefinitionType.esriJTXUpload)
            {
                publishPanel = m_listPublish[m_currentIdx];
            }
            else if (m_eType == esriJTXServiceDefinitionType.esriJTXLocalFile)
            {
                publishPanel = m_listSave[m_currentIdx];
            }
            else if (m_eType == esriJTXServiceDefinitionType.esriJTXOverwriteService)
            {
                publishPanel = m_listOverwrite[m_currentIdx];
            }

            if (publishPanel == null)
                return;

            if (publishPanel.ValidateProperties())
                btnNext.Enabled = true;
            else
                btnNext.Enabled = false;
        }

        /// <summary>
        /// Builds the flows: upload has select, details and folder pages (3); save has select,
        /// definition and location pages (3); overwrite has select and overwrite pages (2). All
        /// panels fill the same container, and only the selection panel starts visible.
        /// </summary>
        private void LoadPanels()
        {
            m_listPublish = new List<IJTXPublishServicePanel>();
            m_listSave = new List<IJTXPublishServicePanel>();
            m_listOverwrite = new List<IJTXPublishServicePanel>();

            SelectControl select = new SelectControl();
            select.Visible = true;
            select.Dock = DockStyle.Fill;
            this.panel_container.Controls.Add(select);
            // At this point the name is empty and the server is null; panels get the captured
            // values when btnNext_Click re-attaches them.
            select.Attach(m_ipDatabase, m_strServiceName, m_ipServerName);
            m_listPublish.Add(select);
            m_listSave.Add(select);
            m_listOverwrite.Add(select);

            PublishDetailsControl publish = new PublishDetailsControl(m_ipDatabase);
            publish.Visible = false;
            publish.Dock = DockStyle.Fill;
            this.panel_container.Controls.Add(publish);
            publish.Attach(m_ipDatabase, m_strServiceName, m_ipServerName);
            m_listPublish.Add(publish);

            PublishFolderDetailsControl folderDetails = new PublishFolderDetailsControl();
            folderDetails.Visible = false;
            folderDetails.Dock = DockStyle.Fill;
            this.panel_container.Controls.Add(folderDetails);
            folderDetails.Attach(m_ipDatabase, m_strServiceName, m_ipServerName);
            m_listPublish.Add(folderDetails);

            SaveServiceDefinitionControl saveSD = new SaveServiceDefinitionControl();
            saveSD.Visible = false;
            saveSD.Dock = DockStyle.Fill;
            this.panel_container.Controls.Add(saveSD);
            saveSD.Attach(m_ipDatabase, m_strServiceName, m_ipServerName);
            m_listSave.Add(saveSD);

            SaveServiceLocationControl saveLocation = new SaveServiceLocationControl();
            saveLocation.Visible = false;
            saveLocation.Dock = DockStyle.Fill;
            this.panel_container.Controls.Add(saveLocation);
            saveLocation.Attach(m_ipDatabase, m_strServiceName, m_ipServerName);
            m_listSave.Add(saveLocation);

            OverwriteServiceControl overwrite = new OverwriteServiceControl();
            overwrite.Visible = false;
            overwrite.Dock = DockStyle.Fill;
            this.panel_container.Controls.Add(overwrite);
            // The overwrite panel is attached with the folder rather than the name.
            overwrite.Attach(m_ipDatabase, m_strServiceFolder, m_ipServerName);
            m_listOverwrite.Add(overwrite);
        }

        /// <summary>
        /// Each property is read on its own. A missing or failing read resets only that field to
        /// empty or null, so a value from an earlier page is not kept by mistake.
        /// </summary>
        private void CaptureProperties(IPropertySet ipServiceProps)
        {
            try
            {
                m_strServiceName = (string)ipServiceProps.GetProperty(Constants.PUBLISH_SERVICE_NAME);
            }
            catch(Exception)
            {
                m_strServiceName = "";
            }

            try
            {
                m_strServiceFolder = (string)ipServiceProps.GetProperty(Constants.PUBLISH_SERVICE_FOLDER);
            }
            catch(Exception)
            {
                m_strServiceFolder = "";
            }
    
            try
            {
                m_ipServerName = (IAGSServerConnectionName)ipServiceProps.GetProperty(Constants.PUBLISH_SERVICE_CONN_NAME);
            }
            catch(Exception)
            {
                m_ipServerName = null;
            }

            try
            {
                m_strPathToSD = (string)ipServiceProps.GetProperty(Constants.PUBLISH_SERVICE_SD_LOCATION);
            }
            catch (Exception)
            {
                // On failure the path becomes empty, not the connection directory set in the
                // constructor.
                m_strPathToSD = "";
            }
        }

        private void btnCancel_Click(object sender, EventArgs e)
        {
            this.DialogResult = DialogResult.Cancel;
            // Hides rather than disposes the form; the caller sees DialogResult.Cancel.
            this.Hide();
        }

        private void btnNext_Click(object sender, EventArgs e)
        {
            List<IJTXPublishServicePanel> listActiveWizard = null;
            IPropertySet ipProperties = null;

            // On the first page the shared selection panel writes into the publish set, and the
            // flow type is read from there. This is why the type is always taken from
            // m_ipPublishProps.
            if (m_currentIdx == 0)
            {
                m_listPublish[0].SetProperties(m_ipPublishProps);
                string strType = Constants.PUBLISH_SERVICE_DEF_TYPE;
                m_eType = (esriJTXServiceDefinitionType)m_ipPublishProps.GetProperty(strType);
            }

            if (m_eType == esriJTXServiceDefinitionType.esriJTXUpload)
            {
                listActiveWizard = m_listPublish;
                ipProperties = m_ipPublishProps;
            }
            else if (m_eType == esriJTXServiceDefinitionType.esriJTXLocalFile)
            {
                listActiveWizard = m_listSave;
                ipProperties = m_ipSaveProps;
            }
            else if (m_eType == esriJTXServiceDefinitionType.esriJTXOverwriteService)
            {
                listActiveWizard = m_listOverwrite;
                ipProperties = m_ipOverwriteProps;
            }

            if (listActiveWizard == null || ipProperties == null)
                return;

            // The current page's values go into the active flow's set before they are captured.
            listActiveWizard[m_currentIdx].SetProperties(ipProperties);

            CaptureProperties(ipProperties);

            if (!String.IsNullOrEmpty(m_strServiceName))
            {
                // Rejects names that contain any of -@.+:#= or an invalid file-name character,
                // escaped so it works inside a regex character class. For example, My.Service
                // fails on the dot and My_Service passes.
                String strDisallowedChars = @"-@.+:#=" + new string(Path.GetInvalidFileNameChars());
                if (Regex.IsMatch(m_strServiceName, "[" + Regex.Escape(strDisallowedChars) + "]"))
                {
                    // Show error message
                    MessageBox.Show(Resources.ServiceDefinitionInvalidServiceName,
                        Resources.ServiceDefinitionError,
                        MessageBoxButtons.OK,
                        MessageBoxIcon.Error);
                    // Stays on the current page so the user can correct the name.
                    return; 
                }
            }
            

            // The Continue label marks the last page: this form hides and the service editor opens
            // modally over the parent window with the captured values.
            if (btnNext.Text == Resources.LabelContinue)
            {
                this.DialogResult = DialogResult.Cancel;
                this.Hide();
                WorkflowManagerServiceEditor2 wfmse2 = new WorkflowManagerServiceEditor2(m_ipDatabase, m_strServiceName, m_strServiceFolder, m_strPathToSD, m_ipServerName, m_eType, m_parentWindow);
                wfmse2.StartPosition = FormStartPosition.CenterParent;
                wfmse2.ShowDialog(this.m_parentWindow);
                return;
            }

            m_currentIdx = m_currentIdx + 1;
            // Past the end of the flow, no panel is switched.
            if (m_currentIdx >= listActiveWizard.Count)
                return;

            // Reaching the last page relabels Next, e.g. moving from page 1 to page 2 of the
            // 3-page upload flow shows Continue.
            if (m_currentIdx == (listActiveWizard.Count - 1))
            {
                btnNext.Text = Resources.LabelContinue;
            }

            ((UserControl)listActiveWizard[m_currentIdx - 1]).Visible = false;
            IJTXPublishServicePanel wizard = listActiveWizard[m_currentIdx];
            ((UserControl)wizard).Visible = true;
            // Re-attaches the newly shown panel with the name and server captured from earlier
            // pages.
            wizard.Attach(m_ipDatabase, m_strServiceName, m_ipServerName);
            btnBack.Visible = true;

            UpdateButtonEnabled();
        }

        private void btnBack_Click(object sender, EventArgs e)
        {
            if (m_currentIdx == 0)
                return;

            m_currentIdx--;
            // Going back means the last page is no longer showing, so the label returns to Next.
            if (btnNext.Text == Resources.LabelContinue)
            {
                btnNext.Text = Resources.LabelNext;
            }

            // The flow comes from m_eType, fixed the last time Next was pressed on the first page.
            List<IJTXPublishServicePanel> listActiveWizard = null;
            if (m_eType == esriJTXServiceDefinitionType.esriJTXUpload)
            {
                listActiveWizard = m_listPublish;
            }
            else if (m_eType == esriJTXServiceDefinitionType.esriJTXLocalFile)
            {
                listActiveWizard = m_listSave;
            }
            else if (m_eType == esriJTXServiceDefinitionType.esriJTXOverwriteService)
            {
                listActiveWizard = m_listOverwrite;
            }
            
            if (listActiveWizard == null)
                return;

            ((UserControl)listActiveWizard[m_currentIdx + 1]).Visible = false;
            ((UserControl)listActiveWizard[m_currentIdx]).Visible = true;
            if (m_currentIdx > 0)
            {
                btnBack.Visible = true;
                // Focus is moved to Next explicitly, because Back and Cancel are NoSelectButtons
                // and cannot hold it.
                btnNext.Focus();
            }
            else
            {
                btnBack.Visible = false;
            }

            UpdateButtonEnabled();
        }

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(PublishAsService));
            this.label1 = new Label();
            this.btnCancel = new NoSelectButton();
            this.btnNext = new Button();
            this.btnBack = new NoSelectButton();
            this.panel_container = new Panel();
            this.SuspendLayout();
            // 
            // label1
            // 
            this.label1.BorderStyle = BorderStyle.Fixed3D;
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // btnCancel
            // 
            resources.ApplyResources(this.btnCancel, "btnCancel");
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new EventHandler(this.btnCancel_Click);
            // 
            // btnNext
            // 
            resources.ApplyResources(this.btnNext, "btnNext");
            this.btnNext.Name = "btnNext";
            this.btnNext.UseVisualStyleBackColor = true;
            this.btnNext.Click += new EventHandler(this.btnNext_Click);
            // 
            // btnBack
            // 
            resources.ApplyResources(this.btnBack, "btnBack");
            this.btnBack.Name = "btnBack";
            this.btnBack.UseVisualStyleBackColor = true;
            this.btnBack.Click += new EventHandler(this.btnBack_Click);
            // 
            // panel_container
            // 
            resources.ApplyResources(this.panel_container, "panel_container");
            this.panel_container.Name = "panel_container";
            // 
            // PublishAsService
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.Controls.Add(this.panel_container);
            this.Controls.Add(this.btnBack);
            this.Controls.Add(this.btnNext);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.label1);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "PublishAsService";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);
        }
    }

    /// <summary>
    /// Turning off ControlStyles.Selectable keeps this button from taking focus when clicked, so
    /// focus stays where it was, such as on the accept button.
    /// </summary>
    class NoSelectButton : Button
    {
        public NoSelectButton()
        {
            SetStyle(ControlStyles.Selectable, false);
        }
    }
}
