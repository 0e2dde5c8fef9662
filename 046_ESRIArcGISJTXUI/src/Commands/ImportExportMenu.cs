using Infragistics.Win.UltraWinToolbars;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Import/Export menu
	/// </summary>
	class ImportExportMenu : BasicToolbar
	{
		/// <summary>
		/// Constructor
		/// </summary>
		public ImportExportMenu() :
			base(Resources.ImportExportCaption,
				new IJTXToolbarItem[] { 
					new ImportConfigurationCommand(), 
					new ExportConfigurationCommand(), 
					new ImportPackageCommand(),
					new ImportADCommand()},
				new bool[] { false, false, true, true}, null)
		{
		}
	}
}
