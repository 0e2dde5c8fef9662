/*
 * Shows a query's SQL, titled with the query's name, in a read-only, multiline, word-wrapped text
 * box with a vertical scroll bar, so it can be read but not edited.
 */
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
	/// <summary>
	/// Shows the SQL statement of a query.
	/// </summary>
	internal class PreviewSQLForm : Form
	{
		public PreviewSQLForm(string queryName, string querySQL)
		{
			DialogLayout.Begin(this, queryName);
			DialogLayout.Row(this, null, new TextBox { Name = "textBox_sql", ReadOnly = true, Multiline = true, WordWrap = true, ScrollBars = ScrollBars.Vertical, Text = querySQL }, 160);
			DialogLayout.Buttons(this, null);
		}
	}
}
