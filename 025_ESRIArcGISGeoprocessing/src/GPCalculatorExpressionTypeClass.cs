/*
 * Declares a COM class that `new` creates from the CLSID in its Guid attribute. None of its
 * members has a managed body: each extern InternalCall method is sent by the runtime to the
 * matching method of the underlying COM object. Strings cross the boundary as BSTRs and object
 * references as COM interface pointers. The class keeps no state of its own, so every value read
 * here comes from the COM object, and the managed code imposes no call order.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Wrapper class for the COM Component GPCalculatorExpressionType
	/// </summary>
	[ComImport]
	[Guid("958E65E6-79DF-4AEF-A8E2-AB3ACEACAE9A")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPCalculatorExpressionTypeClass : GPCalculatorExpressionType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPCalculatorExpressionType, IGPStringType, ESRI.ArcGIS.esriSystem.IClone
	{
		/// <summary>
		/// The get_ prefix together with SpecialName marks this as a property accessor. The
		/// returned BSTR is converted to a managed string and its native buffer is freed by the
		/// marshaller.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		/// <summary>
		/// This explicit implementation of the interface property is reachable only through an
		/// IGPDataType reference, and like the public accessor it is an extern member with no
		/// managed body.
		/// </summary>
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern UID get_ControlCLSID();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IName get_FullName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_HelpFile();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern int get_HelpContext();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MetadataFile();

		/// <summary>
		/// The text goes in as a BSTR, so a null managed string arrives on the COM side as a null
		/// BSTR, and the result comes back as an IGPValue interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPValue CreateValue([In][MarshalAs(UnmanagedType.BStr)] string text);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateDataType([In][MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateValue([In][MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In][MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

		/// <summary>
		/// The four IClone members each take or return the other object as a COM interface pointer,
		/// and a failing HRESULT from any of them surfaces in managed code as an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);
	}
}
