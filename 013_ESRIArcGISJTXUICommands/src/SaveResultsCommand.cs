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
        /// Event triggered when the command is clicked: the current results list is written to the chosen file, as
        /// the Jobs view's own export writes it.
        /// </summary>
        public override void OnClick()
        {
            SaveFileDialog dlg = new SaveFileDialog();
            dlg.RestoreDirectory = true;
            if (dlg.ShowDialog() == DialogResult.OK && m_pApplication.CurrentView.ContentsPanel is panelContents contents)
                contents.ExportToCSV(((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).CurrentResults?.XML, dlg.FileName);


        }

      
     

    }
}
