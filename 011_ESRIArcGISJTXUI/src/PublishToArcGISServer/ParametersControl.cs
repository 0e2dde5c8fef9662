/*
 * Panel collecting the server-side publish settings: cluster, output directory and its virtual
 * URL, a manual-transactions flag, and repository name and description. The database Attach fills
 * the repository fields from the database. If a server connection is given, it opens the
 * connection to fill the cluster and output-directory lists; without one, those controls are
 * cleared and disabled. The overwrite Attach copies settings from an existing service
 * configuration, but it only selects cluster or directory values already in the lists, so it is
 * effective only after the first Attach has populated them. SetProperties reads the public getters
 * into a property set, and ValidateProperties accepts any state.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Server;
using System;
using ESRI.ArcGIS.JTX;
using System.Diagnostics;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
    /// <summary>
    /// User control to specify the values for Server Properties like Cluster, Output directory, etc.
    /// </summary>
    public class ParametersControl : System.Windows.Forms.UserControl, IJTXPublishServicePanel, IJTXPublishServiceOverwritePanel
    {
        IAGSServerConnectionName m_ipServerName;
        IJTXDatabase m_ipDatabase;
        public ParametersControl()
        {
            InitializeComponent();
        }

        #region Class Members
        string m_strServiceName = "";
        #endregion
        
        /// <summary>
        /// Opens the stored connection and asks the database, through IJTXDatabaseNewPS, for the
        /// server's clusters. A failed open leaves the connection null and returns quietly. Later
        /// exceptions are swallowed, which can leave the combo box without a selection.
        /// </summary>
        void PopulateClusters()
        {
            if (m_ipServerName == null)
                return;
            IName ipName = (IName)m_ipServerName;
            if (ipName == null)
                return;

            ESRI.ArcGIS.GISClient.IAGSServerConnection ipServerConnection = null;

            try
            {
                ipServerConnection = (ESRI.ArcGIS.GISClient.IAGSServerConnection)ipName.Open();

            }
            catch (System.Exception)
            {
                ipServerConnection = null;
            }

            try
            {
                // When the open failed, casting null yields null and the check below returns; a
                // connection lacking the admin interface throws instead and is caught.
                IAGSServerConnectionAdmin ipconnAdmin = (IAGSServerConnectionAdmin)ipServerConnection;
                if (ipServerConnection == null || ipconnAdmin == null)
                    return;
                IServerObjectAdmin ipSOAdmin = ipconnAdmin.ServerObjectAdmin;
                ESRI.ArcGIS.esriSystem.IStringArray ipClusters = ((IJTXDatabaseNewPS)m_ipDatabase).GetDiscoveryServerClusters(ipSOAdmin);

                for (int x = 0; x < ipClusters.Count; x++)
                {
                    string strCluster = ipClusters.get_Element(x);
                    this.cmb_Cluster.Items.Add(strCluster);
                }
                // An empty cluster list is replaced by a single "default" entry, so index 0 is
                // always valid for the selection below.
                if (this.cmb_Cluster.Items.Count == 0)
                {
                    this.cmb_Cluster.Items.Add("default");
                }
                this.cmb_Cluster.SelectedIndex = 0;

            }
            catch (System.Exception)
            {

            }
        }
        /// <summary>
        /// Finds the server's output directory and shows its path and URL. Unlike PopulateClusters,
        /// failures after opening are not caught here, so they propagate to Attach, which logs
        /// them.
        /// </summary>
        void PopulateDirectory()
        {
            if (m_ipServerName == null)
                return;
            IName ipName = (IName)m_ipServerName;
            if (ipName == null)
                return;

            ESRI.ArcGIS.GISClient.IAGSServerConnection ipServerConnection = null;

            try
            {
                ipServerConnection = (ESRI.ArcGIS.GISClient.IAGSServerConnection)ipName.Open();

            }
            catch (System.Exception)
            {
                ipServerConnection = null;
            }
            IAGSServerConnectionAdmin ipconnAdmin = (IAGSServerConnectionAdmin)ipServerConnection;
            if (ipServerConnection == null || ipconnAdmin == null)
                return;

            IEnumServerDirectory ipServerDirs = ipconnAdmin.ServerObjectAdmin.GetServerDirectories();
            ipServerDirs.Reset();
            IServerDirectory ipServDir = null;

            // Walks the enumeration until Next returns null and takes only the first directory of
            // output type. Its path replaces the combo box contents and its URL fills the
            // read-only virtual text box. If no output directory exists, both controls keep their
            // earlier content.
            while ((ipServDir = ipServerDirs.Next()) != null)
            {
                ESRI.ArcGIS.Server.IServerDirectory2 ipSD = (ESRI.ArcGIS.Server.IServerDirectory2)ipServDir;
                if (ipSD.Type == esriServerDirectoryType.esriSDTOutput)
                {
                    this.cmb_OutputDir.Items.Clear();
                    this.cmb_OutputDir.Items.Add(ipSD.Path);
                    this.cmb_OutputDir.SelectedIndex = 0;
                    this.txt_Virtual.Clear();
                    this.txt_Virtual.Text = ipSD.URL;
                    break;

                }
            }
        }
        /// <summary>
        /// SelectedText is the highlighted part of the edit box, often empty when the control lacks
        /// focus, so the item at SelectedIndex is used instead. For example, items {"default"} at
        /// index 0 with nothing highlighted give "default". With no selection and no highlighted
        /// text the result is the empty SelectedText.
        /// </summary>
        public string Cluster
        {
            get
            {
                if (String.IsNullOrEmpty(this.cmb_Cluster.SelectedText) &&
                    this.cmb_Cluster.SelectedIndex >= 0)
                    return (string)this.cmb_Cluster.Items[this.cmb_Cluster.SelectedIndex];
                return this.cmb_Cluster.SelectedText;

            }
        }
        public string OutputDir
        {
            get
            {
                // With no selection (SelectedIndex -1, as the overwrite Attach sets for an empty
                // stored directory) the result is an empty string.
                if (this.cmb_OutputDir.SelectedIndex >= 0)
                {
                    if (String.IsNullOrEmpty(this.cmb_OutputDir.SelectedText))
                        return (string)this.cmb_OutputDir.Items[this.cmb_OutputDir.SelectedIndex];
                    return this.cmb_OutputDir.SelectedText;
                }
                return "";

            }
        }
        public string VirtualOutputDir
        {
            get
            {
                return this.txt_Virtual.Text;
            }
        }
        public bool ManualTransactions
        {
            get
            {
                return this.chkManualTransactions.Checked;
            }
        }
        public string RepositoryName
        {
            get
            {
                return this.txt_RepoName.Text;
            }
        }
        public string RepositoryDescription
        {
            get
            {
                return this.txt_RepoDesc.Text;
            }
        }
        #region IJTXPublishServicePanel Members

        public void Attach(IJTXDatabase ipDB, string strServiceName, ESRI.ArcGIS.GISClient.IAGSServerConnectionName ipServerConnectionName)
        {
            m_ipDatabase = ipDB;
            m_ipServerName = ipServerConnectionName;
            m_strServiceName = strServiceName;

            // Requires the database to implement IJTXDatabase4; an empty repository name falls
            // back to the alias, and the description is always the alias.
            IJTXDatabase4 ipJTXDatabase4 = (IJTXDatabase4)m_ipDatabase;
            string strName = ipJTXDatabase4.RepositoryName;
            if (string.IsNullOrEmpty(strName))
                strName = ipJTXDatabase4.Alias;
            txt_RepoName.Clear();
            txt_RepoName.Text = strName;
            txt_RepoDesc.Text = ipJTXDatabase4.Alias;

            // Without a server there is nothing to query, so the server-dependent controls are
            // emptied and disabled before returning.
            if (m_ipServerName == null)
            {
                this.cmb_Cluster.Items.Clear();
                this.cmb_Cluster.Enabled = false;

                this.cmb_OutputDir.Items.Clear();
                this.cmb_OutputDir.Enabled = false;

                this.txt_Virtual.Clear();
                this.txt_Virtual.Enabled = false;
                return;
            }

            // Clusters must be filled first. Exceptions escaping either call, mainly from
            // PopulateDirectory, are written to the database log rather than shown.
            try
            {
                PopulateClusters();
                PopulateDirectory();

            }
            catch (System.Exception exc)
            {
                if (m_ipDatabase != null)
                    m_ipDatabase.LogMessage(5, 1000, "ServiceDefinition Parameters Control: Caught exception during Attach = " + exc.Message + ", with StackTrace =" + exc.StackTrace);
            }
        }

        /// <summary>
        /// Every combination of values is accepted, including an empty cluster or output directory.
        /// </summary>
        public bool ValidateProperties()
        {

            return true;
        }

        public string PanelName
        {
            get
            {
                return ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceEditorPanelParameters;
            }
        }

        /// <summary>
        /// Values are read from the getters at call time, so they reflect the user's last edits;
        /// the manual-transactions value is stored as a bool.
        /// </summary>
        public void SetProperties(IPropertySet ipServerProperties)
        {
            ipServerProperties.SetProperty(Constants.JTXSO_SERVICE_CLUSTER, Cluster);
            ipServerProperties.SetProperty(Constants.JTXSO_SERVICE_OUTDIR, OutputDir);
            ipServerProperties.SetProperty(Constants.JTXSO_SERVICE_OUTLINK, VirtualOutputDir);
            ipServerProperties.SetProperty(Constants.JTXSO_SERVICE_MANUALTXN, ManualTransactions);
            ipServerProperties.SetProperty(Constants.JTXSO_SERVICE_REPONAME, RepositoryName);
            ipServerProperties.SetProperty(Constants.JTXSO_SERVICE_REPODESC, RepositoryDescription);
        }
        #endregion
        #region IJTXPublishServiceOverwritePanel

        /// <summary>
        /// Copies an existing service's settings into the panel. Each group is in its own try
        /// block, so a missing property skips only that group.
        /// </summary>
        public void Attach(IServerObjectConfiguration pExistingService)
        {
            try
            {
                IServerObjectConfiguration5 ipConfig = (IServerObjectConfiguration5)pExistingService;
                string cluster = ipConfig.TargetCluster;
                // A cluster not already in the list is ignored, keeping the current selection.
                if (this.cmb_Cluster.Items.Contains(cluster))
                {
                    this.cmb_Cluster.SelectedItem = cluster;
                }
                ESRI.ArcGIS.esriSystem.IPropertySet ipProps = ipConfig.Properties;

                try
                {
                    // Output directory and URL share one try block: if reading the directory
                    // throws, the URL is not updated either. A non-empty directory absent from the
                    // list keeps the current selection, while an empty one clears it.
                    string outDir = (string)ipProps.GetProperty(Constants.JTXSO_SERVICE_OUTDIR);
                    if (!string.IsNullOrEmpty(outDir))
                    {
                        if (this.cmb_OutputDir.Items.Contains(outDir))
                        {
                            this.cmb_OutputDir.SelectedItem = outDir;
                        }
                    }
                    else
                    {
                        this.cmb_OutputDir.SelectedIndex = -1;
                    }
                    string outUrl = (string)ipProps.GetProperty(Constants.JTXSO_SERVICE_OUTLINK);
                    this.txt_Virtual.Clear();
                    this.txt_Virtual.Text = outUrl;
                }
                catch (System.Exception)
                {
                }

                try
                {
                    bool manual = false;
                    // The stored flag may be a string or a bool. A string is compared to "true"
                    // ignoring case, so "TRUE" checks the box; any other type or text leaves it
                    // unchecked.
                    object propValue = ipProps.GetProperty(Constants.JTXSO_SERVICE_MANUALTXN);
                    if (propValue is string)
                    {
                        if (((string)propValue).Equals("true", StringComparison.InvariantCultureIgnoreCase))
                            manual = true;
                    }
                    else if (propValue is bool)
                    {
                        manual = (bool)propValue;
                    }
                    this.chkManualTransactions.Checked = manual;
                }
                catch (System.Exception)
                {

                }
            }
            catch (System.Exception)
            {

            }
        }
        #endregion
        #region members
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label lblParameter;
        private System.Windows.Forms.Label labelLine;
        private System.Windows.Forms.Label lblCluster;
        private System.Windows.Forms.Label labelCluster;
        private System.Windows.Forms.ComboBox cmb_Cluster;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label labelOutputDir;
        private System.Windows.Forms.Label labelDirectory;
        private System.Windows.Forms.ComboBox cmb_OutputDir;
        private System.Windows.Forms.Label labelVirtual;
        private System.Windows.Forms.TextBox txt_Virtual;
        private System.Windows.Forms.CheckBox chkManualTransactions;
        private System.Windows.Forms.Label labelRepo;
        private System.Windows.Forms.Label label3;
        private Label labelName;
        private TextBox txt_RepoName;
        private Label labelDesc;
        private TextBox txt_RepoDesc;

        #endregion
        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ParametersControl));
            this.lblParameter = new System.Windows.Forms.Label();
            this.labelLine = new System.Windows.Forms.Label();
            this.lblCluster = new System.Windows.Forms.Label();
            this.labelCluster = new System.Windows.Forms.Label();
            this.cmb_Cluster = new System.Windows.Forms.ComboBox();
            this.label1 = new System.Windows.Forms.Label();
            this.labelOutputDir = new System.Windows.Forms.Label();
            this.labelDirectory = new System.Windows.Forms.Label();
            this.cmb_OutputDir = new System.Windows.Forms.ComboBox();
            this.labelVirtual = new System.Windows.Forms.Label();
            this.txt_Virtual = new System.Windows.Forms.TextBox();
            this.chkManualTransactions = new System.Windows.Forms.CheckBox();
            this.labelRepo = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.labelName = new System.Windows.Forms.Label();
            this.txt_RepoName = new System.Windows.Forms.TextBox();
            this.labelDesc = new System.Windows.Forms.Label();
            this.txt_RepoDesc = new System.Windows.Forms.TextBox();
            this.SuspendLayout();
            // 
            // lblParameter
            // 
            resources.ApplyResources(this.lblParameter, "lblParameter");
            this.lblParameter.Name = "lblParameter";
            // 
            // labelLine
            // 
            resources.ApplyResources(this.labelLine, "labelLine");
            this.labelLine.BackColor = System.Drawing.SystemColors.ControlDark;
            this.labelLine.Name = "labelLine";
            // 
            // lblCluster
            // 
            resources.ApplyResources(this.lblCluster, "lblCluster");
            this.lblCluster.Name = "lblCluster";
            // 
            // labelCluster
            // 
            resources.ApplyResources(this.labelCluster, "labelCluster");
            this.labelCluster.Name = "labelCluster";
            // 
            // cmb_Cluster
            // 
            resources.ApplyResources(this.cmb_Cluster, "cmb_Cluster");
            this.cmb_Cluster.FormattingEnabled = true;
            this.cmb_Cluster.Name = "cmb_Cluster";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.BackColor = System.Drawing.SystemColors.ControlDark;
            this.label1.Name = "label1";
            // 
            // labelOutputDir
            // 
            resources.ApplyResources(this.labelOutputDir, "labelOutputDir");
            this.labelOutputDir.Name = "labelOutputDir";
            // 
            // labelDirectory
            // 
            resources.ApplyResources(this.labelDirectory, "labelDirectory");
            this.labelDirectory.Name = "labelDirectory";
            // 
            // cmb_OutputDir
            // 
            resources.ApplyResources(this.cmb_OutputDir, "cmb_OutputDir");
            this.cmb_OutputDir.FormattingEnabled = true;
            this.cmb_OutputDir.Name = "cmb_OutputDir";
            // 
            // labelVirtual
            // 
            resources.ApplyResources(this.labelVirtual, "labelVirtual");
            this.labelVirtual.Name = "labelVirtual";
            // 
            // txt_Virtual
            // 
            resources.ApplyResources(this.txt_Virtual, "txt_Virtual");
            this.txt_Virtual.BackColor = System.Drawing.Color.White;
            this.txt_Virtual.Name = "txt_Virtual";
            this.txt_Virtual.ReadOnly = true;
            // 
            // chkManualTransactions
            // 
            resources.ApplyResources(this.chkManualTransactions, "chkManualTransactions");
            this.chkManualTransactions.Name = "chkManualTransactions";
            this.chkManualTransactions.UseVisualStyleBackColor = true;
            // 
            // labelRepo
            // 
            resources.ApplyResources(this.labelRepo, "labelRepo");
            this.labelRepo.Name = "labelRepo";
            // 
            // label3
            // 
            resources.ApplyResources(this.label3, "label3");
            this.label3.BackColor = System.Drawing.SystemColors.ControlDark;
            this.label3.Name = "label3";
            // 
            // labelName
            // 
            resources.ApplyResources(this.labelName, "labelName");
            this.labelName.Name = "labelName";
            // 
            // txt_RepoName
            // 
            resources.ApplyResources(this.txt_RepoName, "txt_RepoName");
            this.txt_RepoName.Name = "txt_RepoName";
            // 
            // labelDesc
            // 
            resources.ApplyResources(this.labelDesc, "labelDesc");
            this.labelDesc.Name = "labelDesc";
            // 
            // txt_RepoDesc
            // 
            resources.ApplyResources(this.txt_RepoDesc, "txt_RepoDesc");
            this.txt_RepoDesc.Name = "txt_RepoDesc";
            // 
            // ParametersControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.Color.White;
            this.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.Controls.Add(this.txt_RepoDesc);
            this.Controls.Add(this.labelDesc);
            this.Controls.Add(this.txt_RepoName);
            this.Controls.Add(this.labelName);
            this.Controls.Add(this.labelRepo);
            this.Controls.Add(this.label3);
            this.Controls.Add(this.chkManualTransactions);
            this.Controls.Add(this.txt_Virtual);
            this.Controls.Add(this.labelVirtual);
            this.Controls.Add(this.cmb_OutputDir);
            this.Controls.Add(this.labelDirectory);
            this.Controls.Add(this.labelOutputDir);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cmb_Cluster);
            this.Controls.Add(this.labelCluster);
            this.Controls.Add(this.labelLine);
            this.Controls.Add(this.lblCluster);
            this.Controls.Add(this.lblParameter);
            this.Name = "ParametersControl";
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
