/*
 * Wraps a creatable COM object whose members are all extern, so every call is forwarded through
 * one of the four listed interfaces and all state lives in the native object. The indexed members
 * take a plain int that only the native object interprets. The wrapper adds no range checking, so
 * any out-of-range handling comes from the COM side and surfaces as an exception when the call
 * returns a failure HRESULT. Copy, XML serialization and stream persistence members let the same
 * native object be duplicated, compared, saved and restored.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.DataSourcesFile;

namespace ESRI.ArcGIS.Geoprocessing
{
	
	/// <summary>
	/// The Guid is the class id COM uses when new is called on this type. ComImport is what lets
	/// the extern members bind to the native object instead of needing managed bodies.
	/// </summary>
	[Guid("DECF43A7-578A-48CA-BCA2-4B11148E2009"), ComImport, ClassInterface(ClassInterfaceType.None)]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPFieldMapClass : GPFieldMap, IGPFieldMap, ESRI.ArcGIS.esriSystem.IClone, IXMLSerialize, IPersistStream
	{
		#region IGPFieldMap Members

		public virtual extern void RemoveAll();

		public virtual extern void AddInputField([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IDETable Table, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IField Field, [In] int startPos, [In] int endPos);

		public virtual extern int FindInputField([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IDETable Table, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fieldName);

		public virtual extern void RemoveField([In] int Index);

		public virtual extern IField GetField([In] int Index);

		public virtual extern IDETable GetTable([In] int Index);

		/// <summary>
		/// Both positions come back through out parameters written by the native call, so the
		/// caller passes no initial values for them.
		/// </summary>
		public virtual extern void GetTextPos([In] int Index, out int Start, out int end);

		public virtual extern void SetTextPos([In] int Index, [In] int Start, [In] int end);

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
		/// Load and Save take a COM IStream rather than a System.IO.Stream, so a managed stream
		/// cannot be passed to them directly.
		/// </summary>
		public virtual extern void Load([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm);

		public virtual extern void Save([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		#endregion

	}
}
