/*
 * A job's attachment list with a button bar for add, delete, open and save-as. This base class
 * only keeps the list rows; storing, opening and saving are left to subclasses through its virtual
 * hooks. Adding puts a row in the list and then passes the path, storage type and row to
 * AddAttachmentToJob. Deleting raises OnDeletingJobAttachment for each selected row before
 * removing it.
 */
using System;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using Infragistics.Win.UltraWinListView;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Which kinds of attachment the add menu offers.
	/// </summary>
	public enum AttachmentFormMode { EmbeddedOnly, AllAttachmentTypes }

	/// <summary>
	/// Carries the row about to be removed, so a handler can still read its path and storage type.
	/// </summary>
	public class DeletingJobAttachmentArgs : EventArgs
	{
		public DeletingJobAttachmentArgs(UltraListViewItem item) { ListViewItem = item; }
		public UltraListViewItem ListViewItem { get; private set; }
	}

	/// <summary>
	/// The attachments of a job: a list with add (embedded file, link to a file, URL), delete, open and save-as.
	/// Subclasses store the changes on the job.
	/// </summary>
	public class JobAttachmentsControl : UserControl
	{
		protected IJTXApplication m_ipApplication;
		/// <summary>
		/// The default add and delete checks return this flag, so until it is set true both are
		/// refused.
		/// </summary>
		protected bool m_bCanManageAttachments;
		protected UltraListView listView_attachments = new UltraListView { Dock = DockStyle.Fill };
		protected Button button_addAttachment = new Button(), button_deleteAttachment = new Button(), button_open = new Button(), button_saveAs = new Button();
		protected OpenFileDialog openFileDialog = new OpenFileDialog { RestoreDirectory = true };
		protected SaveFileDialog saveFileDialog = new SaveFileDialog { RestoreDirectory = true };
		private readonly ContextMenuStrip m_addMenu = new ContextMenuStrip();

		public event EventHandler<DeletingJobAttachmentArgs> OnDeletingJobAttachment;

		public JobAttachmentsControl()
		{
			FlowLayoutPanel bar = new FlowLayoutPanel { Dock = DockStyle.Top, Height = 32 };
			foreach (var b in new[] { Tuple.Create(button_addAttachment, Properties.Resources.Add), Tuple.Create(button_deleteAttachment, Properties.Resources.Delete),
				Tuple.Create(button_open, Properties.Resources.Open), Tuple.Create(button_saveAs, Properties.Resources.SaveAs) })
			{
				b.Item1.Text = b.Item2;
				// Every button starts disabled and nothing in this class enables one; the
				// listView_attachments_ItemSelectionChanged override is where a subclass can react
				// to selection.
				b.Item1.Enabled = false;
				bar.Controls.Add(b.Item1);
			}
			// Sub-item 0 (key "Path") holds the full path or URL and sub-item 1 the
			// FileStorageTypeDisplay; CanSaveAllAttachments reads index 1, so this column order
			// matters.
			listView_attachments.SubItemColumns.Add(new UltraListViewSubItemColumn("Path") { Text = Properties.Resources.Attachment, Width = 200 });
			listView_attachments.SubItemColumns.Add(new UltraListViewSubItemColumn { Text = Properties.Resources.AttachmentsPanelStorageCol, Width = 80 });
			listView_attachments.ItemSelectionChanged += listView_attachments_ItemSelectionChanged;
			listView_attachments.ItemDoubleClick += (s, e) => OpenSelectedAttachments();
			Controls.Add(listView_attachments);
			Controls.Add(bar);
			m_addMenu.Items.Add(Properties.Resources.InDB, null, (s, e) => AddFile(jtxFileStorageType.jtxFileStorageTypeBlob));
			m_addMenu.Items.Add(Properties.Resources.AsLink, null, (s, e) => AddFile(jtxFileStorageType.jtxFileStorageTypeLink));
			m_addMenu.Items.Add(Properties.Resources.AsURL, null, (s, e) => AddURL());
			button_addAttachment.Click += (s, e) =>
			{
				// In EmbeddedOnly mode the click goes straight to the file dialog for a blob;
				// otherwise the three-item menu opens just below the button.
				if (AttachMode == AttachmentFormMode.EmbeddedOnly)
					AddFile(jtxFileStorageType.jtxFileStorageTypeBlob);
				else
					m_addMenu.Show(button_addAttachment, new Point(0, button_addAttachment.Height));
			};
			button_deleteAttachment.Click += (s, e) => DeleteSelectedAttachments();
			button_open.Click += (s, e) => OpenSelectedAttachments();
			button_saveAs.Click += button_saveAs_Click;
		}

		public AttachmentFormMode AttachMode { get; set; }

		private void AddFile(jtxFileStorageType eType)
		{
			// The permission check runs first, so the dialog is not shown at all when adding is
			// refused.
			if (CanAddAttachmentToJob() && openFileDialog.ShowDialog(this) == DialogResult.OK)
				Add(openFileDialog.FileName, eType);
		}

		private void AddURL()
		{
			using (Form prompt = new Form())
			{
				DialogLayout.Begin(prompt, Properties.Resources.AsURL);
				TextBox url = DialogLayout.Row(prompt, "URL", new TextBox());
				DialogLayout.Buttons(prompt, () => url.Text.Trim().Length > 0);
				// The prompt is only shown once the permission check passes, and the URL is
				// trimmed here as in the non-empty test handed to the buttons.
				if (CanAddAttachmentToJob() && prompt.ShowDialog(this) == DialogResult.OK)
					Add(url.Text.Trim(), jtxFileStorageType.jtxFileStorageTypeURL);
			}
		}

		private void Add(string strFile, jtxFileStorageType eType)
		{
			// A URL row shows the whole value and a file row only its name, e.g. C:\maps\plan.pdf
			// shows as plan.pdf while the full path stays in sub-item 0.
			UltraListViewItem item = new UltraListViewItem(eType == jtxFileStorageType.jtxFileStorageTypeURL ? strFile : Path.GetFileName(strFile),
				new object[] { strFile, new FileStorageTypeDisplay(eType) });
			listView_attachments.Items.Add(item);
			AddAttachmentToJob(strFile, eType, item);
		}

		private void DeleteSelectedAttachments()
		{
			if (!CanDeleteAttachments() || MessageBox.Show(this, Properties.Resources.ConfirmDeletion, Properties.Resources.Delete, MessageBoxButtons.YesNo) != DialogResult.Yes)
				return;
			// Walked from the end so that, if removing a row also drops it from SelectedItems, the
			// indices still to visit stay valid; the event fires while the row is still in the
			// list.
			for (int i = listView_attachments.SelectedItems.Count - 1; i >= 0; i--)
			{
				UltraListViewItem item = listView_attachments.SelectedItems[i];
				OnDeletingJobAttachment?.Invoke(this, new DeletingJobAttachmentArgs(item));
				listView_attachments.Items.Remove(item);
			}
		}

		/// <summary>
		/// A URL cannot be saved as a file.
		/// </summary>
		protected bool CanSaveAllAttachments(UltraListViewSelectedItemsCollection items)
		{
			// Any URL row makes the selection unsaveable; otherwise the result is whether anything
			// is selected, so a blob plus a link gives true, a blob plus a URL false, and no
			// selection false.
			for (int i = 0; i < items.Count; i++)
				if ((items[i].SubItems[1].Value as FileStorageTypeDisplay)?.FileStorageType == jtxFileStorageType.jtxFileStorageTypeURL)
					return false;
			return items.Count > 0;
		}

		protected virtual void AddAttachmentToJob(string strFile, jtxFileStorageType eStorageType, UltraListViewItem listViewItem) { }
		protected virtual void OpenSelectedAttachments() { }
		protected virtual void listView_attachments_ItemSelectionChanged(object sender, ItemSelectionChangedEventArgs e) { }
		protected virtual bool CanAddAttachmentToJob() { return m_bCanManageAttachments; }
		protected virtual bool CanDeleteAttachments() { return m_bCanManageAttachments; }
		protected virtual void button_saveAs_Click(object sender, EventArgs e) { }
		protected virtual void menuItem_saveAs_Click(object sender, EventArgs e) { }
	}
}
