/*
 * Builds a fixed dialog with a question box and a multiline responses box. OK closes it only when
 * both are non-empty after trimming.
 */
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// Edits the question of a question step and its responses, one per line (kept separated by '|').
	/// </summary>
	internal class AskQuestionEditor : Form
	{
		private readonly TextBox m_question, m_responses;

		public AskQuestionEditor()
		{
			DialogLayout.Begin(this, Properties.Resources.StepTypeExecQuestion);
			m_question = DialogLayout.Row(this, Properties.Resources.StepTypeExecQuestion, new TextBox());
			m_responses = DialogLayout.Row(this, Properties.Resources.Responses, new TextBox { Multiline = true, ScrollBars = ScrollBars.Vertical, AcceptsReturn = true }, 100);
			DialogLayout.Buttons(this, () => Question.Length > 0 && Responses.Length > 0);
		}

		public string Question
		{
			get { return m_question.Text.Trim(); }
			set { m_question.Text = value; }
		}

		public string Responses
		{
			// Lines are joined with '|' and the outer '|' characters are trimmed, so trailing
			// blank lines drop: "Yes","No","" gives "Yes|No". An inner blank line stays, as in
			// "Yes||No".
			get { return string.Join("|", m_responses.Lines).Trim('|'); }
			set { m_responses.Lines = value.Split('|'); }
		}
	}
}
