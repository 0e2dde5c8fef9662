using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Names a query folder: a new one under a parent folder (InitializeQueryContainer), or an existing one.
	/// </summary>
	public class promptQueryContainer : Form
	{
		private readonly TextBox m_name;
		private IJTXJobQueryContainer m_parent;

		public promptQueryContainer()
		{
			DialogLayout.Begin(this, Properties.Resources.QueryFolder);
			m_name = DialogLayout.Row(this, Properties.Resources.SpecifyQueryName, new TextBox());
			DialogLayout.Buttons(this, Accept);
		}

		/// <summary>
		/// The folder named here; null when a new folder was not created.
		/// </summary>
		public IJTXJobQueryContainer QueryContainer { get; set; }

		public void InitializeQueryContainer(IJTXJobQueryContainer ipParent)
		{
			m_parent = ipParent;
			QueryContainer = null;
		}

		/// <summary>
		/// Shows the folder's name without changing it.
		/// </summary>
		public void ViewContainer()
		{
			m_name.ReadOnly = true;
			ShowDialog();
		}

		protected override void OnLoad(System.EventArgs e)
		{
			base.OnLoad(e);
			if (QueryContainer != null)
				m_name.Text = QueryContainer.Name;
		}

		private bool Accept()
		{
			if (m_name.ReadOnly)
				return true;
			if (m_name.Text.Trim().Length == 0)
			{
				MessageBox.Show(this, Properties.Resources.SpecifyQueryName, Properties.Resources.InputError);
				return false;
			}
			IJTXJobQueryContainer ipSiblings = m_parent ?? QueryContainer?.Parent;
			if (ipSiblings != null)
				for (int i = 0; i < ipSiblings.SubContainers.Count; i++)
					if (ipSiblings.SubContainers[i].Name == m_name.Text.Trim() && ipSiblings.SubContainers[i].ID != (QueryContainer?.ID ?? -1))
					{
						MessageBox.Show(this, Properties.Resources.DuplicateQueryContainerName, Properties.Resources.ErrorDuplicateQueryContainer);
						return false;
					}
			if (QueryContainer == null)
				QueryContainer = m_parent.CreateSubContainer();
			QueryContainer.Name = m_name.Text.Trim();
			QueryContainer.Store();
			return true;
		}
	}
}
