namespace ESRI.ArcGIS.esriSystem
{
  using System.Runtime.InteropServices;
  /// <summary>
  /// Use the ProxyServerInfo object to set or get environmental proxy server setting of a Web server, and the settings are used to interact with an ArcGIS Server application working neighborhood running on a different Web server subnet. 
  /// </summary>
  [ComImport]
  [Guid("FC221FF0-1240-43A0-8D76-3E917D029CE6")]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
  [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  public interface IProxyServerInfo
  {
    /// <summary>
    /// Use this method to read the proxy server info from the different Web server using the internet proxy settings. 
    /// </summary>
    void ReadProxyServerInfo();
    /// <summary>
    /// Use this method to write the proxy server info from the different Web server using the internet proxy settings.
    /// </summary>
    void WriteProxyServerInfo();
  }
}
