using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// The contents panel of the Scheduling view: the panel that the client shows under the view's name.
    /// </summary>
    internal class panelContents : UserControl, IJTXContentsPanel
    {
        public Control Panel
        {
            get { return this; }
        }

        public void Attach(IJTXApplication ipApplication, IJTXView ipView)
        {
        }
    }
}
