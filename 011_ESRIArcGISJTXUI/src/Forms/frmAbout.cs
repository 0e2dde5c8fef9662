using System.Drawing;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// The running program's name and version, and the version of the assembly that opens the form (taken from the
    /// caller, as MainSplash takes it).
    /// </summary>
    public class frmAbout : Form
    {
        public frmAbout()
        {
            Text = Resources.AboutCaption;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(320, 100);
            Label lblVersion = new Label { Name = "lblVersion", Text = Application.ProductName + " " + Application.ProductVersion, Location = new Point(10, 15), AutoSize = true };
            Label lblBuild = new Label { Name = "lblBuild", Text = string.Format(Resources.Version, Assembly.GetCallingAssembly().GetName().Version), Location = new Point(10, 37), AutoSize = true };
            Button cmdOK = new Button { Name = "cmdOK", Text = Resources.OK, DialogResult = DialogResult.OK, Bounds = new Rectangle(235, 67, 75, 23) };
            Controls.AddRange(new Control[] { lblVersion, lblBuild, cmdOK });
            AcceptButton = CancelButton = cmdOK;
        }
    }
}
