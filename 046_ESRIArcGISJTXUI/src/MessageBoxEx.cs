/*
 * A fixed-size modal dialog with a question label and three buttons whose texts the caller sets
 * through write-only properties. Each click handler records the button in m_buttonPressed and
 * hides the form, and the caller reads ButtonPressed afterward. A newly constructed form reports
 * CancelButton until a button is clicked.
 */
using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI
{
	public class MessageBoxEx : System.Windows.Forms.Form
	{
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button cmdOK;
        private System.Windows.Forms.Button cmdOKAll;
        private System.Windows.Forms.Button cmdCancel;
        /// <summary>
        /// Starts as CancelButton, so closing the form without clicking a button reads as a cancel.
        /// </summary>
        private int m_buttonPressed = MessageBoxExButton.CancelButton;
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.Container components = null;

        public MessageBoxEx()
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose( bool disposing )
        {
            if( disposing )
            {
                if(components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose( disposing );
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(MessageBoxEx));
            this.label1 = new System.Windows.Forms.Label();
            this.cmdOK = new System.Windows.Forms.Button();
            this.cmdOKAll = new System.Windows.Forms.Button();
            this.cmdCancel = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // cmdOK
            // 
            this.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // cmdOKAll
            // 
            this.cmdOKAll.DialogResult = System.Windows.Forms.DialogResult.Ignore;
            resources.ApplyResources(this.cmdOKAll, "cmdOKAll");
            this.cmdOKAll.Name = "cmdOKAll";
            this.cmdOKAll.Click += new System.EventHandler(this.cmdOKAll_Click);
            // 
            // cmdCancel
            // 
            this.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            resources.ApplyResources(this.cmdCancel, "cmdCancel");
            this.cmdCancel.Name = "cmdCancel";
            this.cmdCancel.Click += new System.EventHandler(this.cmdCancel_Click);
            // 
            // MessageBoxEx
            // 
            resources.ApplyResources(this, "$this");
            this.CancelButton = this.cmdCancel;
            this.Controls.Add(this.cmdCancel);
            this.Controls.Add(this.cmdOKAll);
            this.Controls.Add(this.cmdOK);
            this.Controls.Add(this.label1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "MessageBoxEx";
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);

        }
        #endregion

        /// <summary>
        /// Sets the question text shown in the label.
        /// </summary>
        public string Question
        {
            set
            {
                this.label1.Text = value;
            }
        }
        public string Caption
        {
            set
            {
                this.Text = value;
            }
        }
        public string Button1
        {
            set
            {
                this.cmdOK.Text = value;
            }
        }
        /// <summary>
        /// Button2 is the caption of cmdOKAll; the second handler records Button2 for it.
        /// </summary>
        public string Button2
        {
            set
            {
                this.cmdOKAll.Text = value;
            }
        }

        /// <summary>The values of ButtonPressed.</summary>
        public static class MessageBoxExButton
        {
            public const int Button1 = 1, Button2 = 2, CancelButton = 3;
        }

        /// <summary>
        /// Holds one of the MessageBoxExButton constants: 1, 2 or 3.
        /// </summary>
        public int ButtonPressed
        {
            get
            {
                return m_buttonPressed;
            }
        }

        /// <summary>
        /// The button's DialogResult is OK, so a ShowDialog caller also gets OK alongside
        /// ButtonPressed being Button1.
        /// </summary>
        private void cmdOK_Click(object sender, System.EventArgs e)
        {
            m_buttonPressed = MessageBoxExButton.Button1;
            this.Hide();
        }

        /// <summary>
        /// This button's DialogResult is Ignore, so ShowDialog returns Ignore when Button2 is
        /// pressed.
        /// </summary>
        private void cmdOKAll_Click(object sender, System.EventArgs e)
        {
            m_buttonPressed = MessageBoxExButton.Button2;
            this.Hide();
        }

        /// <summary>
        /// The form's CancelButton is cmdCancel, so pressing Escape also runs this handler and
        /// records CancelButton.
        /// </summary>
        private void cmdCancel_Click(object sender, System.EventArgs e)
        {
            m_buttonPressed = MessageBoxExButton.CancelButton;
            this.Hide();
        }
	}
}
