/*
 * Wraps a creatable COM quantile classifier that splits value data into classes and exposes the
 * resulting class breaks. All members are extern InternalCall and forward to the COM object behind
 * this Guid. There are two ways to classify: pass the data in one call, or store it first and
 * classify afterwards.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

	/// <summary>
	/// A quantile classification that supports the IClassifyGEN interface.
	/// </summary>
	
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("62144BE9-E05E-11D1-AAAE-00C04FA334B3")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class QuantileClass : Quantile, IClassifyGEN, IClassify
	{
		/// <summary>
		/// numClasses is passed by ref, so the caller sends in a requested class count and reads
		/// back whatever count the object writes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Classify([In] [MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In] [MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies, [In] [Out] ref int numClasses);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetHistogramData([In] [MarshalAs(UnmanagedType.Struct)] object doubleArrayValues, [In] [MarshalAs(UnmanagedType.Struct)] object longArrayFrequencies);

		/// <summary>
		/// This overload takes no data, so it works on what the object already holds, which
		/// SetHistogramData is the shown way to supply.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Classify([In] [Out] ref int numClasses);

		/// <summary>
		/// ClassBreaks, MethodName and ClassID are explicit, so they are reachable only through an
		/// IClassify reference.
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
#pragma warning restore 1591
