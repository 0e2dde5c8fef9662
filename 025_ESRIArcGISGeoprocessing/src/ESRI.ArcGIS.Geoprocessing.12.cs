/*
 * Declares three creatable COM coclass wrappers for geoprocessing: a subtype layer value, its
 * matching data type, and a scale-suggestion tool. Each class carries a fixed CLSID, so
 * constructing one with new asks COM to create that coclass. Every member is an extern
 * InternalCall stub whose work is done inside the COM object, not in managed code. The value and
 * type classes reach each other through get_DataType, which returns an IGPDataType, and
 * CreateValue, which returns an IGPValue. MarshalAs attributes fix how strings, interface pointers
 * and variants cross between managed code and COM.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.Geoprocessing
{

	/// <summary>
	/// With ClassInterfaceType.None no class interface is generated, so callers reach the object
	/// through the interfaces listed here. FCanCreate marks the coclass as one clients may create
	/// directly.
	/// </summary>
	[ComImport]
	[Guid("E3397E82-031F-41C8-B84F-C7ADC26DE352")]
	[System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPSubtypeLayerClass : ESRI.ArcGIS.Geoprocessing.GPSubtypeLayer, IGPValue, IGPSubtypeLayer, IGPDescribe, IClone, IXMLSerialize, IPersistStream, IGPLayer, IDEGeoDataset
	{
		#region IGPValue Implementation

		/// <summary>
		/// SpecialName marks get_ and set_ methods as property accessors. The returned interface
		/// pointer is wrapped by the runtime in a managed proxy, so a failed COM call surfaces as
		/// an exception rather than a status code.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPDataType get_DataType();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		/// <summary>
		/// Text comes back as a BSTR, which the runtime converts to a managed string and frees.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		/// <summary>
		/// SetAsText returns an IGPMessage object instead of a plain flag, so any outcome of
		/// applying the text has to be read from that object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr), In] string text);

		#endregion

		#region IGPDescribe Implementation

		/// <summary>
		/// The result is marshaled from a VARIANT. The caller therefore gets a boxed number, a
		/// string, a COM object wrapper or, for an empty variant, null, depending on what the COM
		/// side puts in it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Describe([MarshalAs(UnmanagedType.BStr), In] string Name);

		#endregion

		#region IClone Implementation

		/// <summary>
		/// Clone is typed as IClone, so callers cast the copy to whichever interface they need.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface), In] IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface), In] IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] IClone other);

		#endregion

		#region IXMLSerialize Implementation

		/// <summary>
		/// Serialize and Deserialize both work through an IXMLSerializeData supplied by the caller.
		/// This class holds no managed state of its own to write or read.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface), In] IXMLSerializeData data);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface), In] IXMLSerializeData data);

		#endregion

		#region IPersistStream Implementation

		/// <summary>
		/// The CLSID is written through the out parameter, not returned, matching the COM
		/// IPersistStream signature.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([MarshalAs(UnmanagedType.Interface), In] IStream pstm);
		/// <summary>
		/// fClearDirty is a COM BOOL carried as an int. Any nonzero value asks the object to clear
		/// its dirty state after saving, and zero leaves that state alone.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([MarshalAs(UnmanagedType.Interface), In] IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// _ULARGE_INTEGER is the 64-bit unsigned size structure from the COM stream API. It is
		/// filled with an upper bound on the bytes Save would write.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		#endregion

		#region IDEGeoDataset Implementation

		/// <summary>
		/// Each get_/set_ pair in this region backs one read-write property of IDEGeoDataset.
		/// String values cross as BSTRs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_NameString();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_NameString([MarshalAs(UnmanagedType.BStr), In] string pNamestring);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope get_AreaOfInterest();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_AreaOfInterest([MarshalAs(UnmanagedType.Interface), In] IEnvelope ppExtent);
		/// <summary>
		/// Sets the area of interest from four raw coordinates in min-x, min-y, max-x, max-y order,
		/// instead of through an IEnvelope as set_AreaOfInterest does.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IDataElement get_DataElement();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DataElement([MarshalAs(UnmanagedType.Interface), In] IDataElement ppDataElement);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern int get_LayerID();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerID([In] int LayerID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IFIDSet get_FIDSet();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_FIDSet([MarshalAs(UnmanagedType.Interface), In] IFIDSet ppFIDSet);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDefinitionXML();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDefinitionXML([MarshalAs(UnmanagedType.BStr), In] string pLayerDefinitionXML);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDataConnectionXML();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDataConnectionXML([MarshalAs(UnmanagedType.BStr), In] string pLayerDataConnectionXML);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MapName();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_MapName([MarshalAs(UnmanagedType.BStr), In] string pMapName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DisplayName([MarshalAs(UnmanagedType.BStr), In] string pDisplayName);
		/// <summary>
		/// LayerDefinition and LayerDataConnection travel as bare IUnknown pointers. The managed
		/// side therefore receives an untyped object and must cast it to a concrete interface
		/// before use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDefinition();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDefinition([MarshalAs(UnmanagedType.IUnknown), In] object ppLayerDefinition);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDataConnection();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object ppLayerDataConnection);
		/// <summary>
		/// The envelope is passed as a COM interface pointer. Whether the object keeps that
		/// reference or copies it is decided on the COM side.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope get_Extent();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_Extent([MarshalAs(UnmanagedType.Interface), In] IEnvelope Extent);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ISpatialReference get_SpatialReference();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_SpatialReference([MarshalAs(UnmanagedType.Interface), In] ISpatialReference SpatialReference);

		#endregion

	}

	/// <summary>
	/// Same creatable, interface-only pattern as the value class above, under its own CLSID.
	/// </summary>
	[ComImport]
	[Guid("FC4590B5-3BFB-4E66-9C08-D62118B81939")]
	[System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPSubtypeLayerTypeClass : ESRI.ArcGIS.Geoprocessing.GPSubtypeLayerType, IGPDataType, IGPSubtypeLayerType, IClone, IGPLayerType, IDEGeoDatasetType, IGxFilterInfo
	{
		#region IGPDataType Implementation

		/// <summary>
		/// get_Name is the public accessor.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		/// <summary>
		/// Explicit interface member that satisfies IGPDataType.Name. Code holding an IGPDataType
		/// reference reads Name through the interface, while code holding this class type calls
		/// get_Name.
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
		/// Turns text, passed as a BSTR, into a new IGPValue. The concrete class of the returned
		/// value is chosen by the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPValue CreateValue([MarshalAs(UnmanagedType.BStr), In] string text);
		/// <summary>
		/// ValidateDataType takes another IGPDataType, and ValidateValue takes a value together
		/// with an IGPDomain. Both report through a returned IGPMessage rather than a boolean.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface), In] IGPDataType Type);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface), In] IGPValue Value, [MarshalAs(UnmanagedType.Interface), In] IGPDomain Domain);

		#endregion

		#region IClone Implementation

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface), In] IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface), In] IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] IClone other);

		#endregion

		#region IGxFilterInfo Implementation

		/// <summary>
		/// Filter lists come back as an untyped IArray, so each element must be fetched and cast by
		/// the caller.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IArray get_OpenGxObjectFilters();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IArray get_SaveGxObjectFilters();

		#endregion
	}

	/// <summary>
	/// The scale-suggestion tool implements only IGPFunction, so its whole surface is the licensing
	/// check, renderer lookup, validation and execution below.
	/// </summary>
	[ComImport]
	[Guid("6059DC33-1484-4638-B010-96BF0CC29A10")]
	[System.Runtime.InteropServices.ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPSuggestDefaultScalesClass : ESRI.ArcGIS.Geoprocessing.GPSuggestDefaultScales, IGPFunction
	{
		#region IGPFunction Implementation

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		/// <summary>
		/// The renderer comes back as a VARIANT, so the caller may receive null, a boxed value or a
		/// COM object wrapper.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([MarshalAs(UnmanagedType.Interface), In] IGPParameter pParam);
		/// <summary>
		/// Parameter values arrive as an untyped IArray with the updateValues flag and an
		/// environment manager. Results come back as an IGPMessages collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessages Validate([MarshalAs(UnmanagedType.Interface), In] IArray paramvalues, [In] bool updateValues, [MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager envMgr);
		/// <summary>
		/// Nothing is returned. The only outputs the signature allows pass through the
		/// caller-supplied objects, and a failing HRESULT surfaces as an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([MarshalAs(UnmanagedType.Interface), In] IArray paramvalues, [MarshalAs(UnmanagedType.Interface), In] ITrackCancel TrackCancel, [MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager envMgr, [MarshalAs(UnmanagedType.Interface), In] IGPMessages message);

		#endregion

	}

}
