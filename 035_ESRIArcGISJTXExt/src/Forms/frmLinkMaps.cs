/*
 * Shows each map of the database's configuration with its directory and lets the user link one to
 * a folder. Link needs a selected row and a non-empty folder, and asks for confirmation. It then
 * copies the map to the file <folder>\<map name>.mxd and sets the map's Directory to the folder.
 * Finally it rebuilds the list from the map set so the new directory shows.
 */
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXExt.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Lists the map documents of the database with the folder each is linked to. Link copies the selected map's
    /// document into the folder given, as &lt;map name&gt;.mxd beside the rasters and terrains it uses, and links
    /// the map to that folder.
    /// </summary>
    public class frmLinkMaps : Form
    {
        private readonly ListView lvMaps = new ListView { Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true, MultiSelect = false, HideSelection = false };
        private readonly TextBox txtFolder = new TextBox { Width = 200 };
        private readonly IJTXMapSet m_maps;

        public frmLinkMaps(IJTXDatabase database)
        {
            Text = Resources.LinkMaps;
            ClientSize = new Size(460, 280);
            StartPosition = FormStartPosition.CenterParent;
            lvMaps.Columns.Add("Map", 160);
            lvMaps.Columns.Add("Linked folder", 280);
            Button btnLink = new Button { Text = "Link" };
            Button btnClose = new Button { Text = "Close", DialogResult = DialogResult.Cancel };
            btnLink.Click += btnLink_Click;
            FlowLayoutPanel bottom = new FlowLayoutPanel { Dock = DockStyle.Bottom, Height = 32 };
            bottom.Controls.AddRange(new Control[] { new Label { Text = "Folder:", AutoSize = true, Margin = new Padding(3, 8, 3, 3) }, txtFolder, btnLink, btnClose });
            // The fill list is added before the bottom-docked panel so the panel takes its strip
            // first and the list fills what remains.
            Controls.Add(lvMaps);
            Controls.Add(bottom);
            // Escape or Close ends the dialog; Link has no DialogResult, so the form stays open
            // for further links.
            CancelButton = btnClose;
            m_maps = ((IJTXConfiguration3)database.ConfigurationManager).JTXMaps;
            FillMaps();
        }

        private void FillMaps()
        {
            lvMaps.Items.Clear();
            for (int i = 0; i < m_maps.Count; i++)
                lvMaps.Items.Add(new ListViewItem(new[] { m_maps[i].Name, m_maps[i].Directory }));
        }

        private void btnLink_Click(object sender, System.EventArgs e)
        {
            if (lvMaps.SelectedIndices.Count == 0 || txtFolder.Text.Length == 0)
                return;
            if (MessageBox.Show(Resources.LinkMapsMessage, Resources.LinkMaps, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
                return;
            IJTXMap map = m_maps[lvMaps.SelectedIndices[0]];
            // For folder C:\Maps and a map named Parcels, the copy is written to
            // C:\Maps\Parcels.mxd.
            map.CopyToLocation(Path.Combine(txtFolder.Text, map.Name + ".mxd"));
            map.Directory = txtFolder.Text;
            // Clearing and refilling the list drops the selection, so the next link needs a new
            // pick.
            FillMaps();
        }
    }
}
