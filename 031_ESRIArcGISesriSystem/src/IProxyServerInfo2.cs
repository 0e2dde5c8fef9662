namespace ESRI.ArcGIS.esriSystem
{
  using System.Runtime.InteropServices;
  /// <summary>
  /// Use the ProxyServerInfo2 object to set or get the environmental proxy server setting of a Web server, and the settings are used to interact with an ArcGIS Server application working neighborhood running on a different Web server subnet.
  /// </summary>
  [ComImport, Guid("E724E8B4-F2FB-40EA-BF7E-EB296DB6ACDA")]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  public interface IProxyServerInfo2 : ESRI.ArcGIS.esriSystem.IProxyServerInfo
  {
    #region Members

    /// <summary>
    /// Use this property to get or set the proxy server username information. 
    /// </summary>
    [DispId(0x60010000)]
    string UserName { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

    /// <summary>
    /// Use this property to get or set the proxy server password information. 
    /// </summary>
    [DispId(0x60010002)]
    string Password { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

    /// <summary>
    /// Use this property to get or set the proxy server information. 
    /// </summary>
    [DispId(0x60010004)]
    string ProxyServer { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In, MarshalAs(UnmanagedType.BStr)] set; }

    /// <summary>
    /// Use this property to get or set the state (enabled/disabled) of the proxy server. 
    /// </summary>
    [DispId(0x60010006)]
    bool Enabled { get; [param: In] set; }
    #endregion

    /// <summary>
    /// Use this method to read the proxy server info from the different Web server using the internet proxy settings. 
    /// </summary>
    void ReadProxyServerInfo();

    /// <summary>
    /// Use this method to write the proxy server info from the different Web server using the internet proxy settings.
    /// </summary>
    void WriteProxyServerInfo();

    /// <summary>
    /// Use this method to cache the proxy server info from the different Web server using the internet proxy settings. 
    /// </summary>
    void CacheProxyCredentials();
  }
}
