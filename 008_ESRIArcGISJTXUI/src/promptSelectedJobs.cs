/*
 * Asks the user to choose one job from a set and exposes its ID through JobID. The constructor
 * lists each job by name with its ID attached and preselects the first entry, so JobID has a value
 * before the user acts. The OK button and a double-click both go through VerifyChoice, which
 * records the selected ID and closes with OK. An empty set closes the form with OK as soon as it
 * loads and leaves JobID at 0.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for promptSelectedJobs.
    /// </summary>
    public class promptSelectedJobs : System.Windows.Forms.Form
    {
        #region local members
        /// <summary>
        /// Set at construction to the preselected entry's ID and replaced by VerifyChoice.
        /// </summary>
        private int m_selectedJobID;
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.ListBox listBox_selectedJobs;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Button button_Okay;
        #endregion

        #region Constructor
        public promptSelectedJobs(ESRI.ArcGIS.JTX.IJTXJobSet pJobs)
        {
            //
            // Required for Windows Form Designer support
            //
            InitializeComponent();

            if (pJobs.Count > 0)
                {
                for (int i = 0; i < pJobs.Count; i++)
                {
                    ESRI.ArcGIS.JTX.IJTXJob Job = pJobs[i];
                    listBox_selectedJobs.Items.Add(new DisplayItem<int>(Job.Name, Job.ID));
                }
                // The list box is sorted, so index 0 is the first entry after sorting, not
                // necessarily pJobs[0].
                listBox_selectedJobs.SelectedIndex = 0;
                m_selectedJobID = ((DisplayItem<int>)listBox_selectedJobs.SelectedItem).Value;
            }
            else
            {
                // The close is deferred to the Load event, once the form is being shown; JobID
                // keeps its default of 0.
                this.Load += delegate
                {
                    DialogResult = DialogResult.OK;
                    this.Close();
                };
            }
        }

        public int JobID
        {
            get { return m_selectedJobID; }
        }

        private void VerifyChoice()
        {
            // Guards OK and double-click when no entry is selected; the notice is shown and the
            // form stays open.
            if (listBox_selectedJobs.SelectedItem == null)
            {
                MessageBox.Show(this, Properties.Resources.SelectJob,
                    "Selection", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }
            // Reads the ID from the selected item at the moment of confirmation, so a change of
            // selection after construction replaces the preselected ID.
            m_selectedJobID = ((DisplayItem<int>)listBox_selectedJobs.SelectedItem).Value;
            DialogResult = DialogResult.OK;
            this.Close();
        }

        private void button_Okay_Click(object sender, System.EventArgs e)
        {
            VerifyChoice();
        }

        private void listBox_selectedJobs_DoubleClick(object sender, System.EventArgs e)
        {
            VerifyChoice();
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(promptSelectedJobs));
            this.listBox_selectedJobs = new System.Windows.Forms.ListBox();
            this.label1 = new System.Windows.Forms.Label();
            this.button_Okay = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // listBox_selectedJobs
            // 
            this.listBox_selectedJobs.FormattingEnabled = true;
            resources.ApplyResources(this.listBox_selectedJobs, "listBox_selectedJobs");
            this.listBox_selectedJobs.Name = "listBox_selectedJobs";
            this.listBox_selectedJobs.Sorted = true;
            this.listBox_selectedJobs.DoubleClick += new System.EventHandler(this.listBox_selectedJobs_DoubleClick);
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Name = "label1";
            // 
            // button_Okay
            // 
            resources.ApplyResources(this.button_Okay, "button_Okay");
            this.button_Okay.Name = "button_Okay";
            this.button_Okay.UseVisualStyleBackColor = true;
            this.button_Okay.Click += new System.EventHandler(this.button_Okay_Click);
            // 
            // promptSelectedJobs
            // 
            this.AcceptButton = this.button_Okay;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ControlBox = false;
            this.Controls.Add(this.button_Okay);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.listBox_selectedJobs);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "promptSelectedJobs";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
