using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

// The dialogs of import, packages and replication, with the members their callers use. The dialogs themselves are
// not written yet: each entry point throws NotImplementedException, which the calling command reports.
namespace ESRI.ArcGIS.JTXUI.Forms
{
    internal class ActiveDirectoryImportForm : Form
    {
        public DialogResult ShowDialog(IJTXDatabase database) { throw new NotImplementedException(); }
    }

    internal class frmReplicationCommandStatus : Form
    {
        public string TitleMessage { get; set; }
        public string Status { get; set; }
        public string Messages { get; set; }
        public new DialogResult ShowDialog() { throw new NotImplementedException(); }
    }
}

namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal class frmPackageCreated : Form
    {
        public frmPackageCreated(string packagePath) { }
        public new DialogResult ShowDialog(IWin32Window owner) { throw new NotImplementedException(); }
    }
}

namespace ESRI.ArcGIS.JTXUI
{
    internal class frmManageReplication2 : Form
    {
        public frmManageReplication2(IJTXDatabase database, IJTXConfigManagerApplication configApp) { }
        public new DialogResult ShowDialog(IWin32Window owner) { throw new NotImplementedException(); }
    }
}
