/*
 * Declares a COM interface that classifies between a given minimum and maximum double. numClasses
 * is an in-out ref, so read it again after the call instead of assuming the requested count was
 * kept.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
namespace ESRI.ArcGIS.esriSystem{
[Guid("B42E7156-F8A5-415B-ABB4-230CA421F4B2")]
[ComImport()]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
public interface IClassifyMinMax2
{
[MethodImpl(MethodImplOptions.InternalCall)]
void ClassifyMinMax([In()] System.Double min, [In()] System.Double max, [In(), Out()] ref System.Int32 numClasses) ;
}
}
