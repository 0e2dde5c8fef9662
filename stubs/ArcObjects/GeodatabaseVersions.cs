// Stand-in for the host's Geodatabase library: the versions of a geodatabase (GdbWorkspace in Geodatabase.cs), which
// the job's version dialogs list and find and the workflow core creates and deletes for a job. The data file's root
// element lists them in its attribute versions="OWNER.NAME:Access[:PARENT]|..." (Access: Public, Protected or Private).
using System;
using System.Linq;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geodatabase
{
    internal partial class GdbWorkspace : IVersionedWorkspace
    {
        private GdbVersion[] VersionList => ((string)Root.Attribute("versions") ?? "").Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries)
            .Select(v => new GdbVersion(this, v)).ToArray();
        public IEnumVersionInfo Versions => new GdbVersions(VersionList);

        public IVersion FindVersion(string name) { return Version(name) ?? throw new COMException("Version not found: " + name); }

        /// <summary>A version by its full name, or by its name alone where no owner is given (DEFAULT for sde.DEFAULT); null if none.</summary>
        internal GdbVersion Version(string name)
        {
            return VersionList.FirstOrDefault(v => v.VersionName.Equals(name, StringComparison.OrdinalIgnoreCase)
                || name.IndexOf('.') < 0 && v.VersionName.EndsWith("." + name, StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>A new version under the parent; its full name must be new.</summary>
        internal IVersion CreateVersion(string fullName, esriVersionAccess access, IVersion parent)
        {
            if (Version(fullName) != null)
                throw new COMException("Version already exists: " + fullName);
            Root.SetAttributeValue("versions", string.Join("|", VersionList.Select(v => v.Entry)
                .Concat(new[] { fullName + ":" + access.ToString().Substring("esriVersionAccess".Length) + ":" + parent.VersionName })));
            return FindVersion(fullName);
        }

        internal void DeleteVersion(string name)
        {
            IVersion version = FindVersion(name);
            Root.SetAttributeValue("versions", string.Join("|", VersionList.Where(v => v.VersionName != version.VersionName).Select(v => v.Entry)));
        }
    }

    /// <summary>One entry of the data file's version list.</summary>
    internal class GdbVersion : IVersion, IVersionInfo
    {
        private readonly GdbWorkspace m_ws;
        private readonly string m_parent;
        internal readonly string Entry;
        public GdbVersion(GdbWorkspace ws, string entry)
        {
            string[] parts = entry.Split(':');
            m_ws = ws;
            Entry = entry;
            VersionName = parts[0];
            Access = (esriVersionAccess)Enum.Parse(typeof(esriVersionAccess), "esriVersionAccess" + parts[1], true);
            m_parent = parts.Length > 2 ? parts[2] : null;
        }
        public string VersionName { get; }
        public esriVersionAccess Access { get; }
        public IVersionInfo VersionInfo => this;
        public bool HasParent() { return m_parent != null; }
        public IVersionInfo Parent => m_parent == null ? null : (IVersionInfo)m_ws.FindVersion(m_parent);
    }

    internal class GdbVersions : JTX.JTXList<IVersionInfo>, IEnumVersionInfo { public GdbVersions(GdbVersion[] versions) : base(versions) { } }
}
