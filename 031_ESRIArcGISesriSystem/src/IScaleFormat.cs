/*
 * COM interface that turns map scales into text and back, derives a map-unit value from an
 * absolute scale, and saves or loads its settings in the registry.
 */
namespace ESRI.ArcGIS.esriSystem
{
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS;

  [ComImport, Guid("AE9EDA31-A9F0-4687-B3A5-8C061C92D3EB")]
  [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
  public interface IScaleFormat
  {
    double CalcMapUnitValue([In] double absoluteScale);

    /// <summary>
    /// The returned BSTR is marshaled into a managed string.
    /// </summary>
    [return: MarshalAs(UnmanagedType.BStr)]
    string ScaleToString([In] double Scale);

    double StringToScale([In, MarshalAs(UnmanagedType.BStr)] string scaleStr);

    void SaveToRegistry();

    void LoadFromRegistry();
  }
}
