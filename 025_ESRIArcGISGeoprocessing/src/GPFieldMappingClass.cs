/*
 * Exposes one creatable COM object both as a geoprocessing value and as a container of field-map
 * objects. Every member is extern, so each call is forwarded to native code and all state stays in
 * that single native instance. The text get and set, empty test and clear members work on the same
 * object that the add, replace, find, remove and reconcile members change. A change made through
 * one interface can therefore show up through another. The copy, XML serialization and stream
 * persistence members let the whole mapping be duplicated, compared or stored.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.DataSourcesFile;

namespace ESRI.ArcGIS.Geoprocessing
{
	
	[ClassInterface(ClassInterfaceType.None), ComImport, Guid("D9272DB9-F03C-4484-8FD2-8A5047B2CBB6")]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPFieldMappingClass : GPFieldMapping, IGPValue, IGPFieldMapping, ESRI.ArcGIS.esriSystem.IClone, IXMLSerialize, IPersistStream
	{
		#region IGPValue Members

        public virtual extern IGPDataType DataType { get; }

		public virtual extern bool IsEmpty();

		public virtual extern void Empty();

		public virtual extern string GetAsText();

		/// <summary>
		/// The string is sent as a BSTR, and the outcome comes back as an IGPMessage interface
		/// pointer rather than a managed value.
		/// </summary>
		public virtual extern IGPMessage SetAsText([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string text);
		#endregion

		#region IGPFieldMapping Members

		/// <summary>
		/// Both arguments cross as COM interface pointers, so a managed collection must first be
		/// placed in an IArray before this call.
		/// </summary>
		public virtual extern void Initialize([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IArray DETables, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IWorkspace Workspace);

		public virtual extern void RemoveAll();

		public virtual extern IGPFieldMap GetFieldMap([In] int Index);

		/// <summary>
		/// Index is an int the native object interprets, and the field map crosses as an interface
		/// pointer rather than being marshaled by value.
		/// </summary>
		public virtual extern void ReplaceFieldMap([In] int Index, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPFieldMap FieldMap);

		public virtual extern void AddFieldMap([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPFieldMap FieldMap);

		public virtual extern int FindFieldMap([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fieldName);

		public virtual extern void RemoveFieldMap([In] int Index);

		/// <summary>
		/// Mode crosses as the integer value of the enum, and both data-element arguments cross as
		/// interface pointers to the native implementation.
		/// </summary>
		public virtual extern void ReconcileFM([In] esriGPFieldMappingMode Mode, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPValue targetDataElement, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IArray inputDataElements);

		#endregion

		#region IClone Members

		public virtual extern IClone Clone();

		public virtual extern void Assign([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone src);

		public virtual extern bool IsEqual([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone other);

		public virtual extern bool IsIdentical([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone other);

		#endregion

		#region IXMLSerialize Members

		public virtual extern void Serialize([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLSerializeData data);

		public virtual extern void Deserialize([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLSerializeData data);

		#endregion

		#region IPersistStream Members

		public virtual extern void GetClassID(out Guid pClassID);

		public virtual extern void IsDirty();

		/// <summary>
		/// Load and Save take a COM IStream, so a System.IO.Stream cannot be passed to them
		/// directly.
		/// </summary>
		public virtual extern void Load([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);

		public virtual extern void Save([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
		#endregion

    }
}
