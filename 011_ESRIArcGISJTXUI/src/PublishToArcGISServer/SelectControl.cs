using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.PublishToArcGISServer;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// First page of the publish wizard: publish a new service, save a service definition file, or overwrite a service.
	/// </summary>
	internal class SelectControl : PublishPropertyPage
	{
		private readonly RadioButton[] m_choices;

		public SelectControl() : base(Properties.Resources.ServiceEditorPanelGeneral)
		{
			m_choices = new[] { new RadioButton { Text = Properties.Resources.PublishService, Checked = true }, new RadioButton { Text = Properties.Resources.SaveServiceDefinition },
				new RadioButton { Text = Properties.Resources.ServiceDefinitionOverwriteControl } };
			for (int i = 0; i < m_choices.Length; i++)
			{
				m_choices[i].Location = new System.Drawing.Point(10, 10 + 28 * i);
				m_choices[i].Width = 380;
				Controls.Add(m_choices[i]);
			}
		}

		public override void SetProperties(IPropertySet ipServerProps)
		{
			ipServerProps.SetProperty(Constants.PUBLISH_SERVICE_DEF_TYPE, m_choices[1].Checked ? esriJTXServiceDefinitionType.esriJTXLocalFile
				: m_choices[2].Checked ? esriJTXServiceDefinitionType.esriJTXOverwriteService : esriJTXServiceDefinitionType.esriJTXUpload);
		}
	}

	/// <summary>
	/// The server connection and the name of the new service.
	/// </summary>
	internal class PublishDetailsControl : PublishPropertyPage
	{
		private readonly ComboBox m_servers;

		public PublishDetailsControl(IJTXDatabase ipDatabase) : base(Properties.Resources.ServiceEditorPanelGeneral)
		{
			m_servers = AddRow(Properties.Resources.ServiceServer, new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList });
			AddField(Properties.Resources.ServiceName, Constants.PUBLISH_SERVICE_NAME);
			HelperFunctions.PopulateServers(m_servers);
			// The first entry adds a server connection, as New... does on the overwrite page.
			m_servers.SelectionChangeCommitted += (s, e) => { if (m_servers.SelectedIndex == 0) HelperFunctions.CreateNewServer(m_servers); };
		}

		public override bool ValidateProperties()
		{
			return m_servers.SelectedIndex > 0 && base.ValidateProperties();
		}

		public override void SetProperties(IPropertySet ipServerProps)
		{
			base.SetProperties(ipServerProps);
			ipServerProps.SetProperty(Constants.PUBLISH_SERVICE_CONN_NAME, ((GISServerConnection)m_servers.SelectedItem).ServerConnection);
		}
	}

	/// <summary>
	/// The server folder the new service goes to, empty for the root.
	/// </summary>
	internal class PublishFolderDetailsControl : PublishPropertyPage
	{
		public PublishFolderDetailsControl() : base(Properties.Resources.ServiceEditorPanelGeneral)
		{
			AddField(Properties.Resources.ServiceFolder, Constants.PUBLISH_SERVICE_FOLDER);
		}

		/// <summary>
		/// An empty folder is the server's root folder.
		/// </summary>
		public override bool ValidateProperties()
		{
			return true;
		}
	}

	/// <summary>
	/// The name of the service whose definition is saved.
	/// </summary>
	internal class SaveServiceDefinitionControl : PublishPropertyPage
	{
		public SaveServiceDefinitionControl() : base(Properties.Resources.ServiceEditorPanelGeneral)
		{
			AddField(Properties.Resources.ServiceName, Constants.PUBLISH_SERVICE_NAME);
		}
	}

	/// <summary>
	/// The folder the service definition file is saved in.
	/// </summary>
	internal class SaveServiceLocationControl : PublishPropertyPage
	{
		public SaveServiceLocationControl() : base(Properties.Resources.ServiceEditorPanelGeneral)
		{
			AddField(Properties.Resources.ServiceDefinitionLocation, Constants.PUBLISH_SERVICE_SD_LOCATION);
		}
	}
}
