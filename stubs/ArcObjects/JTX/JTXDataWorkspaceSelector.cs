// Stand-in for the workflow core's data workspace selector: a dialog that lists the database's data workspaces.
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTX
{
    public class JTXDataWorkspaceSelectorClass : IJTXDatabaseSelector
    {
        public bool DoModal(IJTXDatabase database, IJTXJob job, out IJTXDataWorkspaceName selectedWorkspace)
        {
            selectedWorkspace = null;
            IJTXDataWorkspaceNameSet names = ((IJTXDatabase2)database).GetDataWorkspaceNames(null);
            using (var form = new Form { Text = "Select Data Workspace", ClientSize = new Size(300, 220), FormBorderStyle = FormBorderStyle.FixedDialog })
            using (var list = new ListBox { Name = "lstWorkspaces", Location = new Point(8, 8), Size = new Size(284, 170), DisplayMember = "Name" })
            {
                for (int i = 0; i < names.Count; i++) list.Items.Add(names[i]);
                var ok = new Button { Name = "cmdOK", Text = "OK", DialogResult = DialogResult.OK, Location = new Point(136, 186) };
                var cancel = new Button { Name = "cmdCancel", Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(217, 186) };
                form.Controls.AddRange(new Control[] { list, ok, cancel });
                form.AcceptButton = ok;
                form.CancelButton = cancel;
                if (form.ShowDialog() != DialogResult.OK || list.SelectedItem == null) return false;
                selectedWorkspace = (IJTXDataWorkspaceName)list.SelectedItem;
                return true;
            }
        }
    }
}
