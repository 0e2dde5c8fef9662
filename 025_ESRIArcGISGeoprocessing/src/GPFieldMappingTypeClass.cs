/*
 * Binds a creatable COM object, identified by the Guid below, to a managed class whose members are
 * all extern. Each property read and method call goes through the listed interfaces to the native
 * implementation. The class offers data-type description, value creation and validation, plus copy
 * and comparison. It holds no managed state of its own.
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
	/// FCanCreate records in type-library terms that instances of this class can be created, and
	/// ComImport lets new ask COM for the object with this Guid.
	/// </summary>
	[Guid("92AD7ED4-25DE-45BC-B460-BEE20AFF7769"), ClassInterface(ClassInterfaceType.None), ComImport]
    [System.Diagnostics.CodeAnalysis.SuppressMessage("Microsoft.Design", "CA1033:InterfaceMethodsShouldBeCallableByChildTypes")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPFieldMappingTypeClass : GPFieldMappingType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPFieldMappingType, ESRI.ArcGIS.esriSystem.IClone
	{
		#region IGPDataType Members

		public virtual extern string Name { get; }

		public virtual extern string DisplayName { get; }

		public virtual extern UID ControlCLSID { get; }

		public virtual extern IName FullName { get; }

        public virtual extern string HelpFile { get; }

		public virtual extern int HelpContext { get; }

		public virtual extern string MetadataFile { get; }

		public virtual extern IGPValue CreateValue([In, MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string text);

		/// <summary>
		/// The type argument crosses as an interface pointer, and the result comes back as an
		/// IGPMessage interface pointer.
		/// </summary>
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
