/*
 * Declares managed wrappers for three COM classes of the geoprocessing library: a network dataset
 * layer value, a data type class that builds IGPValue objects from text and validates them, and a
 * travel mode choice list. Each class carries ComImport and a Guid, so creating one with new asks
 * COM for the object registered under that CLSID. No extern member has a managed body; the runtime
 * forwards each call to the matching interface slot on that COM object. The classes declare no
 * fields, so all state lives in the unmanaged object and the managed instance only holds a
 * reference to it.
 */
namespace ESRI.ArcGIS.Geoprocessing
{

	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// ClassInterfaceType.None means no class interface is generated. Callers reach the object
	/// through the interfaces listed here, and casting to any of them becomes a QueryInterface on
	/// the COM object.
	/// </summary>
	[Guid("C9C873DC-BA4E-47DB-AE78-75ADB28FA99E")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPNetworkDatasetLayerClass : GPNetworkDatasetLayer, IGPNetworkDatasetLayer, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset, ESRI.ArcGIS.Geodatabase.IGPValue, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream
	{
		/// <summary>
		/// Accessors are written as get_ and set_ method pairs rather than C# properties, so on
		/// this class type they are called as ordinary methods.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_NameString();
		
		/// <summary>
		/// The managed string is marshaled as a BSTR for the call, and the returned BSTR comes back
		/// as a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
		
		/// <summary>
		/// The area of interest is passed as an IEnvelope interface pointer; SetAOICoords below
		/// sets it from raw numbers instead of an envelope object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_AreaOfInterest();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_AreaOfInterest([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope ppExtent);
		
		/// <summary>
		/// All four arguments are doubles, so the compiler cannot catch a swapped pair. For
		/// example, SetAOICoords(0, 0, 10, 5) and SetAOICoords(0, 10, 0, 5) both compile, but they
		/// give different bounds.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
		
		/// <summary>
		/// The data element crosses as an interface pointer, so the getter returns whatever
		/// IDataElement the COM object currently holds.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement get_DataElement();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_DataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement ppDataElement);
		
		/// <summary>
		/// The layer ID is a plain 32-bit int with no marshaling attribute.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int get_LayerID();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerID([In] int LayerID);
		
		/// <summary>
		/// The FID set is exchanged as an IFIDSet interface pointer in both directions.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet get_FIDSet();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFIDSet ppFIDSet);
		
		/// <summary>
		/// The layer definition and data connection come in two forms: XML text here, and IUnknown
		/// objects further down.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDefinitionXML();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDefinitionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDataConnectionXML();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDataConnectionXML([In, MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MapName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_MapName([In, MarshalAs(UnmanagedType.BStr)] string pMapName);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_DisplayName([In, MarshalAs(UnmanagedType.BStr)] string pDisplayName);
		
		/// <summary>
		/// The result is typed as object because it is marshaled as IUnknown. Callers must cast it
		/// to the interface they expect, and a cast the COM object does not support throws
		/// InvalidCastException.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDefinition();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDataConnection();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);
		
		/// <summary>
		/// Extent and spatial reference are separate settable members from the area of interest
		/// above, and each is passed as its own interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_Extent();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_Extent([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope Extent);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geometry.ISpatialReference get_SpatialReference();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_SpatialReference([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference SpatialReference);
		
		/// <summary>
		/// This returns the IGPDataType that describes this value, typed only as the interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();
		
		/// <summary>
		/// IsEmpty and Empty form a query and reset pair on the same object, so Empty followed by
		/// IsEmpty lets a caller check the reset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		
		/// <summary>
		/// GetAsText and SetAsText are the text form of the value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		
		/// <summary>
		/// SetAsText returns its outcome as an IGPMessage object, so a caller that discards the
		/// return value also loses that outcome.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
		
		/// <summary>
		/// UnmanagedType.Struct on an object return marshals a VARIANT. The managed result may
		/// therefore be a boxed number, a string, a COM object or null, depending on the variant
		/// that comes back for the property name passed in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
		
		/// <summary>
		/// Serialize writes to, and Deserialize reads from, the IXMLSerializeData object that the
		/// caller supplies.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		/// <summary>
		/// Clone is typed as IClone, so the caller must cast the copy back to
		/// IGPNetworkDatasetLayer or another listed interface before using it as a layer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		
		/// <summary>
		/// Assign takes its source as IClone, so any object exposing that interface can be passed
		/// at compile time.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
		
		/// <summary>
		/// IsEqual and IsIdentical both compare against another IClone and return bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		/// <summary>
		/// GetClassID reports the CLSID through an out Guid, so the caller must supply an out
		/// variable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);
		
		/// <summary>
		/// The IPersistStream group runs from GetClassID to GetSizeMax and works on the library's
		/// IStream type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
		
		/// <summary>
		/// fClearDirty is declared as an int rather than a bool, so pass 1 or 0.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		
		/// <summary>
		/// The maximum size comes back through an out _ULARGE_INTEGER struct rather than a managed
		/// long.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
	}
	
	/// <summary>
	/// Wraps the data type object. Through IGxFilterInfo it exposes browse filters, and through
	/// IGPDataType it exposes naming, value creation and validation.
	/// </summary>
	[Guid("92694B15-FE2B-4437-9F14-AAB8E3D746BC")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPNetworkDatasetLayerTypeClass : GPNetworkDatasetLayerType, IGPNetworkDatasetLayerType, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo, ESRI.ArcGIS.Geodatabase.IGPDataType, ESRI.ArcGIS.esriSystem.IClone
	{
		/// <summary>
		/// The open and save filter sets come back as two separate IArray objects, and the caller
		/// casts their elements as needed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IArray get_OpenGxObjectFilters();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IArray get_SaveGxObjectFilters();
		
		/// <summary>
		/// get_Name is the public virtual accessor on the class type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_Name();
		/// <summary>
		/// This explicit implementation of IGPDataType.Name is reachable only through a reference
		/// typed as IGPDataType, while get_Name above serves class-typed references.
		/// </summary>
		extern string ESRI.ArcGIS.Geodatabase.IGPDataType.Name { get; }
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.UID get_ControlCLSID();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IName get_FullName();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_HelpFile();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int get_HelpContext();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MetadataFile();
		
		/// <summary>
		/// CreateValue builds a value from text and returns it as the general IGPValue interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
		
		/// <summary>
		/// ValidateDataType checks another data type passed in, and ValidateValue checks a value
		/// against a domain. Both report through an IGPMessage return.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
		
		/// <summary>
		/// This class declares its own IClone members, so calls on it go to this class's COM
		/// object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
	}
	
	/// <summary>
	/// Wraps the travel mode choice list. It implements IGPChoiceList alongside the same clone, XML
	/// and stream persistence interfaces as the layer class.
	/// </summary>
	[Guid("0017683F-7560-462A-B726-55B5D8DB0C03")]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport()]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPNetworkTravelModeChoiceListClass : GPNetworkTravelModeChoiceList, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.Geodatabase.IGPChoiceList
	{
		/// <summary>
		/// These four IClone members have the same signatures as in the two classes above.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
		
		/// <summary>
		/// XML round trips go through IXMLSerializeData, in the same way as for the layer class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		
		/// <summary>
		/// GetClassID, IsDirty, Load, Save and GetSizeMax repeat the IPersistStream shape used by
		/// the layer class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
		
		/// <summary>
		/// MakeChoiceList takes an IArray of values and an IGPDomain, and returns the result as an
		/// IGPCodedValueDomain interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPCodedValueDomain MakeChoiceList([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray Value, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
	}
}
