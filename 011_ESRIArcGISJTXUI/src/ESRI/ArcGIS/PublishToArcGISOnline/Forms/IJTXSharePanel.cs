using System;
using System.Collections.Generic;
using System.Linq;
using System.Security;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.PublishToArcGISOnline.Forms
{
	/// <summary>
	/// A page of the share-package form: it checks what the user entered and writes it into the package description.
	/// </summary>
	public interface IJTXSharePanel
	{
		string PanelName { get; }
		void Activate();
		bool ValidateProperties();
		void UpdateDescription(PackageDescription description);
	}

	/// <summary>
	/// What is known of a workflow package: where it is saved and the item details it is shared with.
	/// </summary>
	public class PackageDescription
	{
		public string Path { get; set; } = "";
		public string PackageType { get; set; } = "";
		public string Name { get; set; } = "";
		public string Summary { get; set; } = "";
		public string Description { get; set; } = "";
		public string Tags { get; set; } = "";
		public string Credits { get; set; } = "";
		public string Constraints { get; set; } = "";
		/// <summary>The groups the package is shared with; "everyone" shares it with all.</summary>
		public List<string> Groups { get; set; } = new List<string>();

		/// <summary>
		/// The item details as the package stores them.
		/// </summary>
		public string GetItemInfo()
		{
			Func<string, string, string> e = (n, v) => "<" + n + ">" + SecurityElement.Escape(v ?? "") + "</" + n + ">";
			return "<ItemInfo>" + e("title", Name) + e("type", PackageType) + e("snippet", Summary) + e("description", Description) + e("tags", Tags)
				+ e("accessInformation", Credits) + e("licenseInfo", Constraints) + "</ItemInfo>";
		}
	}

	/// <summary>
	/// A share page of labelled text boxes.
	/// </summary>
	internal class SharePage : UserControl, IJTXSharePanel
	{
		private int m_y = 10;

		protected SharePage(string name)
		{
			PanelName = name;
		}

		protected T AddRow<T>(string label, T control, int height = 23) where T : Control
		{
			Controls.Add(new Label { Text = label, Location = new System.Drawing.Point(10, m_y), AutoSize = true });
			control.Location = new System.Drawing.Point(10, m_y + 18);
			control.Size = new System.Drawing.Size(380, height);
			control.Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top;
			if (control.Name.Length == 0)
				control.Name = "txt" + Controls.Count;
			Controls.Add(control);
			m_y += height + 26;
			return control;
		}

		public string PanelName { get; private set; }
		public void Activate() { Visible = true; BringToFront(); }
		public virtual bool ValidateProperties() { return true; }
		public virtual void UpdateDescription(PackageDescription description) { }
	}

	/// <summary>
	/// Where the package is saved, and whether it is also shared to the portal.
	/// </summary>
	internal class PackageControl : SharePage
	{
		public delegate void OnShareTypeChangedHandler(bool bUpload);
		public event OnShareTypeChangedHandler OnShareTypeChanged;

		private readonly TextBox m_path;
		private readonly CheckBox m_upload;

		public PackageControl(string strName) : base(Resources.SharingPanelWorkflowPackage)
		{
			m_path = AddRow(Resources.SaveAs, new TextBox { Text = System.IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), strName + ".wpk") });
			m_upload = AddRow("", new CheckBox { Text = Resources.SharePackageToPortal, Checked = true });
			m_upload.CheckedChanged += (s, e) => OnShareTypeChanged?.Invoke(m_upload.Checked);
		}

		public override bool ValidateProperties() { return m_path.Text.Trim().Length > 0; }

		public override void UpdateDescription(PackageDescription description)
		{
			description.Path = m_path.Text.Trim();
		}
	}

	/// <summary>
	/// The item details: summary, tags, description, credits and use constraints.
	/// </summary>
	internal class ItemDetailsControl : SharePage
	{
		private readonly TextBox m_summary, m_tags, m_description, m_credits, m_constraints;

		public ItemDetailsControl() : base(Resources.ItemDescription)
		{
			m_summary = AddRow(Resources.ItemSummary, new TextBox { Name = "txtSummary" });
			m_tags = AddRow(Resources.ItemTags, new TextBox { Name = "txtTags" });
			m_description = AddRow(Resources.ItemDescription, new TextBox { Multiline = true }, 60);
			m_credits = AddRow(Resources.ItemCredits, new TextBox());
			m_constraints = AddRow(Resources.ItemConstraints, new TextBox());
		}

		/// <summary>
		/// A summary and tags are required.
		/// </summary>
		public override bool ValidateProperties() { return m_summary.Text.Trim().Length > 0 && m_tags.Text.Trim().Length > 0; }

		public override void UpdateDescription(PackageDescription description)
		{
			description.Summary = m_summary.Text.Trim();
			description.Tags = m_tags.Text.Trim();
			description.Description = m_description.Text;
			description.Credits = m_credits.Text.Trim();
			description.Constraints = m_constraints.Text.Trim();
		}
	}

	/// <summary>
	/// Who the shared package is shown to: everyone, or the groups listed.
	/// </summary>
	internal class SharingControl : SharePage
	{
		private readonly CheckBox m_everyone;
		private readonly TextBox m_groups;

		public SharingControl() : base(Resources.Sharing)
		{
			m_everyone = AddRow("", new CheckBox { Text = Resources.ShareEveryone });
			m_groups = AddRow(Resources.ShareGroups, new TextBox());
		}

		public override void UpdateDescription(PackageDescription description)
		{
			description.Groups = m_groups.Text.Split(',').Select(g => g.Trim()).Where(g => g.Length > 0).ToList();
			if (m_everyone.Checked)
				description.Groups.Add("everyone");
		}
	}
}
