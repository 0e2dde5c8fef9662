/*
 * Collects a release comment for one job hold and releases that hold. The OK handler writes the
 * comment onto the hold, stores the hold, and only then releases it through the holds collection,
 * so the comment is saved before the release. COM errors are shown in a message box and the
 * comment on the hold object is cleared.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for promptReleaseHold.
    /// </summary>
    public class promptReleaseHold : System.Windows.Forms.Form
    {
        #region local members
        /// <summary>
        /// COM error code compared with COMException.ErrorCode to choose the MsgInvalidColumn
        /// message instead of the raw COM message.
        /// </summary>
        private const int INVALID_COLUMN_ERROR = -2147216083;

        /// <summary>
        /// Collection that performs the release of m_ipHold; the caller supplies both, and neither
        /// is created here.
        /// </summary>
        private ESRI.ArcGIS.JTX.IJTXJobHolds m_ipHolds = null;
        private ESRI.ArcGIS.JTX.IJTXJobHold m_ipHold = null;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Button button_cancel;
        private System.Windows.Forms.Button button_okay;
        private System.Windows.Forms.TextBox textBox_releaseComment;
        private System.Windows.Forms.Label label4;
        #endregion

        #region Constructor
        public promptReleaseHold(ESRI.ArcGIS.JTX.IJTXJobHolds ipHolds, ESRI.ArcGIS.JTX.IJTXJobHold ipHold)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
            m_ipHolds = ipHolds;
            m_ipHold = ipHold;
        }

        private void button_okay_Click(object sender, System.EventArgs e)
        {
            try
            {
                m_ipHold.ReleaseComments = textBox_releaseComment.Text;
                // Store persists the comment before ReleaseHold runs; if Store throws, the release
                // is not attempted.
                m_ipHold.Store();
                m_ipHolds.ReleaseHold(m_ipHold);
            }
            catch (System.Runtime.InteropServices.COMException COMEx)
            {
                // Only the in-memory comment is cleared; no further Store call follows.
                m_ipHold.ReleaseComments = "";

                if (COMEx.ErrorCode == INVALID_COLUMN_ERROR)
                {
                    MessageBox.Show(this, Properties.Resources.MsgInvalidColumn, "Hold Error",
                        MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
                else
                {
                    MessageBox.Show(this, COMEx.Message,
                        Properties.Resources.HoldError, MessageBoxButtons.OK, MessageBoxIcon.Error);
                }
            }

            DialogResult = DialogResult.OK;
            this.Close();
        }

        private void button_cancel_Click(object sender, System.EventArgs e)
        {
            // Leaves the hold and its comment untouched.
            DialogResult = DialogResult.Cancel;
            this.Close();
        }
        #endregion

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }


        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(promptReleaseHold));
            this.button_cancel = new System.Windows.Forms.Button();
            this.button_okay = new System.Windows.Forms.Button();
            this.textBox_releaseComment = new System.Windows.Forms.TextBox();
            this.label4 = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // button_cancel
            // 
            this.button_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.button_cancel, "button_cancel");
            this.button_cancel.Name = "button_cancel";
            this.button_cancel.UseVisualStyleBackColor = true;
            this.button_cancel.Click += new System.EventHandler(this.button_cancel_Click);
            // 
            // button_okay
            // 
            resources.ApplyResources(this.button_okay, "button_okay");
            this.button_okay.Name = "button_okay";
            this.button_okay.UseVisualStyleBackColor = true;
            this.button_okay.Click += new System.EventHandler(this.button_okay_Click);
            // 
            // textBox_releaseComment
            // 
            resources.ApplyResources(this.textBox_releaseComment, "textBox_releaseComment");
            this.textBox_releaseComment.Name = "textBox_releaseComment";
            // 
            // label4
            // 
            resources.ApplyResources(this.label4, "label4");
            this.label4.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label4.Name = "label4";
            // 
            // promptReleaseHold
            // 
            this.AcceptButton = this.button_okay;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.button_cancel;
            this.ControlBox = false;
            this.Controls.Add(this.button_cancel);
            this.Controls.Add(this.button_okay);
            this.Controls.Add(this.textBox_releaseComment);
            this.Controls.Add(this.label4);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "promptReleaseHold";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
