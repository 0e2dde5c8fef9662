/*
 * Groups a database's data workspaces folder and its extended property tables folder under one
 * fixed tree node; both children are built once, in the constructor.
 */
using ESRI.ArcGIS.JTX;
using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
	class GeoDatabasesFolder : BaseObject
	{
		private IJTXConfigManagerDatabase m_db;

		/// <summary>
		/// Creates an instance of the GeoDatabasesFolder.class
		/// </summary>
		public GeoDatabasesFolder(IJTXConfigManagerDatabase database)
		{
			m_db = database;

			m_children.Add(new DataWorkspacesFolder(m_db));
            m_children.Add(new ExtendedPropertyTablesFolder(m_db));

			m_text = JTXResource.GeodatabaseFolder;
			m_icon = JTXResource.DatabaseServersFolder16;
		}
	}
}
