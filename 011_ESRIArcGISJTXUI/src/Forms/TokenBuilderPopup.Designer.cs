using ESRI.ArcGIS.JTX;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	public class TokenBuilderPopup : Control, IJTXPopup
	{
		public event EventHandler ControlClosing;

		private int m_lastSelectedParser = -1;

		private IJTXDatabase m_pDB;

		private TextBox m_pTextBox;

		private Dictionary<ListViewItem, string> m_descriptions = new Dictionary<ListViewItem, string>();

		private IContainer components;

		private ListView lstTokens;

		private ColumnHeader clmTokens;

		private ToolTip toolTip;

		public TokenBuilderPopup(IJTXDatabase pDB, TextBox txtControl)
		{
			this.InitializeComponent();
			if (pDB == null || txtControl == null)
			{
				return;
			}
			this.m_pDB = pDB;
			this.m_pTextBox = txtControl;
			base.GotFocus += new EventHandler(this.TokenBuilderPopup_GotFocus);
			if (pDB != null && txtControl != null)
			{
				this.LoadParsers();
			}
		}

		private void TokenBuilderPopup_GotFocus(object sender, EventArgs e)
		{
			if (this.lstTokens.Items.Count > 0)
			{
				this.lstTokens.Items[0].Focused = true;
				this.lstTokens.Items[0].Selected = true;
				this.lstTokens.Focus();
			}
		}

		private void lstTokens_ItemMouseHover(object sender, ListViewItemMouseHoverEventArgs e)
		{
			ListViewItem item = e.Item;
			if (item == null)
			{
				return;
			}
			if (!this.m_descriptions.ContainsKey(item))
			{
				return;
			}
			Point point = this.lstTokens.PointToClient(Cursor.Position);
			Point point1 = new Point(point.X + 10, point.Y + 10);
			this.toolTip.Show(this.m_descriptions[item], this.lstTokens, point1);
		}

		private void lstTokens_KeyUp(object sender, KeyEventArgs e)
		{
			if (e.KeyCode == Keys.Return)
			{
				this.ItemSelected();
				return;
			}
			if (e.KeyCode == Keys.Back)
			{
				this.LoadParsers();
				return;
			}
			if (e.KeyCode == Keys.Right)
			{
				this.ItemSelected();
				return;
			}
			if (e.KeyCode == Keys.Left)
			{
				if (this.lstTokens.Items[0] != null && this.lstTokens.Items[0].Tag != null)
				{
					this.ControlClosing(this, new EventArgs());
					return;
				}
				this.LoadParsers();
				return;
			}
		}

		private void lstTokens_MouseClick(object sender, MouseEventArgs e)
		{
			this.ItemSelected();
		}

		private void LoadParsers()
		{
			IJTXTokenParserSet parsers = (new JTXTokenManagerClass()
			{
				Database = this.m_pDB
			}).Parsers;
			this.lstTokens.Items.Clear();
			this.m_descriptions.Clear();
			for (int i = 0; i < parsers.Count; i++)
			{
				IJTXTokenParser2 group = parsers[i] as IJTXTokenParser2;
				if (group != null)
				{
					this.lstTokens.Items.Add(group.Caption).Tag = group;
				}
			}
			if (this.m_lastSelectedParser >= 0 && this.m_lastSelectedParser < this.lstTokens.Items.Count)
			{
				this.lstTokens.Items[this.m_lastSelectedParser].Selected = true;
				this.lstTokens.Items[this.m_lastSelectedParser].Focused = true;
			}
		}

		private void ItemSelected()
		{
			this.toolTip.Hide(this.lstTokens);
			if (this.lstTokens.SelectedItems.Count <= 0)
			{
				return;
			}
			if (this.lstTokens.SelectedItems[0].Tag != null)
			{
				IJTXTokenParser2 tag = this.lstTokens.SelectedItems[0].Tag as IJTXTokenParser2;
				this.m_lastSelectedParser = this.lstTokens.SelectedIndices[0];
				this.lstTokens.Items.Clear();
				ListViewItem mLastSelectedParser = this.lstTokens.Items.Add(Properties.Resources.NavigateUp);
				this.m_descriptions.Clear();
				this.m_descriptions.Add(mLastSelectedParser, Properties.Resources.NavigateUp);
				string[] strArrays = null;
				string[] strArrays1 = null;
				tag.GetSupportedTokens2(this.m_pDB, out strArrays, out strArrays1);
				for (int i = 0; i < (int)strArrays.Length; i++)
				{
					ListViewItem listViewItem = this.lstTokens.Items.Add(strArrays[i]);
					if (i < (int)strArrays1.Length)
					{
						this.m_descriptions.Add(listViewItem, strArrays1[i]);
					}
				}
				return;
			}
			if (this.lstTokens.Items[0].Selected)
			{
				this.LoadParsers();
				return;
			}
			this.m_pTextBox.Paste(this.lstTokens.SelectedItems[0].Text);
			this.ControlClosing(this, new EventArgs());
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing && this.components != null)
			{
				this.components.Dispose();
			}
			base.Dispose(disposing);
		}

		private void InitializeComponent()
		{
			this.components = new Container();
			ComponentResourceManager componentResourceManager = new ComponentResourceManager(typeof(TokenBuilderPopup));
			this.lstTokens = new ListView();
			this.clmTokens = new ColumnHeader();
			this.toolTip = new System.Windows.Forms.ToolTip(this.components);
			base.SuspendLayout();
			this.lstTokens.Columns.AddRange(new ColumnHeader[] { this.clmTokens });
			componentResourceManager.ApplyResources(this.lstTokens, "lstTokens");
			this.lstTokens.HeaderStyle = ColumnHeaderStyle.None;
			this.lstTokens.MultiSelect = false;
			this.lstTokens.Name = "lstTokens";
			this.lstTokens.UseCompatibleStateImageBehavior = false;
			this.lstTokens.View = System.Windows.Forms.View.Details;
			this.lstTokens.ItemMouseHover += new ListViewItemMouseHoverEventHandler(this.lstTokens_ItemMouseHover);
			this.lstTokens.KeyUp += new KeyEventHandler(this.lstTokens_KeyUp);
			this.lstTokens.MouseClick += new MouseEventHandler(this.lstTokens_MouseClick);
			componentResourceManager.ApplyResources(this.clmTokens, "clmTokens");
			base.Controls.Add(this.lstTokens);
			componentResourceManager.ApplyResources(this, "$this");
			base.ResumeLayout(false);
		}
	}
}
