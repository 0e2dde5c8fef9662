/*
 * Wraps a query filter control, bound to the job database passed to the constructor, in a
 * fixed-size dialog. The OK handler copies the control's SQL into WhereClause and then closes the
 * form by setting DialogResult.
 */
using System;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.QueryBuilder
{
    /// <summary>
    /// Builds the where clause of a job search with the query builder's filter grid; it stays null when the search
    /// is cancelled.
    /// </summary>
    public class FindJobForm : Form
    {
        private readonly QueryFilterControl queryFilterControl = new QueryFilterControl { Name = "queryFilterControl", Bounds = new Rectangle(10, 10, 480, 220) };

        public FindJobForm(IJTXDatabase database)
        {
            queryFilterControl.Database = database;
            // Strips accelerator ampersands and trailing periods from the shared caption, so a
            // caption such as "&Find..." shows as "Find" in the title bar.
            Text = Resources.CaptionFindJobs.Replace("&", "").TrimEnd('.');
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(500, 273);
            Button ok = new Button { Name = "ok", Text = Resources.OK, Bounds = new Rectangle(334, 240, 75, 23) };
            Button cancel = new Button { Name = "cancel", Text = Resources.Cancel, Bounds = new Rectangle(415, 240, 75, 23), DialogResult = DialogResult.Cancel };
            ok.Click += (sender, e) =>
            {
                // The SQL is read when OK is clicked, so it reflects the filter as last edited.
                WhereClause = queryFilterControl.SQL;
                DialogResult = DialogResult.OK;
            };
            Controls.AddRange(new Control[] { queryFilterControl, ok, cancel });
            AcceptButton = ok;
            CancelButton = cancel;
        }

        public string WhereClause { get; private set; }
    }
}
