/*
 * Binds a managed class to a creatable COM object identified by the Guid below, so constructing it
 * with new asks COM for that object. Every member is extern and has no managed body: each property
 * read and method call is forwarded through one of the listed interfaces to the native
 * implementation. The data-type members and the copy and comparison members act on the same native
 * instance and share only the state it holds.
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
	/// ClassInterfaceType.None stops the runtime from generating a class interface, so COM callers
	/// reach this object only through the interfaces it lists.
	/// </summary>
	[ClassInterface(ClassInterfaceType.None), Guid("0602F3B9-E9F6-49D8-9C54-6E13E47F06C3"), ComImport]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPFieldInfoTypeClass : GPFieldInfoType, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.DataSourcesFile.IGPFieldInfoType, ESRI.ArcGIS.esriSystem.IClone
	{
		#region IGPDataType Members

		public virtual extern string Name { get; }

		public virtual extern string DisplayName { get; }

		public virtual extern UID ControlCLSID { get; }

		public virtual extern IName FullName { get; }

        public virtual extern string HelpFile { get; }

		public virtual extern int HelpContext { get; }

		public virtual extern string MetadataFile { get; }

		/// <summary>
		/// The text crosses to native code as a BSTR, and the returned value object is produced by
		/// the native side.
		/// </summary>
		public virtual extern IGPValue CreateValue([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string text);

		public virtual extern IGPMessage ValidateDataType([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPDataType Type);

		public virtual extern IGPMessage ValidateValue([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IGPDomain Domain);

		#endregion

		#region IClone Members

		public virtual extern IClone Clone();

		public virtual extern void Assign([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone src);

		public virtual extern bool IsEqual([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone other);

		public virtual extern bool IsIdentical([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IClone other);

		#endregion

	}
}
