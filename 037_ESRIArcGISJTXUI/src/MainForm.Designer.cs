namespace ESRI.ArcGIS.JTXUI
{
    internal sealed partial class MainForm
    {
        private System.ComponentModel.IContainer components = null;
        private JTXMainControl m_jtxViewControl;

        #region Windows Form Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MainForm));
            this.m_jtxViewControl = new JTXMainControl();
            this.SuspendLayout();
            // 
            // m_jtxViewControl
            // 
            resources.ApplyResources(this.m_jtxViewControl, "m_jtxViewControl");
            this.m_jtxViewControl.Name = "m_jtxViewControl";
            this.m_jtxViewControl.OnApplicationResume += new OnApplicationResumeEventHandler(this.m_jtxViewControl_OnApplicationResume);
            this.m_jtxViewControl.OnApplicationSuspend += new OnApplicationSuspendEventHandler(this.m_jtxViewControl_OnApplicationSuspend);
            this.m_jtxViewControl.OnApplicationShutdown += new OnApplicationShutdownEventHandler(this.m_jtxViewControl_OnApplicationShutdown);
            // 
            // MainForm
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.m_jtxViewControl);
            this.KeyPreview = true;
            this.Name = "MainForm";
            this.Load += new System.EventHandler(this.MainForm_Load);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.MainForm_FormClosing);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.MainForm_KeyDown);
            this.ResumeLayout(false);
        }

        #endregion
    }
}
