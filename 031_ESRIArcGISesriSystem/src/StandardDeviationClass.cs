/*
 * Wraps a COM standard-deviation classifier. It offers two ways to classify. One Classify overload
 * takes the values and frequencies directly. The other takes only numClasses and works on data
 * supplied earlier, and SetHistogramData is the member here that supplies it. Results are read
 * back through the IClassify properties.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	[ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("DC6D8015-49C2-11D2-AAFF-00C04FA334B3")]
	public class StandardDeviationClass : StandardDeviation, IClassifyGEN, IClassify, IDeviationInterval
	{
		/// <summary>
		/// Both arrays travel as VARIANTs. numClasses is in/out, so the object can change the
		/// requested count to the number of classes it actually produced.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Classify([In] [MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In] [MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies, [In] [Out] ref int numClasses);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetHistogramData([In] [MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In] [MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Classify([In] [Out] ref int numClasses);

		/// <summary>
		/// The breaks come back as a VARIANT inside an object, and callers must unpack them.
		/// </summary>
		extern object IClassify.ClassBreaks
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
		}

		extern string IClassify.MethodName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		extern UID IClassify.ClassID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}
}
