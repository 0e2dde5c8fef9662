// Stand-in for the client of the workflow server's web service (JTXDesktopSteps.JTXServer, built into 045): the
// server cannot be had here, so every call fails as an unreachable server does.
using System;
using System.Net;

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

    /// <summary>The server's web service at Url; Timeout is in milliseconds.</summary>
    public class WMXSO_WMServer
    {
        public string Url { get; set; }
        public int Timeout { get; set; }

        private WebException Unreachable()
        {
            return new WebException("The workflow server at " + Url + " cannot be reached", WebExceptionStatus.ConnectFailure);
        }

        public string ExportDatabase(JTXCaller caller) { throw Unreachable(); }
        public string ExportDatabaseSince(DateTime since, JTXCaller caller) { throw Unreachable(); }
        public DateTime ImportDatabase(bool merge, string jxl, JTXCaller caller) { throw Unreachable(); }
        public int DeleteReplicationInfo(JTXCaller caller) { throw Unreachable(); }
        public JTXReplicationNode[] GetReplicationNodes(JTXCaller caller) { throw Unreachable(); }
        public int CleanupReplicationOutput(string outputFile, JTXCaller caller) { throw Unreachable(); }
    }
}
