/*
 * Exposes a native, COM-created time zone rule to .NET. Every member is an extern InternalCall
 * stub, so each call goes to the native object and no logic runs in managed code. The rule holds
 * two transition times, one for daylight time and one for standard time, which are read and
 * written as TimeZoneTransitionTime structs. The same object can also be cloned and compared,
 * saved to XML or to a COM stream, and checked against a document version.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// ComImport with FCanCreate lets managed code create the native object with new, using the
	/// Guid as its class id. ClassInterfaceType.None means callers reach it only through the
	/// interfaces listed here.
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("1897B0EF-94DA-4037-8156-145D63CD480D")]
	[ClassInterface(ClassInterfaceType.None)]
	public class TimeZoneRuleClass : TimeZoneRule, ITimeZoneRule, IXMLSerialize, IXMLVersionSupport, IClone, IPersistStream, IDocumentVersionSupportGEN
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")]
		[SpecialName]
		public virtual extern TimeZoneTransitionTime get_DaylightTimeTransitionTime();
	
		/// <summary>
		/// The struct is passed by ref only to control marshaling; [In] marks it as input to the
		/// native setter. The standard-time setter below follows the same pattern.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DaylightTimeTransitionTime([ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")][In] ref TimeZoneTransitionTime DaylightTimeTransitionTime);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")]
		[SpecialName]
		public virtual extern TimeZoneTransitionTime get_StandardTimeTransitionTime();
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_StandardTimeTransitionTime([ComAliasName("ESRI.ArcGIS.esriSystem.TimeZoneTransitionTime")][In] ref TimeZoneTransitionTime StandardTimeTransitionTime);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
	
		/// <summary>
		/// Clone, Assign, IsEqual and IsIdentical make up the IClone contract. Each takes or
		/// returns the IClone interface, so any argument must be a COM object that implements it.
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
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
	
		/// <summary>
		/// Load and Save form the IPersistStream pair over a COM IStream. Save's fClearDirty is an
		/// int carrying a COM BOOL, where any nonzero value means true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// The size comes back through an out parameter of the _ULARGE_INTEGER struct, not as a
		/// return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsSupportedAtVersion([In] esriArcGISVersion docVersion);
	
		/// <summary>
		/// The result is marshalled as a VARIANT into object, so callers must check its runtime
		/// type before using it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object ConvertToSupportedObject([In] esriArcGISVersion docVersion);
	
	}
}
