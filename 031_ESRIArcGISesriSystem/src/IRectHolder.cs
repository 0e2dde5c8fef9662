/*
 * COM interface, bound by its GUID, through which a caller passes a tagRECT structure to the
 * native object.
 */
namespace ESRI.ArcGIS.esriSystem
{
  using System.Runtime.InteropServices;
  using ESRI.ArcGIS;
  
  [ComImport, Guid("1074568C-CC5F-48B4-9316-015CAD473359"), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
  [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
  public interface IRectHolder
  {
    void Rect([In] ref tagRECT pRect);
  }

}
