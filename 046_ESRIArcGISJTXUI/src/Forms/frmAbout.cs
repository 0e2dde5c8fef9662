using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// The program's name, version and splash image.
    /// </summary>
    internal class frmAbout : Form
    {
        internal Label lblVersion = new Label();

        public frmAbout()
        {
            Text = Resources.AboutCaption;
            Icon = Resources.JTX_Config_Manager;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = false;
            ClientSize = new Size(400, 200);
            PictureBox picSplash = new PictureBox { Image = Resources.WMX_Config_Splash, SizeMode = PictureBoxSizeMode.Zoom, Bounds = new Rectangle(10, 10, 380, 110) };
            Label lblName = new Label { Text = Resources.JTXConfigMan, Location = new Point(10, 128), AutoSize = true };
            lblVersion.Text = "Version " + typeof(frmAbout).Assembly.GetName().Version;
            lblVersion.Location = new Point(10, 150);
            lblVersion.AutoSize = true;
            Button cmdOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new Point(315, 165) };
            Controls.AddRange(new Control[] { picSplash, lblName, lblVersion, cmdOK });
            AcceptButton = CancelButton = cmdOK;
        }
    }
}
