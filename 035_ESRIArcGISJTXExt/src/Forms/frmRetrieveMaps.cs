using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Lists the job types of the database; OK takes the map document of the selected one (null when it has none).
    /// </summary>
    public class frmRetrieveMaps : frmChooseJobType
    {
        public frmRetrieveMaps(IJTXDatabase database)
        {
            Text = "Retrieve Job Type Map";
            JobTypes = database.ConfigurationManager.JobTypes;
        }

        public IJTXMap SelectedMap => SelectedJobType?.JobMap;
    }
}
