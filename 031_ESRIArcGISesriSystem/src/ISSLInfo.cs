namespace ESRI.ArcGIS.esriSystem
{
  using System.Runtime.InteropServices;
  /// <summary>
  /// Use the ISSLInfo interface to set or get environmental SSL setting.
  /// </summary>
  [ComImport]
  [Guid("0DBCFAFE-4724-416C-A4CD-C0EED8CA7D87")]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
  [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  public interface ISSLInfo
  {
    /// <summary>
    /// Use this method to read the SSL settings from the environmental XML file. 
    /// </summary>
    void ReadSSLInfo();
    /// <summary>
    /// Use this method to write the SSL settings to the environmental XML file. 
    /// </summary>
    void WriteSSLInfo();
  }
}
