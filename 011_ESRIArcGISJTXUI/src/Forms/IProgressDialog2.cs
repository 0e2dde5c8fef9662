using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geoprocessing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Interface definition for IProgressDialog2 to expose the title property and allow 
    /// hiding of the progress dialog.
    /// </summary>
    public interface IProgressDialog2
    {
        string Title { get; set; }

        /// <summary>
        /// This interface offers no matching call to show the dialog again.
        /// </summary>
        void HideDialog();
    }
}
