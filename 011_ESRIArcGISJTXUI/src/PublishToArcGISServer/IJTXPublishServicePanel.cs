using System;
using System.Collections.Generic;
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
	public enum esriPublishServerType { esriServerTypeUnknown, esriServerTypeArcObjects, esriServerTypeSpatialDataServer }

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
	/// capabilities, area of interest, parameters, pooling). OK gathers them into the service's property set.
	/// </summary>
	public class WorkflowManagerServiceEditor2 : Form
	{
		private readonly List<IJTXPublishServicePanel> m_pages = new List<IJTXPublishServicePanel>();
		private readonly TabControl m_tabs = new TabControl { Dock = DockStyle.Fill };
		private readonly TabPage m_aoiPage;

		public WorkflowManagerServiceEditor2(IJTXDatabase ipDatabase, string strServiceName, string strServiceFolder, string strPathToSD,
			IAGSServerConnectionName ipServerName, esriJTXServiceDefinitionType eType, IWin32Window parent)
		{
			Text = strServiceName;
			ClientSize = new System.Drawing.Size(520, 460);
			Panel body = new Panel { Dock = DockStyle.Fill };
			body.Controls.Add(m_tabs);
			Controls.Add(body);
			AOICapabilitiesControl aoi = new AOICapabilitiesControl { ServiceFolder = strServiceFolder };
			foreach (IJTXPublishServicePanel page in new IJTXPublishServicePanel[] { new GeneralProperties(), new CapabilitiesControl(), aoi, new ParametersControl(), new PoolingControl() })
			{
				page.Attach(ipDatabase, strServiceName, ipServerName);
				TabPage tab = new TabPage(page.PanelName);
				((Control)page).Dock = DockStyle.Fill;
				tab.Controls.Add((Control)page);
				m_tabs.TabPages.Add(tab);
				m_pages.Add(page);
			}
			m_aoiPage = m_tabs.TabPages[2];
			ServiceProperties = new PropertySetClass();
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_NAME, strServiceName);
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_FOLDER, strServiceFolder);
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_SD_LOCATION, strPathToSD);
			ServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_DEF_TYPE, eType);
			Panel buttons = new Panel { Dock = DockStyle.Bottom, Height = 36 };
			Button ok = new Button { Text = Properties.Resources.OK, Location = new System.Drawing.Point(350, 6) };
			Button cancel = new Button { Text = Properties.Resources.Cancel, Location = new System.Drawing.Point(435, 6), DialogResult = DialogResult.Cancel };
			ok.Click += (s, e) =>
			{
				foreach (IJTXPublishServicePanel page in m_pages)
				{
					if (!page.ValidateProperties())
						return;
					page.SetProperties(ServiceProperties);
				}
				DialogResult = DialogResult.OK;
			};
			buttons.Controls.Add(ok);
			buttons.Controls.Add(cancel);
			Controls.Add(buttons);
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
			if (bShow && !m_tabs.TabPages.Contains(m_aoiPage))
				m_tabs.TabPages.Insert(2, m_aoiPage);
			else if (!bShow)
				m_tabs.TabPages.Remove(m_aoiPage);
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
