/*
 * Shows a modal dialog that asks one question and lets the user pick an answer from a drop-down
 * list, with an optional free-text note. ShowQuestion parses a pipe-separated question string into
 * the label text, window title and note flag, and fills the combo box with Option items built from
 * TextUtilities.ParseQAResponseStream. It then blocks on ShowDialog. It hands back the chosen key,
 * its integer value through pResponse and the note text through pNote. Response and ResponseValue
 * keep their defaults unless OK is clicked with an item selected.
 */
using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace JTXDesktopSteps
{
    [Guid("99FBDC06-12C0-4223-9B34-1D1C517D8059")]
	public class AskQuestionDDForm : Form, ESRI.ArcGIS.JTX.IJTXQuestionStepDropDownForm
	{
        #region private members
        private Label label_question;
		private ComboBox cboOptions;
		private Button cmdOK;
		private FlowLayoutPanel flowLayoutPanel1;
        private Panel pnlNote;
        private TextBox txtNote;
        private Label label1;

        /// <summary>
        /// These defaults, -1 and "", are what ShowQuestion returns when OK never records a choice.
        /// </summary>
        private int m_response = -1;
        private string m_responseValue = "";
        private bool isResizing = false;
		private System.ComponentModel.IContainer components = null;
        #endregion

        public AskQuestionDDForm()
        {
            InitializeComponent();
        }

		public string Question
		{
			set
			{
				ParseQuestion(value);
			}
		}

		public string Responses
		{
			set
			{
				ParseReponses(value);
			}
		}

		public int Response
		{
			get
			{
				return m_response;
			}
		}

		public string ResponseValue
		{
			get
			{
				return m_responseValue;
			}
		}

		private void ParseQuestion(string strQuestion)
		{
			// arrz[1] is read unconditionally, so a string without '|' throws
			// IndexOutOfRangeException. For example, "Continue?|Confirm" sets the label to
			// "Continue?" and the title to "Confirm", and hides the note because there is no
			// fourth part.
			string[] arrz = strQuestion.Split('|');
            label_question.Text = arrz[0];
            // The form grows by the height delta ResizeLabel returns for the wrapped question
            // label.
            int deltaHeight = AskQuestionHelper.ResizeLabel(label_question);
            this.Height += deltaHeight;

			this.Text = arrz[1];
            if (arrz.Length < 4 || arrz[3] != "note")
            {
                pnlNote.Visible = false;
                int oldNoteHeight = pnlNote.Height;
                pnlNote.Height = 0;
                this.Height -= oldNoteHeight; // without the note panel the form can become smaller
            }
        }

		private void ParseReponses(string strResponses)
		{
            // Each key becomes the displayed text, and its integer value becomes Response when
            // that entry is chosen.
            Dictionary<string, int> responseDictionary = TextUtilities.ParseQAResponseStream(strResponses);

			int iButtonCnt = responseDictionary.Count;
            // Clearing first keeps repeated calls from piling up old entries.
            cboOptions.Items.Clear();
            // With an empty dictionary nothing is selected, so OK cannot close the dialog.
            foreach (var response in responseDictionary)
            {
                cboOptions.Items.Add(new Option(response.Key, response.Value));
                // set the index to 0 so we select the first item in the list
                cboOptions.SelectedIndex = 0;
            }
		}

		private void cmdOK_Click(object sender, System.EventArgs e)
		{
			// Without a selection the click is ignored and the dialog stays open.
			if (cboOptions.SelectedItem==null)
				return;
            Option selected = (Option)cboOptions.SelectedItem;

            // is the same as in AskQuestionForm button_Click
			m_response = selected.Value;
			m_responseValue = selected.Key;
            // Set the dialog result to OK and close the dialog window
            DialogResult = DialogResult.OK; 
            Close();
        }

		public string ShowQuestion(string stQuestion, string stResponses, out int pResponse, out string pNote)
		{
            // The question is parsed before the responses so the form height already reflects the
            // label and note panel.
            ParseQuestion(stQuestion);
            // Populate the combobox with questions and note from the Datamodel
			ParseReponses(stResponses);

            // Display the dialog and wait for the result
			ShowDialog();

            // Setting up variables and putting back the response and response values to the calling
            // function
			pResponse = Response;
			// The note text is returned whether or not the note panel was shown.
			pNote = txtNote.Text;
			string responseValue = ResponseValue;
			return responseValue;
		}

        private void flowLayoutPanel1_Resize(object sender, EventArgs e)
        {
            if (!isResizing)
            {
                try
                {
                    // This dialog has a label that wraps since the text can be long. To use the flowlayout
                    // we have to resize the label size since the label will starts at zero and it needs a
                    // new height. When the label has been resized the flowpanel will move the child control
                    // after the label.
                    int deltaHeight = AskQuestionHelper.ResizeLabel(label_question);
                    // Three extra pixels are added only when the label height changed. A delta of
                    // 15 grows the form by 18, and a delta of 0 leaves it unchanged.
                    this.Height = this.Height + deltaHeight + ((deltaHeight != 0) ? 3 : 0);
                }
                finally
                {
                    isResizing = false;
                }
            }
        }

		#region Windows Form Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if( disposing )
			{
				if (components != null) 
				{
					components.Dispose();
				}
			}
			base.Dispose( disposing );
		}

        // Setup the dialog
        #endregion
		private void InitializeComponent()
		{
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AskQuestionDDForm));
            this.label_question = new System.Windows.Forms.Label();
            this.cboOptions = new System.Windows.Forms.ComboBox();
            this.cmdOK = new System.Windows.Forms.Button();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.pnlNote = new System.Windows.Forms.Panel();
            this.txtNote = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.flowLayoutPanel1.SuspendLayout();
            this.pnlNote.SuspendLayout();
            this.SuspendLayout();
            // 
            // label_question
            // 
            resources.ApplyResources(this.label_question, "label_question");
            this.label_question.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label_question.Name = "label_question";
            // 
            // cboOptions
            // 
            this.cboOptions.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            this.cboOptions.FormattingEnabled = true;
            resources.ApplyResources(this.cboOptions, "cboOptions");
            this.cboOptions.Name = "cboOptions";
            // 
            // cmdOK
            // 
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.cmdOK.UseVisualStyleBackColor = true;
            this.cmdOK.Click += new System.EventHandler(this.cmdOK_Click);
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Controls.Add(this.label_question);
            this.flowLayoutPanel1.Controls.Add(this.cboOptions);
            this.flowLayoutPanel1.Controls.Add(this.pnlNote);
            this.flowLayoutPanel1.Controls.Add(this.cmdOK);
            resources.ApplyResources(this.flowLayoutPanel1, "flowLayoutPanel1");
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Resize += new System.EventHandler(this.flowLayoutPanel1_Resize);
            // 
            // pnlNote
            // 
            this.pnlNote.Controls.Add(this.txtNote);
            this.pnlNote.Controls.Add(this.label1);
            resources.ApplyResources(this.pnlNote, "pnlNote");
            this.pnlNote.Name = "pnlNote";
            // 
            // txtNote
            // 
            resources.ApplyResources(this.txtNote, "txtNote");
            this.txtNote.Name = "txtNote";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // AskQuestionDDForm
            // 
            this.AcceptButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ControlBox = false;
            this.Controls.Add(this.flowLayoutPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AskQuestionDDForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.flowLayoutPanel1.ResumeLayout(false);
            this.pnlNote.ResumeLayout(false);
            this.pnlNote.PerformLayout();
            this.ResumeLayout(false);

		}

        /// <summary>
        /// Pairs a response's text with its integer value. ToString returns the key so the combo
        /// box displays the response text.
        /// </summary>
        private class Option
        {
            private string m_key;
            private int m_value;

            public Option(string key, int value)
            {
                m_key = key;
                m_value = value;
            }

            public string Key
            {
                get { return m_key; }
            }

            public int Value
            {
                get { return m_value; }
            }

            public override string ToString()
            {
                return m_key;
            }
        }
	}
}
