/*
 * Opens a token builder popup for a text box, either on Ctrl+Space in the box or on a click on a
 * picture box tagged with it; both handlers do nothing without a JTX database.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;
using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.StepEditorForms
{
	public class RevUtilities
	{

        public static void ShowTokenPickerKeyPress(IJTXDatabase ipJTXDataase, object sender, KeyEventArgs e)
        {
            if (ipJTXDataase == null)
            {
                return;
            }
            // The sender itself must be the TextBox, as it is cast with as.
            if (e.KeyCode == Keys.Space && e.Control)
            {
                TextBox box = sender as TextBox;
                ControlPopupWrapper popup = new ControlPopupWrapper(new TokenBuilderPopup(ipJTXDataase, box));
                popup.Show(box);
                // Suppressing the key press keeps the space out of the box.
                e.SuppressKeyPress = true;
            }
        }

        public static void ShowTokenPickerImageClick(IJTXDatabase ipJTXDataase,PictureBox picBox, object sender, EventArgs e)
        {
            if (ipJTXDataase == null)
            {
                return;
            }
            // A click is ignored unless the picture box Tag holds the target TextBox.
            if (picBox.Tag != null && picBox.Tag is TextBox)
            {
                TextBox box = picBox.Tag as TextBox;
                ControlPopupWrapper popup = new ControlPopupWrapper(new TokenBuilderPopup(ipJTXDataase, box));
                popup.Show(box);
            }
        }
    }
}
