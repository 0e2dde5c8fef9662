using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// The view panel of the Scheduling view: the panel that the client shows while the view is current. It holds
    /// nothing to save, undo or redo.
    /// </summary>
    internal class panelView : UserControl, IJTXViewPanel
    {
        public void Attach(IJTXApplication ipApplication, IJTXView ipView)
        {
        }

        public bool IsDirty
        {
            get { return false; }
        }

        public bool CanUndo
        {
            get { return false; }
        }

        public bool CanRedo
        {
            get { return false; }
        }

        public bool CanSave
        {
            get { return false; }
        }

        public void Save()
        {
        }

        public void SaveAll()
        {
        }

        public void Undo()
        {
        }

        public void Redo()
        {
        }
    }
}
