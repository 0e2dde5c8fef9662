using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// The program's name and version.
    /// </summary>
    public class frmAbout : Form
    {
        public frmAbout()
        {
            Text = Resources.CaptionAbout.Replace("&", "").TrimEnd('.');
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(320, 100);
            Label lblVersion = new Label { Name = "lblVersion", Text = Application.ProductName + " " + Application.ProductVersion, Bounds = new Rectangle(10, 20, 300, 36) };
            Button ok = new Button { Name = "ok", Text = Resources.OK, DialogResult = DialogResult.OK, Bounds = new Rectangle(235, 67, 75, 23) };
            Controls.AddRange(new Control[] { lblVersion, ok });
            AcceptButton = CancelButton = ok;
        }
    }
}
