namespace ESRI.ArcGIS.esriSystem
{
  using System;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Use RESTOperation to build a REST resource tree inside an instance of RESTWebService.
  /// </summary>
  [ComImport, TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  [Guid("2853CA57-AE88-4B5D-ADA3-4CF6F938A0E0")]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
  public interface IRESTOperation
  {
    /// <summary>
    /// Generates a JSON object from an instance of RESTOperation.
    /// </summary>
    [return: MarshalAs(UnmanagedType.Interface)]
    IJSONObject ToJSONObject();
  }
}
