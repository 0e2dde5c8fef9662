// Stand-in for the client of the workflow server's web service (JTXDesktopSteps.JTXServer, built into 045): the
// server cannot be had here, so a small replacement of it does its work on a database of this machine. The last
// segment of the server URL names a connection of the connection folder (http://<host>/<alias>, for example
// http://localhost/Sample); each call acts on that database through the workflow core stand-in. A URL that names no
// connection fails as an unreachable server does.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using ESRI.ArcGIS.JTX;

namespace JTXDesktopSteps.JTXServer
{
    /// <summary>Who calls the server.</summary>
    public class JTXCaller
    {
        public string Username { get; set; }
    }

    /// <summary>A replication node as the server describes it; LastSync is null for a node never synchronized.</summary>
    public class JTXReplicationNode
    {
        public int ID { get; set; }
        public string Name { get; set; }
        public string ServerURL { get; set; }
        public bool IsParent { get; set; }
        public bool IsConnected { get; set; }
        public DateTime? LastSync { get; set; }
    }

    /// <summary>The server's web service at Url; Timeout is in milliseconds (the calls here do not wait).</summary>
    public class WMXSO_WMServer
    {
        /// <summary>When the server last imported into each database (by data file).</summary>
        private static readonly Dictionary<string, DateTime> s_imported = new Dictionary<string, DateTime>();

        public string Url { get; set; }
        public int Timeout { get; set; }

        private WebException Unreachable()
        {
            return new WebException("The workflow server at " + Url + " cannot be reached", WebExceptionStatus.ConnectFailure);
        }

        /// <summary>The database of the connection that the URL's last segment names.</summary>
        private JTXDatabase Database()
        {
            string alias = Uri.TryCreate(Url, UriKind.Absolute, out Uri uri) ? Uri.UnescapeDataString(uri.Segments.Last().Trim('/')) : "";
            if (!new JTXDatabaseConnectionManagerClass().DatabaseNames.Contains(alias, StringComparer.OrdinalIgnoreCase))
                throw Unreachable();
            return (JTXDatabase)new JTXDatabaseManagerClass().GetDatabase(alias);
        }

        public string ExportDatabase(JTXCaller caller) { return Database().ExportConfiguration(); }

        /// <summary>
        /// The configuration when the database changed after the time given (its data file written or an import of this
        /// server), else an empty one: the stand-in keeps no time for each row.
        /// </summary>
        public string ExportDatabaseSince(DateTime since, JTXCaller caller)
        {
            JTXDatabase db = Database();
            DateTime changed = File.GetLastWriteTimeUtc(db.Store.FileName);
            lock (s_imported)
                if (s_imported.TryGetValue(db.Store.FileName, out DateTime imported) && imported > changed)
                    changed = imported;
            return changed > since.ToUniversalTime() ? db.ExportConfiguration() : "<JTX />";
        }

        /// <summary>Imports the configuration (after clearing the database's own unless merged), its conflicts resolved as they come; returns the time of the import.</summary>
        public DateTime ImportDatabase(bool merge, string jxl, JTXCaller caller)
        {
            JTXDatabase db = Database();
            IJTXXMLStreamReader reader = db.ReadXML(jxl, out bool cancel);
            for (int i = 0; i < reader.ImportConflicts.Count; i++)
                reader.ImportConflicts[i].Resolve();
            List<string> left = Enumerable.Range(0, reader.ImportConflicts.Count).Select(i => reader.ImportConflicts[i]).Where(c => !c.Resolved).Select(c => c.Description).ToList();
            if (left.Count > 0)
                throw new InvalidOperationException("The workflow server did not import: " + string.Join("; ", left));
            if (!merge)
                db.ClearDatabase();
            db.ImportXML(jxl, out cancel, reader);
            DateTime now = DateTime.UtcNow;
            lock (s_imported)
                s_imported[db.Store.FileName] = now;
            return now;
        }

        /// <summary>Deletes the database's replication nodes; returns 0.</summary>
        public int DeleteReplicationInfo(JTXCaller caller)
        {
            IJTXConfiguration3 config = (IJTXConfiguration3)Database().ConfigurationManager;
            IJTXReplicationNodeSet nodes = config.ReplicationNodes;
            for (int i = 0; i < nodes.Count; i++)
                config.DeleteReplicationNode(nodes[i].ID);
            return 0;
        }

        public JTXReplicationNode[] GetReplicationNodes(JTXCaller caller)
        {
            IJTXReplicationNodeSet nodes = ((IJTXConfiguration3)Database().ConfigurationManager).ReplicationNodes;
            return Enumerable.Range(0, nodes.Count).Select(i => nodes[i]).Select(n => new JTXReplicationNode
            {
                ID = n.ID, Name = n.Name, ServerURL = n.ServerURL, IsParent = n.IsParent, IsConnected = n.IsConnected,
                LastSync = n.LastSync == DateTime.MinValue ? (DateTime?)null : n.LastSync,
            }).ToArray();
        }

        /// <summary>Deletes the output file that a replication left on the server's machine (this one); returns 0.</summary>
        public int CleanupReplicationOutput(string outputFile, JTXCaller caller)
        {
            Database();
            File.Delete(outputFile);
            return 0;
        }
    }
}
