using System;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{

	/// <summary>
	/// Read-only text window that sizes itself to fit its text and adds scroll bars once the user
	/// shrinks it below that size.
	/// </summary>
	public class SimpleTextForm : System.Windows.Forms.Form
	{
		private System.ComponentModel.IContainer components;
		private System.Windows.Forms.TextBox textBox_text;

		private int m_height;
		private int m_width;

		public SimpleTextForm()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		#region Component Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose( bool disposing )
		{
			if ( disposing )
			{
				if (components != null) 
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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(SimpleTextForm));
    this.textBox_text = new System.Windows.Forms.TextBox();
    this.SuspendLayout();
    // 
    // textBox_text
    // 
    this.textBox_text.BackColor = System.Drawing.SystemColors.Window;
    this.textBox_text.BorderStyle = System.Windows.Forms.BorderStyle.None;
    resources.ApplyResources(this.textBox_text, "textBox_text");
    this.textBox_text.Name = "textBox_text";
    this.textBox_text.ReadOnly = true;
    // 
    // SimpleTextForm
    // 
    resources.ApplyResources(this, "$this");
    this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
    this.Controls.Add(this.textBox_text);
    this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow;
    this.MaximizeBox = false;
    this.MinimizeBox = false;
    this.Name = "SimpleTextForm";
    this.ShowIcon = false;
    this.ShowInTaskbar = false;
    this.Activated += new System.EventHandler(this.SimpleTextForm_Activated);
    this.ResizeEnd += new System.EventHandler(this.SimpleTextForm_ResizeEnd);
    this.ResumeLayout(false);
    this.PerformLayout();

		}
		#endregion

		#endregion

		public string FormTitle
		{
			set
			{
				this.Text = value;
			}
		}

		public string DisplayText
		{
			set
			{
				// Set the display text.
				this.textBox_text.Text = value;

				// Set the size of the text box based on the contents.
				Font textFont = textBox_text.Font;
				// An unbounded size keeps MeasureText from wrapping the longest line.
				Size modifiedSize = new Size(int.MaxValue, int.MaxValue);
				int txtLength = this.textBox_text.Text.Length;
				// The line of the last character plus one gives the line count.
				int numLines = this.textBox_text.GetLineFromCharIndex(txtLength) + 1;

				// Set the height of the text box based on the number of lines.
				this.m_height = TextRenderer.MeasureText(" ", textFont).Height * numLines + 20;

				int maxLength = 0;
				string maxLine = "";

				// Find the longest string and set the width of the box to that string.
				foreach (string line in textBox_text.Lines)
				{
					// The longest line is picked by character count, and only that line is
					// measured.
					if (line.Length > maxLength)
					{
						maxLength = line.Length;
						maxLine = line;
					}
				}

				// With empty text the empty line is measured, leaving about the 20-pixel margin.
				this.m_width = TextRenderer.MeasureText(maxLine, textFont, modifiedSize, TextFormatFlags.ExpandTabs).Width + 20;

				// Set the size.
				Size modifiedSize2 = new Size(this.m_width, this.m_height);
				this.textBox_text.Size = modifiedSize2;
				this.Size = modifiedSize2;
			}
		}

		private void SimpleTextForm_Activated(object sender, System.EventArgs e)
		{
			// Clears the selection so the text is not shown highlighted when the window activates.
			textBox_text.SelectionLength = 0;
		}

		private void SimpleTextForm_ResizeEnd(object sender, System.EventArgs e)
		{
			// Cleared first so scroll bars go away again after the window is enlarged.
			textBox_text.ScrollBars = System.Windows.Forms.ScrollBars.None;

			if (this.Height < m_height)
				textBox_text.ScrollBars = ScrollBars.Vertical;

			if (this.Width < m_width)
				textBox_text.ScrollBars = textBox_text.ScrollBars | ScrollBars.Horizontal;
		}
	}
}
