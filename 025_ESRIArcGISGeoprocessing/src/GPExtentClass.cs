using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Extent value used as a tool parameter or environment setting.
	/// </summary>
	[Guid("754F9CDC-EE51-412A-97EA-E573077C559F")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPExtentClass : GPExtent, IGPExtent, IGPValue, IClone, IXMLSerialize, IPersistStream
	{
		#region Class Methods

		/// <summary>
		/// Sets the extent and the environment setting it is taken from.
		/// </summary>
		/// <param name="envType">[in] The environment setting to be used.</param>
		/// <param name="extentProvider">[in] An object that provides the extent.</param>
		/// <param name="snapRasterData">[in] Optional snap raster data.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetExtent([In] esriGPExtentEnum envType, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object extentProvider, [In, Optional, MarshalAs(UnmanagedType.Struct)] ref object snapRasterData);
		
		/// <summary>
		/// Returns the extent and the environment setting.
		/// </summary>
		/// <param name="envType">OUT: The environment setting to be used.</param>
		/// <returns>The extent defining the bounds of the tool execution.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope GetExtent(out esriGPExtentEnum envType);

		/// <summary>
		/// The data type of the value.
		/// </summary>
		public virtual extern IGPDataType DataType
		{
			// The returned data type is marshalled as a COM interface, so callers get a
			// runtime-callable wrapper around the native object rather than a managed copy; keep
			// the Interface marshalling or the getter returns an unusable value. Because this
			// getter is declared separately from the property, its attributes must stay on the
			// accessor, not on the property itself.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		/// <summary>
		/// Determines if the IGPValue has a value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();

		/// <summary>
		/// Clears the value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();

		/// <summary>
		/// Returns the value as text.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();

		/// <summary>
		/// Sets the value using a string.
		/// </summary>
		/// <param name="text">The text for the value.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);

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

		/// <summary>
		/// Serializes the object to XML.
		/// </summary>
		/// <param name="data">[in] A reference to an IXMLSerializeData interface.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		/// <summary>
		/// Deserializes the object from XML.
		/// </summary>
		/// <param name="data">[in] A reference to an IXMLSerializeData interface.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		/// <summary>
		/// Returns the class identifier of the object.
		/// </summary>
		/// <param name="pClassID">Out: A GUID identifying the component.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		/// <summary>
		/// Does the object contain unsaved changes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		/// <summary>
		/// Initializes object that's being restored with data from the stream passed as the argument. Rarely called by a client.
		/// </summary>
		/// <param name="pstm">[in] The IStream interface where the serialized information is stored after a call to Save.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// Saves an object to the stream pass in, clearing the dirty flag if the second argument is nonzero. The client calls the save method on the object.
		/// </summary>
		/// <param name="pstm">[in] The IStream interface to save the serializable information to.</param>
		/// <param name="fClearDirty">[in] Flag indicating whether to clear the dirty flag after saving.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// Returns the maximum number of bytes required to save the object's state.
		/// </summary>
		/// <param name="pcbSize">OUT: Pointer to the variable receiving the maximum number of bytes required to save the object's state.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		#endregion

	}
}
