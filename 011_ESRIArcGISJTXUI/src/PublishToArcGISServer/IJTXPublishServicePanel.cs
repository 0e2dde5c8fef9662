using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.Server;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
	/// <summary>
	/// A page of the publish wizard or of the service editor: it shows the service's settings and writes them into the
	/// service's property set.
	/// </summary>
	public interface IJTXPublishServicePanel
	{
		void Attach(IJTXDatabase ipDB, string strServiceName, IAGSServerConnectionName ipServerConnectionName);
		bool ValidateProperties();
		string PanelName { get; }
		void SetProperties(IPropertySet ipServerProps);
	}

	/// <summary>
	/// A page that starts from the settings of the service being overwritten.
	/// </summary>
	public interface IJTXPublishServiceOverwritePanel
	{
		void Attach(IServerObjectConfiguration pExistingService);
	}

	/// <summary>
	/// The kinds of server a connection reaches.
	/// </summary>
	public enum esriPublishServerType { esriServerTypeUnknown, esriServerTypeArcObjects, esriServerTypeSpatialDataServer, esriServerTypeArcGISOnline }

	/// <summary>
	/// A server connection in the server list: its name, connection and kind.
	/// </summary>
	public class GISServerConnection
	{
		public GISServerConnection(string name, IAGSServerConnectionName connectionName, esriAGSServerType serverType)
		{
			ConnectionName = name;
			ServerConnection = connectionName;
			PublishServerType = serverType == esriAGSServerType.esriAGSServerTypeUnknown ? esriPublishServerType.esriServerTypeUnknown : esriPublishServerType.esriServerTypeArcObjects;
		}

		public string ConnectionName { get; private set; }
		public IAGSServerConnectionName ServerConnection { get; private set; }
		public esriPublishServerType PublishServerType { get; private set; }

		public override string ToString()
		{
			return ConnectionName;
		}
	}

	/// <summary>
	/// Edits the settings of the service that the publish wizard named: one page per group of settings (general,
	/// capabilities, area of interest, parameters, pooling), starting from the service's own settings when it is
	/// overwritten. OK gathers them into the service's property set and does the job of its kind: the service definition
	/// written to the chosen folder, the service published to the chosen server, or the service of its name there replaced.
	/// </summary>
	public class WorkflowManagerServiceEditor2 : Form
	{
		private readonly List<IJTXPublishServicePanel> m_pages = new List<IJTXPublishServicePanel>();
		private readonly ListBox m_list = new ListBox { Dock = DockStyle.Left, Width = 120, DisplayMember = "PanelName" };
		private readonly AOICapabilitiesControl m_aoiPage;
		private readonly IAGSServerConnectionName m_ipServerName;
		private readonly esriJTXServiceDefinitionType m_eType;

		public WorkflowManagerServiceEditor2(IJTXDatabase ipDatabase, string strServiceName, string strServiceFolder, string strPathToSD,
			IAGSServerConnectionName ipServerName, esriJTXServiceDefinitionType eType, IWin32Window parent)
		{
			m_ipServerName = ipServerName;
			m_eType = eType;
			Text = strServiceName;
			ClientSize = new System.Drawing.Size(690, 440);
			// Each page sits in the body, so that its Parent.Parent is this editor; the list on the left shows the one chosen.
			Panel body = new Panel { Dock = DockStyle.Fill };
			Controls.Add(body);
			Controls.Add(m_list);
			IServerObjectConfiguration existing = eType == esriJTXServiceDefinitionType.esriJTXOverwriteService ? HelperFunctions.GetExistingService(strServiceName, strServiceFolder, ipServerName) : null;
			AOICapabilitiesControl aoi = new AOICapabilitiesControl { ServiceFolder = strServiceFolder };
			foreach (IJTXPublishServicePanel page in new IJTXPublishServicePanel[] { new GeneralProperties(), new CapabilitiesControl(), aoi, new ParametersControl(), new PoolingControl() })
			{
				page.Attach(ipDatabase, strServiceName, ipServerName);
				if (existing != null && page is IJTXPublishServiceOverwritePanel)
					((IJTXPublishServiceOverwritePanel)page).Attach(existing);
				((Control)page).Dock = DockStyle.Fill;
				((Control)page).Visible = false;
				body.Controls.Add((Control)page);
				m_list.Items.Add(page);
				m_pages.Add(page);
			}
			m_aoiPage = aoi;
			m_list.SelectedIndexChanged += (s, e) => { foreach (Control page in body.Controls) page.Visible = page == m_list.SelectedItem; };
			ShoworHidePanel(false);
			m_list.SelectedIndex = 0;
			ServiceProperties = new PropertySetClass();
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_NAME, strServiceName);
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_FOLDER, strServiceFolder);
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_SD_LOCATION, strPathToSD);
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_DEF_TYPE, eType);
			Panel buttons = new Panel { Dock = DockStyle.Bottom, Height = 36 };
			Button ok = new Button { Text = Properties.Resources.OK, Location = new System.Drawing.Point(520, 6) };
			Button cancel = new Button { Text = Properties.Resources.Cancel, Location = new System.Drawing.Point(605, 6), DialogResult = DialogResult.Cancel };
			ok.Click += (s, e) =>
			{
				foreach (IJTXPublishServicePanel page in m_pages)
				{
					if (!page.ValidateProperties())
						return;
					page.SetProperties(ServiceProperties);
				}
				try
				{
					MessageBox.Show(this, Publish(), Text);
					DialogResult = DialogResult.OK;
				}
				catch (Exception ex)
				{
					MessageBox.Show(this, ex.Message, Properties.Resources.ServiceDefinitionError, MessageBoxButtons.OK, MessageBoxIcon.Error);
				}
			};
			buttons.Controls.Add(ok);
			buttons.Controls.Add(cancel);
			Controls.Add(buttons);
			AcceptButton = ok;
			CancelButton = cancel;
		}

		/// <summary>
		/// Does the job of the editor's kind with the settings gathered (those that are texts or flags) and says what was done.
		/// </summary>
		private string Publish()
		{
			string name = (string)ServiceProperties.GetProperty(Constants.PUBLISH_SERVICE_NAME);
			string folder = (string)ServiceProperties.GetProperty(Constants.PUBLISH_SERVICE_FOLDER);
			object names, values;
			ServiceProperties.GetAllProperties(out names, out values);
			var settings = ((object[])names).Select((n, i) => new { Key = (string)n, Value = ((object[])values)[i] }).Where(p => p.Value is string || p.Value is bool).ToList();
			if (m_eType == esriJTXServiceDefinitionType.esriJTXLocalFile)
			{
				string file = Path.Combine((string)ServiceProperties.GetProperty(Constants.PUBLISH_SERVICE_SD_LOCATION), name + ".sd");
				new XElement("ServiceDefinition", new XAttribute("type", Constants.JTXSO_TYPE_NAME),
					settings.Select(p => new XElement("Property", new XAttribute("name", p.Key), new XAttribute("value", p.Value)))).Save(file);
				return string.Format(Properties.Resources.ServiceDefinitionSaved, file);
			}

			IServerObjectAdmin admin = ((IAGSServerConnectionAdmin)((IName)m_ipServerName).Open()).ServerObjectAdmin;
			IServerObjectConfiguration5 config = (IServerObjectConfiguration5)admin.CreateConfiguration();
			config.Name = string.IsNullOrEmpty(folder) ? name : folder + "/" + name;
			config.TypeName = Constants.JTXSO_TYPE_NAME;
			config.TargetCluster = (string)ServiceProperties.GetProperty(Constants.JTXSO_SERVICE_CLUSTER);
			config.MinInstances = Convert.ToInt32(ServiceProperties.GetProperty(Constants.JTXSO_SERVICE_MININSTANCES));
			config.MaxInstances = Convert.ToInt32(ServiceProperties.GetProperty(Constants.JTXSO_SERVICE_MAXINSTANCES));
			config.UsageTimeout = Convert.ToInt32(ServiceProperties.GetProperty(Constants.JTXSO_SERVICE_USAGETIMEOUT));
			config.WaitTimeout = Convert.ToInt32(ServiceProperties.GetProperty(Constants.JTXSO_SERVICE_WAITTIMEOUT));
			config.IdleTimeout = Convert.ToInt32(ServiceProperties.GetProperty(Constants.JTXSO_SERVICE_IDLETIMEOUT));
			foreach (var p in settings)
				config.Properties.SetProperty(p.Key, p.Value);
			bool replace = m_eType == esriJTXServiceDefinitionType.esriJTXOverwriteService;
			if (replace)
				admin.UpdateConfiguration(config);
			else
				admin.AddConfiguration(config);
			return string.Format(replace ? Properties.Resources.ServiceReplaced : Properties.Resources.ServicePublished, config.Name, ((IName)m_ipServerName).NameString);
		}

		/// <summary>
		/// The settings gathered from the pages, handed on to whoever publishes or saves the service.
		/// </summary>
		public IPropertySet ServiceProperties { get; private set; }

		/// <summary>
		/// Shows the area-of-interest page only while the service offers AOI capabilities.
		/// </summary>
		public void ShoworHidePanel(bool bShow)
		{
			if (bShow && !m_list.Items.Contains(m_aoiPage))
				m_list.Items.Insert(2, m_aoiPage);
			else if (!bShow)
				m_list.Items.Remove(m_aoiPage);
		}
	}

	/// <summary>
	/// A wizard page of labelled text boxes, each written into the property set under its key.
	/// </summary>
	public class PublishPropertyPage : UserControl, IJTXPublishServicePanel
	{
		private readonly Dictionary<string, TextBox> m_fields = new Dictionary<string, TextBox>();
		protected IJTXDatabase m_ipDatabase;
		protected IAGSServerConnectionName m_ipServerName;
		private int m_y = 10;

		protected PublishPropertyPage(string panelName)
		{
			PanelName = panelName;
		}

		protected T AddRow<T>(string label, T control) where T : Control
		{
			Controls.Add(new Label { Text = label, Location = new System.Drawing.Point(10, m_y), AutoSize = true });
			control.Location = new System.Drawing.Point(10, m_y + 18);
			control.Width = 380;
			Controls.Add(control);
			m_y += 50;
			return control;
		}

		protected TextBox AddField(string label, string key)
		{
			return m_fields[key] = AddRow(label, new TextBox());
		}

		public string PanelName { get; private set; }

		public virtual void Attach(IJTXDatabase ipDB, string strServiceName, IAGSServerConnectionName ipServerConnectionName)
		{
			m_ipDatabase = ipDB;
			m_ipServerName = ipServerConnectionName;
			if (m_fields.ContainsKey(Constants.PUBLISH_SERVICE_NAME) && m_fields[Constants.PUBLISH_SERVICE_NAME].Text.Length == 0)
				m_fields[Constants.PUBLISH_SERVICE_NAME].Text = strServiceName;
		}

		public virtual bool ValidateProperties()
		{
			foreach (TextBox box in m_fields.Values)
				if (box.Text.Trim().Length == 0)
					return false;
			return true;
		}

		public virtual void SetProperties(IPropertySet ipServerProps)
		{
			foreach (KeyValuePair<string, TextBox> field in m_fields)
				ipServerProps.SetProperty(field.Key, field.Value.Text.Trim());
		}
	}
}
