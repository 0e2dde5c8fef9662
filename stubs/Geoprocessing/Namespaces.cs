// Stand-in: host namespaces that 025's files import but from which they use no type.
namespace ESRI.ArcGIS.GeoDatabaseDistributed { }
namespace ESRI.ArcGIS.DataSourcesNetCDF { }
