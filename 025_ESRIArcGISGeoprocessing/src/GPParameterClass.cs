/*
 * Declares a managed wrapper for a COM geoprocessing parameter object: every member is extern, so
 * the .NET runtime forwards each call to the native object and no managed code runs. Constructing
 * the class creates the COM object from the class GUID. Callers then work through the listed
 * interfaces: read-only views (IGPParameter2, IGPParameter3) and write-only views
 * (IGPParameterEdit2, IGPParameterEdit3) over the same parameter metadata, plus cloning, binary
 * stream persistence and XML serialization. Strings cross the boundary as BSTRs and object
 * arguments as COM interface pointers.
 */
namespace ESRI.ArcGIS.Geoprocessing
{

	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// ComImport with this GUID makes `new GPParameterClass()` create the native object under this
	/// class ID. FCanCreate marks the COM class as creatable. ClassInterfaceType.None means no
	/// automatic class interface is generated, so clients should use the implemented interfaces.
	/// </summary>
	[Guid("31d06f12-3f00-47f8-a657-3a2e4ea85fe2")]
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class GPParameterClass : GPParameter, IGPParameter, IGPParameterEdit, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize, IGPParameter2, IGPParameterEdit2, IGPParameter3, IGPParameterEdit3
	{
		/// <summary>
		/// This public method can be called on a class reference. Calls made through
		/// IGPParameterEdit2 or IGPParameterEdit3 references go to the explicit declarations
		/// further down instead. The name is marshalled in only, as a BSTR.
		/// </summary>
		public virtual extern void AddDependency([In, MarshalAs(UnmanagedType.BStr)] string Name);
		/// <summary>
		/// The returned IClone is a COM interface pointer. Cast it back to an interface such as
		/// IGPParameter3 to read the copy's metadata.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		/// <summary>
		/// Assign copies state from src into this object. src crosses as an interface pointer, so a
		/// managed object passed here is exposed to the native side through a COM wrapper.
		/// </summary>
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		/// <summary>
		/// The class ID is returned through an out parameter, following the COM convention for
		/// IPersistStream.
		/// </summary>
		public virtual extern void GetClassID(out Guid pClassID);
		public virtual extern void IsDirty();
		/// <summary>
		/// Load reads the data that Save wrote. A stream written by Save should therefore reach
		/// Load positioned where that data starts.
		/// </summary>
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
		/// <summary>
		/// fClearDirty is a COM BOOL carried as an int. A nonzero value asks the object to clear
		/// its dirty state after saving, and zero leaves it unchanged.
		/// </summary>
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// The maximum byte size arrives as a ULARGE_INTEGER struct through an out parameter, not
		/// as a .NET long.
		/// </summary>
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
		/// <summary>
		/// Serialize and Deserialize are the XML counterparts of Save and Load. Both work through
		/// the IXMLSerializeData object passed in.
		/// </summary>
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// These IGPParameter2 members are getters only and are implemented explicitly. They can be
		/// reached only after casting, for example `((IGPParameter2)p).Name`.
		/// </summary>
		extern string IGPParameter2.Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern string IGPParameter2.DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern esriGPParameterDirection IGPParameter2.Direction { get; }
		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameter2.DataType { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern esriGPParameterType IGPParameter2.ParameterType { get; }
		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameter2.ParameterDependencies { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameter2.Domain { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern bool IGPParameter2.Enabled { get; }
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameter2.Value { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern ESRI.ArcGIS.esriSystem.UID IGPParameter2.ControlCLSID { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern string IGPParameter2.DefaultEnvironmentName { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern int IGPParameter2.DisplayOrder { get; }
		extern bool IGPParameter2.Altered { get; }
		extern bool IGPParameter2.HasBeenValidated { get; }
		extern string IGPParameter2.Category { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameter2.ChoiceList { [return: MarshalAs(UnmanagedType.Interface)] get; }

		/// <summary>
		/// The IGPParameterEdit2 members are setters only. To read back a value written here, cast
		/// to IGPParameter2 or IGPParameter3.
		/// </summary>
		extern string IGPParameterEdit2.Name { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern string IGPParameterEdit2.DisplayName { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern esriGPParameterDirection IGPParameterEdit2.Direction { [param: In] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameterEdit2.DataType { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern esriGPParameterType IGPParameterEdit2.ParameterType { [param: In] set; }
		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameterEdit2.ParameterDependencies { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameterEdit2.Domain { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern bool IGPParameterEdit2.Enabled { [param: In] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameterEdit2.Value { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern ESRI.ArcGIS.esriSystem.UID IGPParameterEdit2.ControlCLSID { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern string IGPParameterEdit2.DefaultEnvironmentName { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern int IGPParameterEdit2.DisplayOrder { [param: In] set; }
		extern bool IGPParameterEdit2.Altered { [param: In] set; }
		extern bool IGPParameterEdit2.HasBeenValidated { [param: In] set; }

		/// <summary>
		/// This explicit AddDependency is the one used for calls made through an IGPParameterEdit2
		/// reference.
		/// </summary>
		extern void IGPParameterEdit2.AddDependency([In, MarshalAs(UnmanagedType.BStr)] string Name);
		extern string IGPParameterEdit2.Category { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameterEdit2.ChoiceList { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		/// <summary>
		/// IGPParameter3 repeats the IGPParameter2 getters and adds Managed.
		/// </summary>
		extern string IGPParameter3.Name { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern string IGPParameter3.DisplayName { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern esriGPParameterDirection IGPParameter3.Direction { get; }
		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameter3.DataType { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern esriGPParameterType IGPParameter3.ParameterType { get; }
		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameter3.ParameterDependencies { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameter3.Domain { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern bool IGPParameter3.Enabled { get; }
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameter3.Value { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern ESRI.ArcGIS.esriSystem.UID IGPParameter3.ControlCLSID { [return: MarshalAs(UnmanagedType.Interface)] get; }
		extern string IGPParameter3.DefaultEnvironmentName { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern int IGPParameter3.DisplayOrder { get; }
		extern bool IGPParameter3.Altered { get; }
		extern bool IGPParameter3.HasBeenValidated { get; }
		extern string IGPParameter3.Category { [return: MarshalAs(UnmanagedType.BStr)] get; }
		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameter3.ChoiceList { [return: MarshalAs(UnmanagedType.Interface)] get; }
		/// <summary>
		/// Managed exists only on the version 3 interfaces. Code holding an IGPParameter2 reference
		/// must cast to IGPParameter3 to read it.
		/// </summary>
		extern bool IGPParameter3.Managed { get; }

		/// <summary>
		/// IGPParameterEdit3 repeats the IGPParameterEdit2 setters and adds a Managed setter.
		/// </summary>
		extern string IGPParameterEdit3.Name { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern string IGPParameterEdit3.DisplayName { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern esriGPParameterDirection IGPParameterEdit3.Direction { [param: In] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPDataType IGPParameterEdit3.DataType { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern esriGPParameterType IGPParameterEdit3.ParameterType { [param: In] set; }
		extern ESRI.ArcGIS.esriSystem.IEnumBSTR IGPParameterEdit3.ParameterDependencies { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameterEdit3.Domain { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern bool IGPParameterEdit3.Enabled { [param: In] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameterEdit3.Value { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern ESRI.ArcGIS.esriSystem.UID IGPParameterEdit3.ControlCLSID { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		extern string IGPParameterEdit3.DefaultEnvironmentName { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern int IGPParameterEdit3.DisplayOrder { [param: In] set; }
		extern bool IGPParameterEdit3.Altered { [param: In] set; }
		extern bool IGPParameterEdit3.HasBeenValidated { [param: In] set; }
		/// <summary>
		/// This is the AddDependency reached through an IGPParameterEdit3 reference. Like the other
		/// declarations, it passes the name in as a BSTR.
		/// </summary>
		extern void IGPParameterEdit3.AddDependency([In, MarshalAs(UnmanagedType.BStr)] string Name);
		extern string IGPParameterEdit3.Category { [param: In, MarshalAs(UnmanagedType.BStr)] set; }
		extern ESRI.ArcGIS.Geodatabase.IGPChoiceList IGPParameterEdit3.ChoiceList { [param: In, MarshalAs(UnmanagedType.Interface)] set; }
		/// <summary>
		/// Managed can be written only through IGPParameterEdit3 and read only through
		/// IGPParameter3.
		/// </summary>
		extern bool IGPParameterEdit3.Managed { [param: In] set; }
	}
}
