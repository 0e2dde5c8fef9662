// Stand-in for a GIS server and the catalog's GIS Servers folder (a server cannot be had here). The folder holds the
// server connections of the connection folder (HKLM\Software\ESRI\WMX\10.8, value ConnPath): each <name>.ags is an XML
// file, <AGSConnection url="..."/>, that stands for the server and keeps the services published to it as its
// <Service> elements. New... (GxAddAGSConnection) adds a connection for the URL typed in. Nothing is sent anywhere.
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Server;

namespace ESRI.ArcGIS.Catalog
{
    /// <summary>The GIS Servers folder: the add-connection item, then a connection for each .ags file, read anew on each call.</summary>
    public class GxGISServersFolderClass : IGxObject, IGxObjectContainer, IGxGISServersFolder
    {
        public IName InternalObjectName => null;
        public object FullName => JTX.JTXDatabaseConnectionManagerClass.ConnectionDirectory;
        public string Name => "GIS Servers";
        public object ClassID => null;
        public void Refresh() { }

        public IEnumGxObject Children
        {
            get
            {
                List<IGxObject> items = new List<IGxObject> { new GxAddAGSConnection() };
                string dir = (string)FullName;
                if (dir.Length > 0 && Directory.Exists(dir))
                    items.AddRange(Directory.GetFiles(dir, "*.ags").OrderBy(f => f).Select(f => (IGxObject)new GxAGSConnection(f)));
                return new CatalogUI.GxFiles(items);
            }
        }
    }

    /// <summary>The folder's add-connection item: asks for the server's URL and adds a connection named after its host.</summary>
    public class GxAddAGSConnection : IGxObject, IGxObjectWizard
    {
        public IName InternalObjectName => null;
        public object FullName => Name;
        public string Name => "Add GIS Server";
        public object ClassID => new UIDClass { Value = "{11B2AC99-C0D3-4571-95DF-ED41FB4D7BCF}" };
        public void Refresh() { }

        public void Invoke(int hParent)
        {
            using (Form form = new Form { Text = Name, ClientSize = new Size(420, 76), FormBorderStyle = FormBorderStyle.FixedDialog, MinimizeBox = false, MaximizeBox = false, StartPosition = FormStartPosition.CenterParent })
            {
                TextBox url = new TextBox { Name = "txtURL", Location = new Point(90, 10), Width = 322 };
                Button ok = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(256, 44) };
                Button cancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(337, 44) };
                form.Controls.AddRange(new Control[] { new Label { Text = "Server URL", Location = new Point(8, 13), AutoSize = true }, url, ok, cancel });
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                Uri uri;
                if (form.ShowDialog() != DialogResult.OK || !Uri.TryCreate(url.Text.Trim(), UriKind.Absolute, out uri))
                    return;
                string dir = JTX.JTXDatabaseConnectionManagerClass.ConnectionDirectory, name = uri.Host;
                for (int i = 2; File.Exists(Path.Combine(dir, name + ".ags")); i++)
                    name = uri.Host + " (" + i + ")";
                new XElement("AGSConnection", new XAttribute("url", uri.ToString())).Save(Path.Combine(dir, name + ".ags"));
            }
        }
    }

    /// <summary>A server connection of the folder, named after its file.</summary>
    public class GxAGSConnection : IGxObject, IGxAGSConnection
    {
        public GxAGSConnection(string file) { FullName = file; }
        public IName InternalObjectName => null;
        public object FullName { get; }
        public string Name => Path.GetFileNameWithoutExtension((string)FullName);
        public object ClassID => null;
        public void Refresh() { }
        public IAGSServerConnectionName AGSServerConnectionName => new AGSServerConnectionNameClass((string)FullName);
    }
}

namespace ESRI.ArcGIS.GISClient
{
    /// <summary>The name of a server connection: its URL, an administrator's connection to a GIS server.</summary>
    public class AGSServerConnectionNameClass : IAGSServerConnectionName, IAGSServerConnectionName3, IName
    {
        private readonly string m_file;
        public AGSServerConnectionNameClass(string file) { m_file = file; }

        public IPropertySet ConnectionProperties
        {
            get
            {
                IPropertySet props = new PropertySetClass();
                props.SetProperty("URL", NameString);
                return props;
            }
        }
        public esriAGSConnectionMode ConnectionMode => esriAGSConnectionMode.esriAGSConnectionModeAdmin;
        public esriAGSServerType ServerType => esriAGSServerType.esriAGSServerTypeGISServer;
        public string NameString => (string)XElement.Load(m_file).Attribute("url");
        public object Open() { return new AGSServerConnectionClass(m_file); }
    }

    /// <summary>An open connection: the server's folders and services, and its administration, which adds and replaces services.</summary>
    public class AGSServerConnectionClass : IAGSServerConnection, IAGSServerConnection4, IAGSServerConnectionAdmin, IServerObjectAdmin
    {
        private readonly string m_file;
        public AGSServerConnectionClass(string file) { m_file = file; }

        private List<ServerObjectConfigurationClass> Services => XElement.Load(m_file).Elements("Service").Select(ServerObjectConfigurationClass.Read).ToList();

        private static string Folder(string serviceName) { int i = serviceName.LastIndexOf('/'); return i < 0 ? "" : serviceName.Substring(0, i); }

        /// <summary>The services of the folder ("" the root), named as the server names them ("folder/name").</summary>
        public IAGSEnumServerObjectName get_ServerObjectNamesEx(string folderName) { return new ServerItems(Services.Where(s => Folder(s.Name) == folderName)); }
        public IEnumBSTR GetFolders(object p0) { return new ServerItems(Services.Select(s => Folder(s.Name)).Where(f => f.Length > 0).Distinct()); }
        public IServerObjectAdmin ServerObjectAdmin => this;
        public IEnumServerDirectory GetServerDirectories() { return new ServerItems(new object[0]); }
        public IEnumServerObjectConfiguration GetConfigurations() { return new ServerItems(Services); }
        public IServerObjectConfiguration CreateConfiguration() { return new ServerObjectConfigurationClass(); }

        public void AddConfiguration(IServerObjectConfiguration config) { Save(config, false); }
        public void UpdateConfiguration(IServerObjectConfiguration config) { Save(config, true); }

        /// <summary>Writes the service into the connection's file: a new one, or in place of the one of its name and type.</summary>
        private void Save(IServerObjectConfiguration config, bool replace)
        {
            XElement server = XElement.Load(m_file);
            List<XElement> same = server.Elements("Service").Where(s => (string)s.Attribute("name") == config.Name && (string)s.Attribute("type") == config.TypeName).ToList();
            if (replace != same.Count > 0)
                throw new InvalidOperationException((replace ? "The server has no service " : "The server already has a service ") + config.Name + ".");
            same.ForEach(s => s.Remove());
            server.Add(((ServerObjectConfigurationClass)config).Write());
            server.Save(m_file);
        }
    }

    /// <summary>The items that the server hands out one by one.</summary>
    internal class ServerItems : JTX.JTXList<object>, IAGSEnumServerObjectName, IEnumBSTR, IEnumServerDirectory, IEnumServerObjectConfiguration
    {
        public ServerItems(IEnumerable<object> items) : base(items) { }
        IAGSServerObjectName IAGSEnumServerObjectName.Next() { return (IAGSServerObjectName)Next(); }
        string IEnumBSTR.Next() { return (string)Next(); }
        IServerDirectory IEnumServerDirectory.Next() { return (IServerDirectory)Next(); }
        IServerObjectConfiguration IEnumServerObjectConfiguration.Next() { return (IServerObjectConfiguration)Next(); }
    }
}

namespace ESRI.ArcGIS.Server
{
    /// <summary>A service's configuration: its name ("folder/name"), type, pool, cluster and properties, kept as a Service element.</summary>
    public class ServerObjectConfigurationClass : IServerObjectConfiguration5, IAGSServerObjectName
    {
        public string Name { get; set; }
        public string TypeName { get; set; }
        public string Type => TypeName;
        public int MinInstances { get; set; }
        public int MaxInstances { get; set; }
        public int UsageTimeout { get; set; }
        public int WaitTimeout { get; set; }
        public int IdleTimeout { get; set; }
        public string TargetCluster { get; set; }
        public IPropertySet Properties { get; set; } = new PropertySetClass();

        internal XElement Write()
        {
            object names, values;
            Properties.GetAllProperties(out names, out values);
            return new XElement("Service", new XAttribute("name", Name), new XAttribute("type", TypeName), new XAttribute("cluster", TargetCluster ?? ""),
                new XAttribute("minInstances", MinInstances), new XAttribute("maxInstances", MaxInstances), new XAttribute("usageTimeout", UsageTimeout),
                new XAttribute("waitTimeout", WaitTimeout), new XAttribute("idleTimeout", IdleTimeout),
                ((object[])names).Select((n, i) => new XElement("Property", new XAttribute("name", n), new XAttribute("value", ((object[])values)[i]))));
        }

        internal static ServerObjectConfigurationClass Read(XElement e)
        {
            ServerObjectConfigurationClass config = new ServerObjectConfigurationClass
            {
                Name = (string)e.Attribute("name"), TypeName = (string)e.Attribute("type"), TargetCluster = (string)e.Attribute("cluster"),
                MinInstances = (int)e.Attribute("minInstances"), MaxInstances = (int)e.Attribute("maxInstances"), UsageTimeout = (int)e.Attribute("usageTimeout"),
                WaitTimeout = (int)e.Attribute("waitTimeout"), IdleTimeout = (int)e.Attribute("idleTimeout")
            };
            foreach (XElement p in e.Elements("Property"))
                config.Properties.SetProperty((string)p.Attribute("name"), (string)p.Attribute("value"));
            return config;
        }
    }
}
