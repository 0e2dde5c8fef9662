/*
 * Declares a COM event interface with a single parameterless OnApply method.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("6B7B57F8-5765-11D0-92D9-00805F7C28B0")]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
public interface IComPropertySheetEvents
{
[MethodImpl(MethodImplOptions.InternalCall)]
void OnApply() ;
}
/// <summary>
/// The delegate mirrors OnApply's void, parameterless signature and is marked ComVisible(false), so
/// it is not exported to COM.
/// </summary>
[ComVisible(false)]
public delegate void IComPropertySheetEvents_OnApplyEventHandler();
}
