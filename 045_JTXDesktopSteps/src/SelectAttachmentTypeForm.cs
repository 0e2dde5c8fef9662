/*
 * A fixed dialog that collects attachment paths or URLs into a list, together with one storage
 * choice. Entries come from the text box through Add, or from a multi-select file dialog through
 * Browse. The caller reads StorageType and Attachments after the dialog closes.
 */
using System;
using System.Linq;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;

using JTXDesktopSteps.Properties;

namespace JTXDesktopSteps
{
	/// <summary>
	/// Asks which files or URLs to attach to a job and how they are kept: stored in the database, as links or as
	/// URLs.
	/// </summary>
	public class SelectAttachmentTypeForm : Form
	{
		private RadioButton optInDB, optLink, optURL;
		private ListBox lstAttachments;
		private TextBox txtAttachment;

		public SelectAttachmentTypeForm()
		{
			Text = "Add Attachments";
			ClientSize = new System.Drawing.Size(400, 300);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = MinimizeBox = ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterScreen;
			// The three options share the form as their parent, so only one can be checked, and
			// stored-in-database is checked by default.
			optInDB = new RadioButton { Text = Resources.InDB, Checked = true, Location = new System.Drawing.Point(12, 10), Width = 370 };
			optLink = new RadioButton { Text = Resources.AsLink, Location = new System.Drawing.Point(12, 34), Width = 370 };
			optURL = new RadioButton { Text = Resources.AsURL, Location = new System.Drawing.Point(12, 58), Width = 370 };
			txtAttachment = new TextBox { Name = "txtAttachment", Location = new System.Drawing.Point(12, 90), Width = 200 };
			Button cmdAdd = new Button { Text = "Add", Location = new System.Drawing.Point(218, 89) };
			Button cmdBrowse = new Button { Text = "Browse...", Location = new System.Drawing.Point(300, 89) };
			lstAttachments = new ListBox { Name = "lstAttachments", Location = new System.Drawing.Point(12, 120), Size = new System.Drawing.Size(376, 134) };
			Button cmdOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new System.Drawing.Point(232, 264) };
			Button cmdCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(313, 264) };
			// Empty text is ignored, and the box is cleared either way; neither Add nor Browse
			// checks for duplicates.
			cmdAdd.Click += (s, e) => { if (txtAttachment.Text.Length > 0) lstAttachments.Items.Add(txtAttachment.Text); txtAttachment.Clear(); };
			cmdBrowse.Click += cmdBrowse_Click;
			Controls.AddRange(new Control[] { optInDB, optLink, optURL, txtAttachment, cmdAdd, cmdBrowse, lstAttachments, cmdOK, cmdCancel });
			AcceptButton = cmdOK;
			CancelButton = cmdCancel;
		}

		private void cmdBrowse_Click(object sender, EventArgs e)
		{
			using (OpenFileDialog dialog = new OpenFileDialog { Multiselect = true })
			{
				if (dialog.ShowDialog(this) == DialogResult.OK)
					lstAttachments.Items.AddRange(dialog.FileNames);
			}
		}

		public jtxFileStorageType StorageType
		{
			// URL is checked first, then link; anything else, including the default, means stored
			// in the database.
			get { return optURL.Checked ? jtxFileStorageType.jtxURL : optLink.Checked ? jtxFileStorageType.jtxFileLink : jtxFileStorageType.jtxStoreInDB; }
		}

		public string[] Attachments
		{
			// Both Add and Browse insert only strings, so the cast holds. Entries keep the order
			// they were added, and the array is empty when none were added.
			get { return lstAttachments.Items.Cast<string>().ToArray(); }
		}
	}
}
