using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Data type representing extent environment setting.
	/// </summary>
	[Guid("A523C978-BE34-4E9E-9439-71F483F4538F")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPExtentTypeClass : GPExtentType, IGPExtentType, IGPDataType, IClone
	{
		#region Class Methods

		/// <summary>
		/// Programmatic name for the data type
		/// </summary>
		public virtual extern string Name
		{
			// Getter strings are marshalled as BSTR, so the native side allocates the string and
			// the interop layer converts and frees it; changing the marshalling to another string
			// type would mismatch the native allocator. Each accessor keeps its own InternalCall
			// attribute because the extern property has no managed body of its own.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// Display name for data type
		/// </summary>
		public virtual extern string DisplayName
		{
			// The display name is also returned as a BSTR and converted by the interop layer, so
			// the same allocation rule applies here as for the programmatic name; only the
			// accessor carries the attributes, and removing them leaves an extern with no binding
			// to the native getter.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// CLSID to create value
		/// </summary>
		public virtual extern UID ControlCLSID
		{
			// The CLSID comes back as a COM interface pointer wrapped as UID, so callers receive a
			// live wrapper over the native object; it must keep Interface marshalling to bind
			// correctly.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Name object for metadata
		/// </summary>
		public virtual extern IName FullName
		{
			// The metadata name object is returned as a COM interface wrapper, not a managed
			// value, so its lifetime follows COM reference counting rather than only the garbage
			// collector.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Path to help html file
		/// </summary>
		public virtual extern string HelpFile
		{
			// The help path is returned as a BSTR converted by the interop layer, sharing the
			// allocation rule of the other string getters.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// Context ID into help file
		/// </summary>
		public virtual extern int HelpContext
		{
			// An int passes through COM without marshalling attributes, so only InternalCall is
			// needed on this accessor.
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		/// <summary>
		/// Path to metadata parent file
		/// </summary>
		public virtual extern string MetadataFile
		{
			// The metadata path is a BSTR converted by the interop layer; keep the marshalling
			// attribute on the accessor so it matches the native string allocation.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}

		/// <summary>
		/// Creates and returns an IGPValue using the passed value.
		/// </summary>
		/// <param name="text">[in] A value</param>
		/// <returns>OUT: A data value</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);

		/// <summary>
		/// Determines whether the data inherits from the type.
		/// </summary>
		/// <param name="Type">[in] The type used for inheritance</param>
		/// <returns>OUT: The message return if from a failed validation.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);

		/// <summary>
		/// Validate the value using a domain.
		/// </summary>
		/// <param name="Value">[in] The input value.</param>
		/// <param name="Domain">[in] The input domain.</param>
		/// <returns>OUT: The message return if from a failed validation.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

		/// <summary>
		/// Clone a copy of this data.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();

		/// <summary>
		/// Assign src to the current IClone properties.
		/// </summary>
		/// <param name="src">[in] A reference to an IClone Interface.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);

		/// <summary>
		/// Is the passed clone equal to this one.
		/// </summary>
		/// <param name="other">[in] A reference to an IClone Interface.</param>
		/// <returns>True if the supplied references is equal to this class.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);

		/// <summary>
		/// Is the passed clone identical to this one.
		/// </summary>
		/// <param name="other">[in] A reference to an IClone Interface.</param>
		/// <returns>True if the supplied references is identical to this class.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);

		#endregion

	}
}
