/*
 * Wraps a COM helper whose one call runs an IClassifyGEN classifier on plain managed arrays of
 * values and frequencies, instead of the VARIANT arrays that the classifier itself takes.
 * numClasses is updated in place.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	[ClassInterface(ClassInterfaceType.None), ComImport, Guid("BE49D696-3C46-4B81-960B-F67D1BBD238D"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class SystemHelperClass : SystemHelper, ISystemBridge
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Classify([MarshalAs(UnmanagedType.Interface)] IClassifyGEN pClassify, [In] ref double[] doubleArrayValues, [In] ref int[] longArrayFrequencies, [In] [Out] ref int numClasses);
	}
}
