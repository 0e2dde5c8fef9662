using System.Windows.Forms;
namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Command to export the search results to the user's disk.
    /// </summary>
    public class SaveResultsCommand : BaseCommand
    {
        /// <summary>
        /// Constructor
        /// </summary>
        public SaveResultsCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.Commands.SaveResultsCommand";
            m_strCaption = Properties.Resources.CaptionSaveResults;
            // The tooltip uses the caption resource.
            m_strToolTip = Properties.Resources.CaptionSaveResults;
            
        }

        /// <summary>
        /// Event triggered when the command is clicked.  
        /// </summary>
        public override void OnClick()
        {
            // The dialog only picks a path. Its result is never read and nothing is written to
            // disk.
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.RestoreDirectory = true;
            dlg.ShowDialog();


        }

      
     

    }
}
