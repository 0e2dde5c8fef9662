/*
 * Declares managed wrappers for four native geoprocessing COM classes: a feature layer data type,
 * a feature record set layer value, the data type for that value, and a feature schema. Each class
 * has a fixed Guid and ComImport, so constructing one with new asks COM to create the native
 * object with that class ID. Every extern member is handed by the runtime to that native object,
 * so no member body runs in managed code. The classes declare no fields, so all state lives in the
 * native objects, and a failing HRESULT from a call surfaces as an exception.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// The coclass that implements IGPFeatureLayerType.
	/// </summary>
	[Guid("955A71B9-BF2B-47E0-A815-3B6AEE75CD31")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPFeatureLayerTypeClass : GPFeatureLayerType, IGPFeatureLayerType, DataSourcesFile.IGPLayerType, Geodatabase.IDEGeoDatasetType, DataSourcesFile.IGPTableViewType, Geodatabase.IGxFilterInfo, Geodatabase.IGPDataType, esriSystem.IClone
	{
		/// <summary>
		/// The filter list comes back as a COM IArray interface pointer, so callers read its items
		/// through IArray rather than as a managed collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IArray get_OpenGxObjectFilters();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IArray get_SaveGxObjectFilters();
		
		/// <summary>
		/// Name is exposed twice: as this public get_Name method and as the explicit
		/// IGPDataType.Name property below. Code holding the class type and code holding only the
		/// interface both reach the native getter this way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		/// <summary>
		/// An explicit interface implementation is visible only through an IGPDataType reference,
		/// not as a member of GPFeatureLayerTypeClass itself.
		/// </summary>
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.UID get_ControlCLSID();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IName get_FullName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_HelpFile();
		
		/// <summary>
		/// Returned as a plain int, which needs no marshaling attribute, unlike the string getters
		/// around it that pass BSTRs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int get_HelpContext();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MetadataFile();
		
		/// <summary>
		/// The text goes in as a BSTR and the new value comes back as an IGPValue interface.
		/// Callers need to cast it to a more specific value interface to use its members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPValue CreateValue([MarshalAs(UnmanagedType.BStr)] [In] string text);
		
		/// <summary>
		/// The outcome is returned as an IGPMessage object that the caller has to inspect, not as a
		/// bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface)] [In] Geodatabase.IGPDataType Type);
		
		/// <summary>
		/// Both the value and the domain are passed in only. The returned IGPMessage carries the
		/// outcome, as it does for ValidateDataType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface)] [In] Geodatabase.IGPValue Value, [MarshalAs(UnmanagedType.Interface)] [In] Geodatabase.IGPDomain Domain);
		
		/// <summary>
		/// The result is typed only as IClone, so callers cast it back to the interface they need,
		/// such as IGPDataType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone src);
		
		/// <summary>
		/// IsEqual and IsIdentical both take another IClone and return a bool produced entirely by
		/// the native object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
	}

	/// <summary>
	/// The coclass that implements IGPFeatureRecordSetLayer.
	/// </summary>
	[Guid("1CE6115F-A472-49A1-A228-88F601B3134E")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPFeatureRecordSetLayerClass : GPFeatureRecordSetLayer, Geodatabase.IGPValue, IGPFeatureRecordSetLayer, IGPLayerDescription, IGPFeatureRecordSet, IGPRecordSet, IGPRecordSet2, esriSystem.IClone, esriSystem.IPersistStream, esriSystem.IXMLSerialize
	{
		/// <summary>
		/// Returns the IGPDataType object belonging to this value, so a value can be checked
		/// against a type's validation methods.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPDataType get_DataType();
		
		/// <summary>
		/// IsEmpty and Empty work as a pair: the first reports the state and the second changes it.
		/// Both run on the native object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		
		/// <summary>
		/// GetAsText and SetAsText move the value to and from a BSTR string. SetAsText returns an
		/// IGPMessage, so a rejected text is reported through that object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr)] [In] string text);
		
		/// <summary>
		/// Marshaled as IUnknown into a plain object, so the signature fixes no renderer type.
		/// Callers must cast the result to the interface they expect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object GetRenderer();
		
		/// <summary>
		/// This property is an explicit IGPRecordSet2 member, so its getter and setter can be
		/// reached only through an IGPRecordSet2 reference. Each accessor carries its own
		/// InternalCall and marshaling attributes.
		/// </summary>
		extern Geodatabase.IRecordSet IGPRecordSet2.RecordSet
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface)]
			[param: In]
			set;
		}
		
		/// <summary>
		/// The object ID field name is read and written as a BSTR through IGPRecordSet2 only.
		/// </summary>
		extern string IGPRecordSet2.OIDFieldName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr)]
			[param: In]
			set;
		}
		
		/// <summary>
		/// A bool flag with its own getter and setter, reachable only through IGPRecordSet2.
		/// </summary>
		extern bool IGPRecordSet2.ExceededTransferLimit
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}
		
		/// <summary>
		/// Takes three BSTRs in the order URL, token, referer. GetLayerURL hands them back in the
		/// same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetLayerURL([MarshalAs(UnmanagedType.BStr)] [In] string URL, [MarshalAs(UnmanagedType.BStr)] [In] string token, [MarshalAs(UnmanagedType.BStr)] [In] string referer);
		
		/// <summary>
		/// The three strings arrive through out parameters that the native call fills. Callers
		/// receive them as separate variables rather than as a single return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetLayerURL([MarshalAs(UnmanagedType.BStr)] out string pUrl, [MarshalAs(UnmanagedType.BStr)] out string pToken, [MarshalAs(UnmanagedType.BStr)] out string pReferer);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
		
		/// <summary>
		/// The class ID comes back through an out Guid instead of a return value, following the
		/// IPersistStream shape.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IStream pstm);
		
		/// <summary>
		/// fClearDirty is an int in the COM BOOL convention, so callers pass nonzero or zero rather
		/// than true or false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IStream pstm, [In] int fClearDirty);
		
		/// <summary>
		/// The size bound comes back through an out _ULARGE_INTEGER, the COM unsigned 64-bit
		/// struct, not through a managed ulong.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out esriSystem._ULARGE_INTEGER pcbSize);
		
		/// <summary>
		/// Serialize and Deserialize exchange the object's content through IXMLSerializeData. This
		/// is a second persistence path next to the stream-based Load and Save.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IXMLSerializeData data);
	}

	/// <summary>
	/// The coclass that implements IGPFeatureRecordSetLayerType.
	/// </summary>
	[Guid("066DB363-BC31-468B-BDD1-D5E68E255041")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPFeatureRecordSetLayerTypeClass : GPFeatureRecordSetLayerType, IGPFeatureRecordSetLayerType, IGPFeatureRecordSetType, IGPRecordSetType, Geodatabase.IGPDataType, esriSystem.IClone
	{
		/// <summary>
		/// As in GPFeatureLayerTypeClass, the name is reachable both through get_Name and through
		/// the explicit IGPDataType.Name property on the next line.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.UID get_ControlCLSID();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IName get_FullName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_HelpFile();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int get_HelpContext();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MetadataFile();
		
		/// <summary>
		/// Builds a value for this type from a BSTR. The returned IGPValue can be cast to the
		/// record set layer value interfaces.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPValue CreateValue([MarshalAs(UnmanagedType.BStr)] [In] string text);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface)] [In] Geodatabase.IGPDataType Type);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern Geodatabase.IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface)] [In] Geodatabase.IGPValue Value, [MarshalAs(UnmanagedType.Interface)] [In] Geodatabase.IGPDomain Domain);
		
		/// <summary>
		/// The clone is returned as IClone, so callers cast it back to IGPDataType or to the record
		/// set layer type interfaces before use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
	}

	/// <summary>
	/// The coclass that implements IGPFeatureSchema.
	/// </summary>
	[Guid("81EA3E6E-11AB-477E-8DE6-44698EDF5DAC")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPFeatureSchemaClass : GPFeatureSchema, IGPSchema, IGPFeatureSchema, esriSystem.IClone, esriSystem.IPersistStream, esriSystem.IXMLSerialize
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void PopulateOutputValue([MarshalAs(UnmanagedType.BStr)] [In] string baseName, [MarshalAs(UnmanagedType.Interface)] [In] IGPParameter3 param, [MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IArray @params, [MarshalAs(UnmanagedType.Interface)] [In] IGPEnvironmentManager envMgr);
		
		/// <summary>
		/// Clone, Assign, IsEqual and IsIdentical have the same COM signatures as in the other
		/// classes here, and each one is dispatched to this schema's native object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IStream pstm);
		
		/// <summary>
		/// As in GPFeatureRecordSetLayerClass, fClearDirty is a COM BOOL int, and the stream is
		/// passed in as an IStream interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IStream pstm, [In] int fClearDirty);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out esriSystem._ULARGE_INTEGER pcbSize);
		
		/// <summary>
		/// XML persistence through IXMLSerializeData sits alongside the stream methods above.
		/// Deserialize reads content through the same data interface that Serialize writes to.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)] [In] esriSystem.IXMLSerializeData data);
	}
}
