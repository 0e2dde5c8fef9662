using System;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// Provides a control for viewing reports.
	/// </summary>
	public class ReportViewerControl : System.Windows.Forms.UserControl
	{
        private ESRI.ArcGIS.JTX.IJTXReport m_ipCurrentReport;

		private System.ComponentModel.IContainer components;
		private WebBrowser webBrowser_report;
		private LinkLabel linkLabel_exportReport;

		/// <summary>
		/// Creates a new instance of the report viewer control.
		/// </summary>
		public ReportViewerControl()
		{
			//
			// Required for Windows Form Designer support
			//
			InitializeComponent();
		}

		/// <summary>
		/// Sets a value indicating whether the report export link is displayed on the control.
		/// </summary>
		public bool ShowExportOption
		{
			set
			{
				if (value)
				{
					linkLabel_exportReport.Visible = true;
					webBrowser_report.Dock = DockStyle.None;
					// Undocked so Top can be set; the browser starts 10 pixels above the link's
					// bottom edge.
					webBrowser_report.Top = linkLabel_exportReport.Bottom - 10;
				}
				else
				{
					linkLabel_exportReport.Visible = false;
					webBrowser_report.Dock = DockStyle.Fill;
				}
			}
		}

		#region Private methods

		/// <summary>
		/// Gets the HTML text of the specified report.
		/// </summary>
		/// <param name="ipReport">The report to format into HTML.</param>
		private string GetFormattedReport(ESRI.ArcGIS.JTX.IJTXReport ipReport)
		{
			// Always returns some HTML: on failure, including a null report, an error page is
			// returned instead of an exception.
			string report = "";

			// Set the mouse to the wait cursor while the report is generatting.
			Cursor.Current = Cursors.WaitCursor;

			try
			{
				// Generate the current report.
				report = ipReport.GenerateFormattedReport();
			}
			catch (System.Exception se)
			{
				// The report failed. Display the message in the report viewer.
				report = string.Format("<HTML><BODY>{0}</BODY></HTML>", Resources.ErrorGeneratingReportHTML);

				// Attempt to log the issue to the system debug log.
				System.Diagnostics.Debug.WriteLine(se.ToString());
			}
			finally
			{
				// Reset the mouse to the default cursor.
				Cursor.Current = Cursors.Default;
			}

			return report;
		}

		/// <summary>
		/// Exports the current report into an HTML file.
		/// </summary>		
		private void ExportCurrentReport()
		{
			// Create the save dialog box.
			SaveFileDialog save = new SaveFileDialog();
            save.AddExtension = true;
			save.CheckPathExists = true;
            save.DefaultExt = "html";
			save.DereferenceLinks = true;
			// A null report gives an empty suggested file name.
			save.FileName = m_ipCurrentReport != null ? m_ipCurrentReport.Name : "";
			save.Filter = Resources.HTMLFilter;
			save.OverwritePrompt = true;
			save.Title = Resources.SaveReportTitle;
			save.RestoreDirectory = true;

			// If the OK button is clicked..
			if (save.ShowDialog(this) == DialogResult.OK)
			{
				// Get the current report.
				string html = GetFormattedReport(m_ipCurrentReport);

				// Write the contents of the current report to the specified file.
				string fileName = save.FileName;
				try
				{
					// false overwrites an existing file; OverwritePrompt has already asked the
					// user. Only IOException and UnauthorizedAccessException from the write are caught here.
					using (System.IO.TextWriter tw = new System.IO.StreamWriter(fileName, false))
					{
						tw.Write(html);
					}
				}
                catch (System.Exception e) when (e is System.IO.IOException || e is System.UnauthorizedAccessException)
				{
					// Error writing file.
					MessageBox.Show(this, e.Message, Resources.FileWriteError, MessageBoxButtons.OK, MessageBoxIcon.Hand);
				}
			}
		}

		#endregion

		#region Public properties

		/// <summary>
		/// Sets the report that is displayed within the viewer control
		/// </summary>
		public ESRI.ArcGIS.JTX.IJTXReport Report
		{
			set
			{
				m_ipCurrentReport = value;

				// Get the formatted report.
				string formattedReport = GetFormattedReport(m_ipCurrentReport);

				// Setting DocumentText is a navigation, which the designer's AllowNavigation =
				// false blocks after the first page. Once a document exists, later reports are
				// written into it instead.
				if (webBrowser_report.Document != null)
				{
					// Get the existing document and write the contents of the current report to it
					webBrowser_report.Document.OpenNew(true).Write(formattedReport);
				}
				else
				{
					// Set the document text to the content of the current report.
					webBrowser_report.DocumentText = formattedReport;
				}
			}
		}

		#endregion

		#region Event handlers

		private void linkLabel_exportReport_LinkClicked(object sender, LinkLabelLinkClickedEventArgs e)
		{
			// Open the save file dialog and export the current report as HTML.
			ExportCurrentReport();
		}

		#endregion

		#region Component Designer generated code
		/// <summary>
		/// Clean up any resources being used.
		/// </summary>
		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				if (components != null)
				{
					components.Dispose();
				}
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
			System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ReportViewerControl));
			this.webBrowser_report = new System.Windows.Forms.WebBrowser();
			this.linkLabel_exportReport = new System.Windows.Forms.LinkLabel();
			this.SuspendLayout();
			// 
			// webBrowser_report
			// 
			this.webBrowser_report.AllowNavigation = false;
			this.webBrowser_report.AllowWebBrowserDrop = false;
			resources.ApplyResources(this.webBrowser_report, "webBrowser_report");
			this.webBrowser_report.IsWebBrowserContextMenuEnabled = false;
			this.webBrowser_report.MinimumSize = new System.Drawing.Size(20, 20);
			this.webBrowser_report.Name = "webBrowser_report";
			this.webBrowser_report.WebBrowserShortcutsEnabled = false;
			// 
			// linkLabel_exportReport
			// 
			resources.ApplyResources(this.linkLabel_exportReport, "linkLabel_exportReport");
			this.linkLabel_exportReport.LinkColor = System.Drawing.Color.Blue;
			this.linkLabel_exportReport.Name = "linkLabel_exportReport";
			this.linkLabel_exportReport.TabStop = true;
			this.linkLabel_exportReport.VisitedLinkColor = System.Drawing.Color.Blue;
			this.linkLabel_exportReport.LinkClicked += new System.Windows.Forms.LinkLabelLinkClickedEventHandler(this.linkLabel_exportReport_LinkClicked);
			// 
			// ReportViewerControl
			// 
			resources.ApplyResources(this, "$this");
			this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
			this.BackColor = System.Drawing.SystemColors.Window;
			this.Controls.Add(this.linkLabel_exportReport);
			this.Controls.Add(this.webBrowser_report);
			this.Name = "ReportViewerControl";
			this.ResumeLayout(false);
			this.PerformLayout();

		}
		#endregion

		#endregion
	}
}
