namespace ESRI.ArcGIS.JTXUI.StepEditorForms
{
    partial class RunReviewerBatchJobArgEditor
    {
        private System.ComponentModel.IContainer components = null;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(RunReviewerBatchJobArgEditor));
            this.grpBatchJobFile = new System.Windows.Forms.GroupBox();
            this.rbjTokenPickerGDB = new System.Windows.Forms.PictureBox();
            this.btnBrowseRbj = new System.Windows.Forms.Button();
            this.txtRbjFile = new System.Windows.Forms.TextBox();
            this.grpRevDataWorkspace = new System.Windows.Forms.GroupBox();
            this.rbjWorkspaceTokenPickerGDB = new System.Windows.Forms.PictureBox();
            this.lblJobDataRbjWorkspaceVersion = new System.Windows.Forms.Label();
            this.cmbJobDataRbjWorkspaceVersion = new System.Windows.Forms.ComboBox();
            this.cmbWMXConnRbjWorkspaceVersion = new System.Windows.Forms.ComboBox();
            this.lblWMXConnRbjWorkspaceVersion = new System.Windows.Forms.Label();
            this.rbSameAsJobWS = new System.Windows.Forms.RadioButton();
            this.chkBatchData = new System.Windows.Forms.CheckBox();
            this.cmbWMXDWC = new System.Windows.Forms.ComboBox();
            this.txtPersonalFile = new System.Windows.Forms.TextBox();
            this.rbPersonalFile = new System.Windows.Forms.RadioButton();
            this.rbWMXDWC = new System.Windows.Forms.RadioButton();
            this.grpArea = new System.Windows.Forms.GroupBox();
            this.chkChangedOnly = new System.Windows.Forms.CheckBox();
            this.rbAOI = new System.Windows.Forms.RadioButton();
            this.rbFull = new System.Windows.Forms.RadioButton();
            this.grpSession = new System.Windows.Forms.GroupBox();
            this.sessionNameTokenPickerGDB = new System.Windows.Forms.PictureBox();
            this.txtRevSessionName = new System.Windows.Forms.TextBox();
            this.grpRevWorkspace = new System.Windows.Forms.GroupBox();
            this.revWorkspaceTokenPickerGDB = new System.Windows.Forms.PictureBox();
            this.lblJobDataRevWorkspaceVersion = new System.Windows.Forms.Label();
            this.cmbJobDataRevWorkspaceVersion = new System.Windows.Forms.ComboBox();
            this.cmbWMXConnRevWorkspaceVersion = new System.Windows.Forms.ComboBox();
            this.lblWMXConnRevWorkspaceVersion = new System.Windows.Forms.Label();
            this.rbSameAsJobWSForRev = new System.Windows.Forms.RadioButton();
            this.cmbWMXDCForRev = new System.Windows.Forms.ComboBox();
            this.txtPersonalFileForRev = new System.Windows.Forms.TextBox();
            this.rbPersonalFileForRev = new System.Windows.Forms.RadioButton();
            this.rbMWXDCForREV = new System.Windows.Forms.RadioButton();
            this.btnOK = new System.Windows.Forms.Button();
            this.btnCancel = new System.Windows.Forms.Button();
            this.expandCollapseImageList = new System.Windows.Forms.ImageList(this.components);
            this.lblJobDataWS = new System.Windows.Forms.Label();
            this.BatchDataPictureBox = new System.Windows.Forms.PictureBox();
            this.expandCollapseTime = new System.Windows.Forms.Timer(this.components);
            this.lblReviewerWorkspace = new System.Windows.Forms.Label();
            this.RevWSPictureBox = new System.Windows.Forms.PictureBox();
            this.lblAreaalidation = new System.Windows.Forms.Label();
            this.AreaValidationPictureBox = new System.Windows.Forms.PictureBox();
            this.lblRevSession = new System.Windows.Forms.Label();
            this.RevSessionPictureBox = new System.Windows.Forms.PictureBox();
            this.panel1 = new System.Windows.Forms.Panel();
            this.lblCreatedBy = new System.Windows.Forms.Label();
            this.CreatedByPictureBox = new System.Windows.Forms.PictureBox();
            this.grpCreatedBy = new System.Windows.Forms.GroupBox();
            this.createdByTokenPickerGDB = new System.Windows.Forms.PictureBox();
            this.txtCreatedBy = new System.Windows.Forms.TextBox();
            this.lblTemp = new System.Windows.Forms.Label();
            this.grpBatchJobFile.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rbjTokenPickerGDB)).BeginInit();
            this.grpRevDataWorkspace.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rbjWorkspaceTokenPickerGDB)).BeginInit();
            this.grpArea.SuspendLayout();
            this.grpSession.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.sessionNameTokenPickerGDB)).BeginInit();
            this.grpRevWorkspace.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.revWorkspaceTokenPickerGDB)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.BatchDataPictureBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.RevWSPictureBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.AreaValidationPictureBox)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.RevSessionPictureBox)).BeginInit();
            this.panel1.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CreatedByPictureBox)).BeginInit();
            this.grpCreatedBy.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.createdByTokenPickerGDB)).BeginInit();
            this.SuspendLayout();
            // 
            // grpBatchJobFile
            // 
            resources.ApplyResources(this.grpBatchJobFile, "grpBatchJobFile");
            this.grpBatchJobFile.Controls.Add(this.rbjTokenPickerGDB);
            this.grpBatchJobFile.Controls.Add(this.btnBrowseRbj);
            this.grpBatchJobFile.Controls.Add(this.txtRbjFile);
            this.grpBatchJobFile.Name = "grpBatchJobFile";
            this.grpBatchJobFile.TabStop = false;
            // 
            // rbjTokenPickerGDB
            // 
            this.rbjTokenPickerGDB.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.rbjTokenPickerGDB, "rbjTokenPickerGDB");
            this.rbjTokenPickerGDB.Name = "rbjTokenPickerGDB";
            this.rbjTokenPickerGDB.TabStop = false;
            this.rbjTokenPickerGDB.Tag = "";
            this.rbjTokenPickerGDB.Click += new System.EventHandler(this.rbjTokenPickerGDB_Click);
            // 
            // btnBrowseRbj
            // 
            resources.ApplyResources(this.btnBrowseRbj, "btnBrowseRbj");
            this.btnBrowseRbj.Name = "btnBrowseRbj";
            this.btnBrowseRbj.UseVisualStyleBackColor = true;
            this.btnBrowseRbj.Click += new System.EventHandler(this.btnBrowseRbj_Click);
            // 
            // txtRbjFile
            // 
            resources.ApplyResources(this.txtRbjFile, "txtRbjFile");
            this.txtRbjFile.Name = "txtRbjFile";
            this.txtRbjFile.Enter += new System.EventHandler(this.txtRbjFile_Enter);
            this.txtRbjFile.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtRbjFile_KeyDown);
            this.txtRbjFile.Leave += new System.EventHandler(this.txtRbjFile_Leave);
            // 
            // grpRevDataWorkspace
            // 
            resources.ApplyResources(this.grpRevDataWorkspace, "grpRevDataWorkspace");
            this.grpRevDataWorkspace.Controls.Add(this.rbjWorkspaceTokenPickerGDB);
            this.grpRevDataWorkspace.Controls.Add(this.lblJobDataRbjWorkspaceVersion);
            this.grpRevDataWorkspace.Controls.Add(this.cmbJobDataRbjWorkspaceVersion);
            this.grpRevDataWorkspace.Controls.Add(this.cmbWMXConnRbjWorkspaceVersion);
            this.grpRevDataWorkspace.Controls.Add(this.lblWMXConnRbjWorkspaceVersion);
            this.grpRevDataWorkspace.Controls.Add(this.rbSameAsJobWS);
            this.grpRevDataWorkspace.Controls.Add(this.chkBatchData);
            this.grpRevDataWorkspace.Controls.Add(this.cmbWMXDWC);
            this.grpRevDataWorkspace.Controls.Add(this.txtPersonalFile);
            this.grpRevDataWorkspace.Controls.Add(this.rbPersonalFile);
            this.grpRevDataWorkspace.Controls.Add(this.rbWMXDWC);
            this.grpRevDataWorkspace.Name = "grpRevDataWorkspace";
            this.grpRevDataWorkspace.TabStop = false;
            // 
            // rbjWorkspaceTokenPickerGDB
            // 
            this.rbjWorkspaceTokenPickerGDB.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.rbjWorkspaceTokenPickerGDB, "rbjWorkspaceTokenPickerGDB");
            this.rbjWorkspaceTokenPickerGDB.Name = "rbjWorkspaceTokenPickerGDB";
            this.rbjWorkspaceTokenPickerGDB.TabStop = false;
            this.rbjWorkspaceTokenPickerGDB.Tag = "";
            this.rbjWorkspaceTokenPickerGDB.Click += new System.EventHandler(this.rbjWorkspaceTokenPickerGDB_Click);
            // 
            // lblJobDataRbjWorkspaceVersion
            // 
            resources.ApplyResources(this.lblJobDataRbjWorkspaceVersion, "lblJobDataRbjWorkspaceVersion");
            this.lblJobDataRbjWorkspaceVersion.Name = "lblJobDataRbjWorkspaceVersion";
            // 
            // cmbJobDataRbjWorkspaceVersion
            // 
            resources.ApplyResources(this.cmbJobDataRbjWorkspaceVersion, "cmbJobDataRbjWorkspaceVersion");
            this.cmbJobDataRbjWorkspaceVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbJobDataRbjWorkspaceVersion.FormattingEnabled = true;
            this.cmbJobDataRbjWorkspaceVersion.Name = "cmbJobDataRbjWorkspaceVersion";
            // 
            // cmbWMXConnRbjWorkspaceVersion
            // 
            resources.ApplyResources(this.cmbWMXConnRbjWorkspaceVersion, "cmbWMXConnRbjWorkspaceVersion");
            this.cmbWMXConnRbjWorkspaceVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbWMXConnRbjWorkspaceVersion.FormattingEnabled = true;
            this.cmbWMXConnRbjWorkspaceVersion.Name = "cmbWMXConnRbjWorkspaceVersion";
            // 
            // lblWMXConnRbjWorkspaceVersion
            // 
            resources.ApplyResources(this.lblWMXConnRbjWorkspaceVersion, "lblWMXConnRbjWorkspaceVersion");
            this.lblWMXConnRbjWorkspaceVersion.Name = "lblWMXConnRbjWorkspaceVersion";
            // 
            // rbSameAsJobWS
            // 
            resources.ApplyResources(this.rbSameAsJobWS, "rbSameAsJobWS");
            this.rbSameAsJobWS.Name = "rbSameAsJobWS";
            this.rbSameAsJobWS.TabStop = true;
            this.rbSameAsJobWS.UseVisualStyleBackColor = true;
            this.rbSameAsJobWS.CheckedChanged += new System.EventHandler(this.rbSameAsJobWS_CheckedChanged);
            // 
            // chkBatchData
            // 
            resources.ApplyResources(this.chkBatchData, "chkBatchData");
            this.chkBatchData.Name = "chkBatchData";
            this.chkBatchData.UseVisualStyleBackColor = true;
            this.chkBatchData.CheckedChanged += new System.EventHandler(this.chkBatchData_CheckedChanged);
            // 
            // cmbWMXDWC
            // 
            resources.ApplyResources(this.cmbWMXDWC, "cmbWMXDWC");
            this.cmbWMXDWC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbWMXDWC.FormattingEnabled = true;
            this.cmbWMXDWC.Name = "cmbWMXDWC";
            this.cmbWMXDWC.SelectedIndexChanged += new System.EventHandler(this.cmbWMXDWC_SelectedIndexChanged);
            // 
            // txtPersonalFile
            // 
            resources.ApplyResources(this.txtPersonalFile, "txtPersonalFile");
            this.txtPersonalFile.Name = "txtPersonalFile";
            this.txtPersonalFile.Enter += new System.EventHandler(this.txtPersonalFile_Enter);
            this.txtPersonalFile.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtPersonalFile_KeyDown);
            this.txtPersonalFile.Leave += new System.EventHandler(this.txtPersonalFile_Leave);
            // 
            // rbPersonalFile
            // 
            resources.ApplyResources(this.rbPersonalFile, "rbPersonalFile");
            this.rbPersonalFile.Name = "rbPersonalFile";
            this.rbPersonalFile.TabStop = true;
            this.rbPersonalFile.UseVisualStyleBackColor = true;
            this.rbPersonalFile.CheckedChanged += new System.EventHandler(this.rbPersonalFile_CheckedChanged);
            // 
            // rbWMXDWC
            // 
            resources.ApplyResources(this.rbWMXDWC, "rbWMXDWC");
            this.rbWMXDWC.Name = "rbWMXDWC";
            this.rbWMXDWC.TabStop = true;
            this.rbWMXDWC.UseVisualStyleBackColor = true;
            this.rbWMXDWC.CheckedChanged += new System.EventHandler(this.rbWMXDWC_CheckedChanged);
            // 
            // grpArea
            // 
            resources.ApplyResources(this.grpArea, "grpArea");
            this.grpArea.Controls.Add(this.chkChangedOnly);
            this.grpArea.Controls.Add(this.rbAOI);
            this.grpArea.Controls.Add(this.rbFull);
            this.grpArea.Name = "grpArea";
            this.grpArea.TabStop = false;
            // 
            // chkChangedOnly
            // 
            resources.ApplyResources(this.chkChangedOnly, "chkChangedOnly");
            this.chkChangedOnly.Name = "chkChangedOnly";
            this.chkChangedOnly.UseVisualStyleBackColor = true;
            // 
            // rbAOI
            // 
            resources.ApplyResources(this.rbAOI, "rbAOI");
            this.rbAOI.Name = "rbAOI";
            this.rbAOI.TabStop = true;
            this.rbAOI.UseVisualStyleBackColor = true;
            // 
            // rbFull
            // 
            resources.ApplyResources(this.rbFull, "rbFull");
            this.rbFull.Name = "rbFull";
            this.rbFull.TabStop = true;
            this.rbFull.UseVisualStyleBackColor = true;
            // 
            // grpSession
            // 
            resources.ApplyResources(this.grpSession, "grpSession");
            this.grpSession.Controls.Add(this.sessionNameTokenPickerGDB);
            this.grpSession.Controls.Add(this.txtRevSessionName);
            this.grpSession.Name = "grpSession";
            this.grpSession.TabStop = false;
            // 
            // sessionNameTokenPickerGDB
            // 
            this.sessionNameTokenPickerGDB.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.sessionNameTokenPickerGDB, "sessionNameTokenPickerGDB");
            this.sessionNameTokenPickerGDB.Name = "sessionNameTokenPickerGDB";
            this.sessionNameTokenPickerGDB.TabStop = false;
            this.sessionNameTokenPickerGDB.Tag = "";
            this.sessionNameTokenPickerGDB.Click += new System.EventHandler(this.sessionNameTokenPickerGDB_Click);
            // 
            // txtRevSessionName
            // 
            resources.ApplyResources(this.txtRevSessionName, "txtRevSessionName");
            this.txtRevSessionName.Name = "txtRevSessionName";
            this.txtRevSessionName.Enter += new System.EventHandler(this.txtRevSessionName_Enter);
            this.txtRevSessionName.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtRevSessionName_KeyDown);
            this.txtRevSessionName.Leave += new System.EventHandler(this.txtRevSessionName_Leave);
            // 
            // grpRevWorkspace
            // 
            resources.ApplyResources(this.grpRevWorkspace, "grpRevWorkspace");
            this.grpRevWorkspace.Controls.Add(this.revWorkspaceTokenPickerGDB);
            this.grpRevWorkspace.Controls.Add(this.lblJobDataRevWorkspaceVersion);
            this.grpRevWorkspace.Controls.Add(this.cmbJobDataRevWorkspaceVersion);
            this.grpRevWorkspace.Controls.Add(this.cmbWMXConnRevWorkspaceVersion);
            this.grpRevWorkspace.Controls.Add(this.lblWMXConnRevWorkspaceVersion);
            this.grpRevWorkspace.Controls.Add(this.rbSameAsJobWSForRev);
            this.grpRevWorkspace.Controls.Add(this.cmbWMXDCForRev);
            this.grpRevWorkspace.Controls.Add(this.txtPersonalFileForRev);
            this.grpRevWorkspace.Controls.Add(this.rbPersonalFileForRev);
            this.grpRevWorkspace.Controls.Add(this.rbMWXDCForREV);
            this.grpRevWorkspace.Name = "grpRevWorkspace";
            this.grpRevWorkspace.TabStop = false;
            // 
            // revWorkspaceTokenPickerGDB
            // 
            this.revWorkspaceTokenPickerGDB.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.revWorkspaceTokenPickerGDB, "revWorkspaceTokenPickerGDB");
            this.revWorkspaceTokenPickerGDB.Name = "revWorkspaceTokenPickerGDB";
            this.revWorkspaceTokenPickerGDB.TabStop = false;
            this.revWorkspaceTokenPickerGDB.Tag = "";
            this.revWorkspaceTokenPickerGDB.Click += new System.EventHandler(this.revWorkspaceTokenPickerGDB_Click);
            // 
            // lblJobDataRevWorkspaceVersion
            // 
            resources.ApplyResources(this.lblJobDataRevWorkspaceVersion, "lblJobDataRevWorkspaceVersion");
            this.lblJobDataRevWorkspaceVersion.Name = "lblJobDataRevWorkspaceVersion";
            // 
            // cmbJobDataRevWorkspaceVersion
            // 
            resources.ApplyResources(this.cmbJobDataRevWorkspaceVersion, "cmbJobDataRevWorkspaceVersion");
            this.cmbJobDataRevWorkspaceVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbJobDataRevWorkspaceVersion.FormattingEnabled = true;
            this.cmbJobDataRevWorkspaceVersion.Name = "cmbJobDataRevWorkspaceVersion";
            // 
            // cmbWMXConnRevWorkspaceVersion
            // 
            resources.ApplyResources(this.cmbWMXConnRevWorkspaceVersion, "cmbWMXConnRevWorkspaceVersion");
            this.cmbWMXConnRevWorkspaceVersion.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbWMXConnRevWorkspaceVersion.FormattingEnabled = true;
            this.cmbWMXConnRevWorkspaceVersion.Name = "cmbWMXConnRevWorkspaceVersion";
            // 
            // lblWMXConnRevWorkspaceVersion
            // 
            resources.ApplyResources(this.lblWMXConnRevWorkspaceVersion, "lblWMXConnRevWorkspaceVersion");
            this.lblWMXConnRevWorkspaceVersion.Name = "lblWMXConnRevWorkspaceVersion";
            // 
            // rbSameAsJobWSForRev
            // 
            resources.ApplyResources(this.rbSameAsJobWSForRev, "rbSameAsJobWSForRev");
            this.rbSameAsJobWSForRev.Name = "rbSameAsJobWSForRev";
            this.rbSameAsJobWSForRev.TabStop = true;
            this.rbSameAsJobWSForRev.UseVisualStyleBackColor = true;
            this.rbSameAsJobWSForRev.CheckedChanged += new System.EventHandler(this.rbSameAsJobWSForRev_CheckedChanged);
            // 
            // cmbWMXDCForRev
            // 
            resources.ApplyResources(this.cmbWMXDCForRev, "cmbWMXDCForRev");
            this.cmbWMXDCForRev.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cmbWMXDCForRev.FormattingEnabled = true;
            this.cmbWMXDCForRev.Name = "cmbWMXDCForRev";
            this.cmbWMXDCForRev.SelectedIndexChanged += new System.EventHandler(this.cmbWMXDCForRev_SelectedIndexChanged);
            // 
            // txtPersonalFileForRev
            // 
            resources.ApplyResources(this.txtPersonalFileForRev, "txtPersonalFileForRev");
            this.txtPersonalFileForRev.Name = "txtPersonalFileForRev";
            this.txtPersonalFileForRev.Enter += new System.EventHandler(this.txtPersonalFileForRev_Enter);
            this.txtPersonalFileForRev.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtPersonalFileForRev_KeyDown);
            this.txtPersonalFileForRev.Leave += new System.EventHandler(this.txtPersonalFileForRev_Leave);
            // 
            // rbPersonalFileForRev
            // 
            resources.ApplyResources(this.rbPersonalFileForRev, "rbPersonalFileForRev");
            this.rbPersonalFileForRev.Name = "rbPersonalFileForRev";
            this.rbPersonalFileForRev.TabStop = true;
            this.rbPersonalFileForRev.UseVisualStyleBackColor = true;
            this.rbPersonalFileForRev.CheckedChanged += new System.EventHandler(this.rbPersonalFileForRev_CheckedChanged);
            // 
            // rbMWXDCForREV
            // 
            resources.ApplyResources(this.rbMWXDCForREV, "rbMWXDCForREV");
            this.rbMWXDCForREV.Name = "rbMWXDCForREV";
            this.rbMWXDCForREV.TabStop = true;
            this.rbMWXDCForREV.UseVisualStyleBackColor = true;
            this.rbMWXDCForREV.CheckedChanged += new System.EventHandler(this.rbMWXDCForREV_CheckedChanged);
            // 
            // btnOK
            // 
            resources.ApplyResources(this.btnOK, "btnOK");
            this.btnOK.Name = "btnOK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            // 
            // btnCancel
            // 
            resources.ApplyResources(this.btnCancel, "btnCancel");
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            this.btnCancel.Click += new System.EventHandler(this.btnCancel_Click);
            // 
            // expandCollapseImageList
            // 
            this.expandCollapseImageList.ImageStream = ((System.Windows.Forms.ImageListStreamer)(resources.GetObject("expandCollapseImageList.ImageStream")));
            this.expandCollapseImageList.TransparentColor = System.Drawing.Color.Transparent;
            this.expandCollapseImageList.Images.SetKeyName(0, "c1.png");
            this.expandCollapseImageList.Images.SetKeyName(1, "c2.png");
            this.expandCollapseImageList.Images.SetKeyName(2, "e1.png");
            this.expandCollapseImageList.Images.SetKeyName(3, "e2.png");
            // 
            // lblJobDataWS
            // 
            resources.ApplyResources(this.lblJobDataWS, "lblJobDataWS");
            this.lblJobDataWS.Name = "lblJobDataWS";
            // 
            // BatchDataPictureBox
            // 
            this.BatchDataPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            resources.ApplyResources(this.BatchDataPictureBox, "BatchDataPictureBox");
            this.BatchDataPictureBox.Name = "BatchDataPictureBox";
            this.BatchDataPictureBox.TabStop = false;
            this.BatchDataPictureBox.Click += new System.EventHandler(this.BarchDataPictureBox_Click);
            this.BatchDataPictureBox.MouseHover += new System.EventHandler(this.BatchDataPictureBox_MouseHover);
            // 
            // expandCollapseTime
            // 
            this.expandCollapseTime.Tick += new System.EventHandler(this.expandCollapseTime_Tick);
            // 
            // lblReviewerWorkspace
            // 
            resources.ApplyResources(this.lblReviewerWorkspace, "lblReviewerWorkspace");
            this.lblReviewerWorkspace.Name = "lblReviewerWorkspace";
            // 
            // RevWSPictureBox
            // 
            this.RevWSPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            resources.ApplyResources(this.RevWSPictureBox, "RevWSPictureBox");
            this.RevWSPictureBox.Name = "RevWSPictureBox";
            this.RevWSPictureBox.TabStop = false;
            this.RevWSPictureBox.Click += new System.EventHandler(this.RevWSPictureBox_Click);
            this.RevWSPictureBox.MouseHover += new System.EventHandler(this.RevWSPictureBox_MouseHover);
            // 
            // lblAreaalidation
            // 
            resources.ApplyResources(this.lblAreaalidation, "lblAreaalidation");
            this.lblAreaalidation.Name = "lblAreaalidation";
            // 
            // AreaValidationPictureBox
            // 
            this.AreaValidationPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            resources.ApplyResources(this.AreaValidationPictureBox, "AreaValidationPictureBox");
            this.AreaValidationPictureBox.Name = "AreaValidationPictureBox";
            this.AreaValidationPictureBox.TabStop = false;
            this.AreaValidationPictureBox.Click += new System.EventHandler(this.AreaValidationPictureBox_Click);
            this.AreaValidationPictureBox.MouseHover += new System.EventHandler(this.AreaValidationPictureBox_MouseHover);
            // 
            // lblRevSession
            // 
            resources.ApplyResources(this.lblRevSession, "lblRevSession");
            this.lblRevSession.Name = "lblRevSession";
            // 
            // RevSessionPictureBox
            // 
            this.RevSessionPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            resources.ApplyResources(this.RevSessionPictureBox, "RevSessionPictureBox");
            this.RevSessionPictureBox.Name = "RevSessionPictureBox";
            this.RevSessionPictureBox.TabStop = false;
            this.RevSessionPictureBox.Click += new System.EventHandler(this.RevSessionPictureBox_Click);
            this.RevSessionPictureBox.MouseHover += new System.EventHandler(this.RevSessionPictureBox_MouseHover);
            // 
            // panel1
            // 
            resources.ApplyResources(this.panel1, "panel1");
            this.panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.panel1.Controls.Add(this.lblCreatedBy);
            this.panel1.Controls.Add(this.CreatedByPictureBox);
            this.panel1.Controls.Add(this.grpCreatedBy);
            this.panel1.Controls.Add(this.lblTemp);
            this.panel1.Controls.Add(this.lblReviewerWorkspace);
            this.panel1.Controls.Add(this.lblRevSession);
            this.panel1.Controls.Add(this.RevSessionPictureBox);
            this.panel1.Controls.Add(this.lblAreaalidation);
            this.panel1.Controls.Add(this.AreaValidationPictureBox);
            this.panel1.Controls.Add(this.grpBatchJobFile);
            this.panel1.Controls.Add(this.RevWSPictureBox);
            this.panel1.Controls.Add(this.grpRevDataWorkspace);
            this.panel1.Controls.Add(this.lblJobDataWS);
            this.panel1.Controls.Add(this.grpArea);
            this.panel1.Controls.Add(this.BatchDataPictureBox);
            this.panel1.Controls.Add(this.grpSession);
            this.panel1.Controls.Add(this.grpRevWorkspace);
            this.panel1.Name = "panel1";
            this.panel1.MouseMove += new System.Windows.Forms.MouseEventHandler(this.panel1_MouseMove);
            // 
            // lblCreatedBy
            // 
            resources.ApplyResources(this.lblCreatedBy, "lblCreatedBy");
            this.lblCreatedBy.Name = "lblCreatedBy";
            // 
            // CreatedByPictureBox
            // 
            this.CreatedByPictureBox.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.c1;
            resources.ApplyResources(this.CreatedByPictureBox, "CreatedByPictureBox");
            this.CreatedByPictureBox.Name = "CreatedByPictureBox";
            this.CreatedByPictureBox.TabStop = false;
            this.CreatedByPictureBox.Click += new System.EventHandler(this.CreatedByPictureBox_Click);
            this.CreatedByPictureBox.MouseHover += new System.EventHandler(this.CreatedByPictureBox_MouseHover);
            // 
            // grpCreatedBy
            // 
            resources.ApplyResources(this.grpCreatedBy, "grpCreatedBy");
            this.grpCreatedBy.Controls.Add(this.createdByTokenPickerGDB);
            this.grpCreatedBy.Controls.Add(this.txtCreatedBy);
            this.grpCreatedBy.Name = "grpCreatedBy";
            this.grpCreatedBy.TabStop = false;
            // 
            // createdByTokenPickerGDB
            // 
            this.createdByTokenPickerGDB.Image = global::ESRI.ArcGIS.JTXUI.JTXShared.Properties.Resources.TokenBuilder;
            resources.ApplyResources(this.createdByTokenPickerGDB, "createdByTokenPickerGDB");
            this.createdByTokenPickerGDB.Name = "createdByTokenPickerGDB";
            this.createdByTokenPickerGDB.TabStop = false;
            this.createdByTokenPickerGDB.Tag = "";
            this.createdByTokenPickerGDB.Click += new System.EventHandler(this.createdByTokenPickerGDB_Click);
            // 
            // txtCreatedBy
            // 
            resources.ApplyResources(this.txtCreatedBy, "txtCreatedBy");
            this.txtCreatedBy.Name = "txtCreatedBy";
            this.txtCreatedBy.Enter += new System.EventHandler(this.txtCreatedBy_Enter);
            this.txtCreatedBy.KeyDown += new System.Windows.Forms.KeyEventHandler(this.txtCreatedBy_KeyDown);
            this.txtCreatedBy.Leave += new System.EventHandler(this.txtCreatedBy_Leave);
            // 
            // lblTemp
            // 
            resources.ApplyResources(this.lblTemp, "lblTemp");
            this.lblTemp.Name = "lblTemp";
            // 
            // RunReviewerBatchJobArgEditor
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.panel1);
            this.Controls.Add(this.btnCancel);
            this.Controls.Add(this.btnOK);
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "RunReviewerBatchJobArgEditor";
            this.ShowIcon = false;
            this.MouseHover += new System.EventHandler(this.RunReviewerBatchJobForm_MouseHover);
            this.grpBatchJobFile.ResumeLayout(false);
            this.grpBatchJobFile.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rbjTokenPickerGDB)).EndInit();
            this.grpRevDataWorkspace.ResumeLayout(false);
            this.grpRevDataWorkspace.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.rbjWorkspaceTokenPickerGDB)).EndInit();
            this.grpArea.ResumeLayout(false);
            this.grpArea.PerformLayout();
            this.grpSession.ResumeLayout(false);
            this.grpSession.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.sessionNameTokenPickerGDB)).EndInit();
            this.grpRevWorkspace.ResumeLayout(false);
            this.grpRevWorkspace.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.revWorkspaceTokenPickerGDB)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.BatchDataPictureBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.RevWSPictureBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.AreaValidationPictureBox)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.RevSessionPictureBox)).EndInit();
            this.panel1.ResumeLayout(false);
            this.panel1.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.CreatedByPictureBox)).EndInit();
            this.grpCreatedBy.ResumeLayout(false);
            this.grpCreatedBy.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.createdByTokenPickerGDB)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

        private System.Windows.Forms.GroupBox grpBatchJobFile;
        private System.Windows.Forms.GroupBox grpRevDataWorkspace;
        private System.Windows.Forms.GroupBox grpArea;
        private System.Windows.Forms.GroupBox grpSession;
        private System.Windows.Forms.GroupBox grpRevWorkspace;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnBrowseRbj;
        private System.Windows.Forms.TextBox txtRbjFile;
        private System.Windows.Forms.RadioButton rbPersonalFile;
        private System.Windows.Forms.RadioButton rbWMXDWC;
        private System.Windows.Forms.ComboBox cmbWMXDWC;
        private System.Windows.Forms.TextBox txtPersonalFile;
        private System.Windows.Forms.RadioButton rbAOI;
        private System.Windows.Forms.RadioButton rbFull;
        private System.Windows.Forms.TextBox txtRevSessionName;
        private System.Windows.Forms.ComboBox cmbWMXDCForRev;
        private System.Windows.Forms.TextBox txtPersonalFileForRev;
        private System.Windows.Forms.RadioButton rbPersonalFileForRev;
        private System.Windows.Forms.RadioButton rbMWXDCForREV;
        private System.Windows.Forms.CheckBox chkBatchData;
        private System.Windows.Forms.RadioButton rbSameAsJobWS;
        private System.Windows.Forms.RadioButton rbSameAsJobWSForRev;
        private System.Windows.Forms.ImageList expandCollapseImageList;
        private System.Windows.Forms.Label lblJobDataWS;
        private System.Windows.Forms.PictureBox BatchDataPictureBox;
        private System.Windows.Forms.Timer expandCollapseTime;
        private System.Windows.Forms.Label lblWMXConnRbjWorkspaceVersion;
        private System.Windows.Forms.Label lblWMXConnRevWorkspaceVersion;
        private System.Windows.Forms.Label lblReviewerWorkspace;
        private System.Windows.Forms.PictureBox RevWSPictureBox;
        private System.Windows.Forms.Label lblAreaalidation;
        private System.Windows.Forms.PictureBox AreaValidationPictureBox;
        private System.Windows.Forms.Label lblRevSession;
        private System.Windows.Forms.PictureBox RevSessionPictureBox;
        private System.Windows.Forms.Panel panel1;
        private System.Windows.Forms.Label lblTemp;
        private System.Windows.Forms.ComboBox cmbWMXConnRbjWorkspaceVersion;
        private System.Windows.Forms.ComboBox cmbWMXConnRevWorkspaceVersion;
        private System.Windows.Forms.CheckBox chkChangedOnly;
        private System.Windows.Forms.PictureBox rbjTokenPickerGDB;
        private System.Windows.Forms.Label lblJobDataRbjWorkspaceVersion;
        private System.Windows.Forms.ComboBox cmbJobDataRbjWorkspaceVersion;
        private System.Windows.Forms.PictureBox rbjWorkspaceTokenPickerGDB;
        private System.Windows.Forms.PictureBox revWorkspaceTokenPickerGDB;
        private System.Windows.Forms.Label lblJobDataRevWorkspaceVersion;
        private System.Windows.Forms.ComboBox cmbJobDataRevWorkspaceVersion;
        private System.Windows.Forms.PictureBox sessionNameTokenPickerGDB;
        private System.Windows.Forms.Label lblCreatedBy;
        private System.Windows.Forms.PictureBox CreatedByPictureBox;
        private System.Windows.Forms.GroupBox grpCreatedBy;
        private System.Windows.Forms.PictureBox createdByTokenPickerGDB;
        private System.Windows.Forms.TextBox txtCreatedBy;
    }
}
