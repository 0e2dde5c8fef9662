using System;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace JTXDesktopSteps
{
    /// <summary>
    /// Question dialog that offers one button per answer, three to a row, with an optional note.
    /// </summary>
    [Guid("E75E8EE7-3AEB-44c1-9935-DD99B0B9FFBC")]
    public class AskQuestionForm : Form, ESRI.ArcGIS.JTX.IJTXQuestionStepForm
	{
        #region private members
        private Label label_question;
        private Label label1;
        private TextBox txtNote;
        private Panel pnlNote;
		private FlowLayoutPanel flowLayoutPanel1;
        private Panel panel1;
        private FlowLayoutPanel flowLayoutPanel;

        private int m_response = -1;
        private string m_responseValue = "";
        private int m_buttonWidth = 100;
        private int m_buttonHeight = 23;
        private readonly int m_buttonsPerRow = 3;
        private bool isResizing = false;
        #endregion

		private System.ComponentModel.IContainer components = null;

        public AskQuestionForm()
        {
            InitializeComponent();

            // Scale the button size for the display. With a factor of 1.25 the default 100 x 23
            // becomes 125 x 29.
            float deviceScalingFactor = AskQuestionHelper.GetScalingFactor();
            m_buttonWidth = (int)Math.Ceiling(m_buttonWidth * deviceScalingFactor);
            m_buttonHeight = (int)Math.Ceiling(m_buttonHeight * deviceScalingFactor);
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
			string[] arrz = strQuestion.Split('|');

            label_question.Text = arrz[0];
            int deltaHeight = AskQuestionHelper.ResizeLabel(label_question);
            this.Height += deltaHeight;

            this.Text = arrz[1];
            // Unlike the drop-down form, the height is not reduced here. ParseReponses sets the
            // whole form size afterwards.
            if (arrz.Length < 4 || arrz[3] != "note")
            {
                pnlNote.Visible = false;
                pnlNote.Height = 0;
            }
        }

        private void ParseReponses(string strResponses)
		{
            // Buttons are only added, never removed, so each call appends another set.
            Dictionary<string, int> responseDictionary = TextUtilities.ParseQAResponseStream(strResponses);
            int iButtonCnt = responseDictionary.Count;

            SuspendLayout();
            flowLayoutPanel1.SuspendLayout();
            flowLayoutPanel.SuspendLayout();

            // Add a button for each response
            foreach (var response in responseDictionary)
                AddNewButton(response.Key, response.Value);

            // Get the height of all button rows
            int rows = (int)(Math.Ceiling((iButtonCnt / (double)m_buttonsPerRow)) * (m_buttonHeight + 5));
            // Fewer than three buttons make a narrower form. For example, 2 buttons give 2 * 110 +
            // 50 = 270, and 3 or more give 380.
            int buttonsInRow = iButtonCnt >= m_buttonsPerRow ? m_buttonsPerRow : iButtonCnt;
            // 50 allowence for the width of the panel and the form together
            int width = buttonsInRow * (m_buttonWidth + 10) + 50;
            // panel1.Top already includes the question label and note panel, so ParseQuestion must
            // run before this.
            Size = new System.Drawing.Size(width, panel1.Top + rows + (int)(60 * AskQuestionHelper.GetScalingFactor()));
            // The form can't be made smaller than this size
            this.MinimumSize = Size;

            panel1.Height = rows + 10;
            panel1.Width = width - (panel1.Margin.Left + panel1.Margin.Right);
            pnlNote.Width = width - (pnlNote.Margin.Left + pnlNote.Margin.Right);
            label_question.Width = width - (label_question.Margin.Left + label_question.Margin.Right);
            // Event will be called from the parent element and should not suspend the layout. After 
            // the event we apply the layout and resize the dialog.
            flowLayoutPanel.ResumeLayout(true);
            flowLayoutPanel1.ResumeLayout(true);
            ResumeLayout(true);
        }

        private void AddNewButton(string strText, int index)
        {
            Button btnAnswer = new Button();
            btnAnswer.Size = new System.Drawing.Size(m_buttonWidth, m_buttonHeight);
            btnAnswer.FlatStyle = FlatStyle.System;
            // The trailing space is removed again in button_Click. An answer that itself ends in
            // spaces comes back without them.
            btnAnswer.Text = strText + " ";
            // The tag holds the response number from the parsed responses and is unboxed as an int
            // on click.
            btnAnswer.Tag = index;
            btnAnswer.Click += new EventHandler(button_Click);
            flowLayoutPanel.Controls.Add(btnAnswer);
        }

        // is the same as in AskQuestionDDForm cmdOK_Click
        private void button_Click(object sender, EventArgs e)
        {
            Button btn = (sender as Button);
            // Only buttons from AddNewButton are wired to this handler, so the sender is always a
            // Button tagged with an int.
            m_response = (int)btn.Tag;
            m_responseValue = btn.Text.TrimEnd();
            // Set the dialog result to OK and close the dialog window
            DialogResult = DialogResult.OK;
            Close();
        }

        // Populate the buttons on the dailog window
        public string ShowQuestion(string strQuestion, string strResponses, out int pResponse, out string pNote)
        {
            // The question has to be parsed first, because the form size computed from the
            // responses depends on where panel1 sits.
            ParseQuestion(strQuestion);
            ParseReponses(strResponses);
            // Display the dialog and wait for the result
            ShowDialog();

            // Setting up variables and putting back the response and response values to the calling
            // function
            pResponse = Response;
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
                    this.Height += deltaHeight;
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(AskQuestionForm));
            this.label_question = new System.Windows.Forms.Label();
            this.label1 = new System.Windows.Forms.Label();
            this.txtNote = new System.Windows.Forms.TextBox();
            this.pnlNote = new System.Windows.Forms.Panel();
            this.flowLayoutPanel1 = new System.Windows.Forms.FlowLayoutPanel();
            this.panel1 = new System.Windows.Forms.Panel();
            this.flowLayoutPanel = new System.Windows.Forms.FlowLayoutPanel();
            this.pnlNote.SuspendLayout();
            this.flowLayoutPanel1.SuspendLayout();
            this.panel1.SuspendLayout();
            this.SuspendLayout();
            // 
            // label_question
            // 
            resources.ApplyResources(this.label_question, "label_question");
            this.label_question.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label_question.Name = "label_question";
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.Name = "label1";
            // 
            // txtNote
            // 
            resources.ApplyResources(this.txtNote, "txtNote");
            this.txtNote.Name = "txtNote";
            // 
            // pnlNote
            // 
            this.pnlNote.Controls.Add(this.txtNote);
            this.pnlNote.Controls.Add(this.label1);
            resources.ApplyResources(this.pnlNote, "pnlNote");
            this.pnlNote.Name = "pnlNote";
            // 
            // flowLayoutPanel1
            // 
            this.flowLayoutPanel1.Controls.Add(this.label_question);
            this.flowLayoutPanel1.Controls.Add(this.pnlNote);
            this.flowLayoutPanel1.Controls.Add(this.panel1);
            resources.ApplyResources(this.flowLayoutPanel1, "flowLayoutPanel1");
            this.flowLayoutPanel1.Name = "flowLayoutPanel1";
            this.flowLayoutPanel1.Resize += new System.EventHandler(this.flowLayoutPanel1_Resize);
            // 
            // panel1
            // 
            this.panel1.Controls.Add(this.flowLayoutPanel);
            resources.ApplyResources(this.panel1, "panel1");
            this.panel1.Name = "panel1";
            // 
            // flowLayoutPanel
            // 
            resources.ApplyResources(this.flowLayoutPanel, "flowLayoutPanel");
            this.flowLayoutPanel.Name = "flowLayoutPanel";
            // 
            // AskQuestionForm
            // 
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit;
            resources.ApplyResources(this, "$this");
            this.ControlBox = false;
            this.Controls.Add(this.flowLayoutPanel1);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "AskQuestionForm";
            this.ShowIcon = false;
            this.ShowInTaskbar = false;
            this.pnlNote.ResumeLayout(false);
            this.pnlNote.PerformLayout();
            this.flowLayoutPanel1.ResumeLayout(false);
            this.panel1.ResumeLayout(false);
            this.ResumeLayout(false);

		}
	}
}
