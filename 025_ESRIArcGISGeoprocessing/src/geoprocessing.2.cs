/*
 * Declares managed wrappers for two COM classes that model a graphics layer as a geoprocessing
 * value and as its matching data type. Each class carries its CLSID in a Guid attribute, and each
 * extern member is an InternalCall, so the runtime forwards every call to the underlying COM
 * object. No member has a managed body or managed fields: all state, including the layer's name,
 * extent, selection and definition, lives in the COM object. The value class reports its type
 * through DataType, and the type class builds values from text through CreateValue, so the two are
 * used as a pair.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Creating this class with new makes the runtime instantiate the COM object registered under
	/// this CLSID. ClassInterfaceType.None means no class interface is generated, so callers reach
	/// members through the interfaces listed in the declaration.
	/// </summary>
	[Guid("297D18CE-F4FF-4533-9A4E-E1DFA95BF1B4")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class GPGraphicsLayerClass : GPGraphicsLayer, ESRI.ArcGIS.Geodatabase.IGPValue, IGPGraphicsLayer, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset
	{
		/// <summary>
		/// Read-only; gives the data type object describing this value, which is expected to be of
		/// the kind declared further down.
		/// </summary>
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPDataType DataType
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		/// <summary>
		/// IsEmpty and Empty come from the geoprocessing value interface; Empty clears the value in
		/// the COM object rather than in any managed state.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsEmpty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Empty();
		/// <summary>
		/// Strings cross the boundary as COM BSTRs, as the MarshalAs attributes on this and the
		/// other string members specify.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetAsText();
		/// <summary>
		/// Parses text into the value and reports the outcome through the returned message object
		/// instead of through the return type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr), In] string text);
		/// <summary>
		/// The property name goes in as a BSTR, and the result comes back marshaled as a VARIANT,
		/// so callers get a boxed object whose runtime type depends on the property asked for.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public extern virtual object Describe([MarshalAs(UnmanagedType.BStr), In] string Name);
		/// <summary>
		/// Clone, Assign, IsEqual and IsIdentical follow the COM cloning contract; their arguments
		/// and results are typed as IClone, so callers cast them back to the layer interfaces.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Assign([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsEqual([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Serialize([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Deserialize([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// GetClassID through GetSizeMax implement stream persistence; the class ID is written
		/// through an out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void GetClassID(out Guid pClassID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void IsDirty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Load([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IStream pstm);
		/// <summary>
		/// fClearDirty is an int, following the COM convention in which a nonzero value asks the
		/// object to reset its dirty state after saving.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Save([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// The maximum byte size needed for Save comes back as a 64-bit unsigned structure, not as
		/// a managed long.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
		/// <summary>
		/// Each property's getter and setter is marked InternalCall on its own, so both accessors
		/// go straight to the COM object.
		/// </summary>
		public extern virtual string NameString
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr), In]
			set;
		}
		/// <summary>
		/// The envelope is passed as a COM interface pointer, and the setter takes the caller's
		/// envelope object across the boundary.
		/// </summary>
		public extern virtual ESRI.ArcGIS.Geometry.IEnvelope AreaOfInterest
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface), In]
			set;
		}
		/// <summary>
		/// Sets the area of interest from four raw coordinates rather than an envelope object. The
		/// names imply xMin at most xMax and yMin at most yMax, a rule this wrapper does not check.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement DataElement
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface), In]
			set;
		}
		public extern virtual int LayerID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}
		/// <summary>
		/// The feature ID set picks out a subset of records and is passed as an interface pointer
		/// in both directions.
		/// </summary>
		public extern virtual ESRI.ArcGIS.Geodatabase.IFIDSet FIDSet
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface), In]
			set;
		}
		/// <summary>
		/// The layer definition and the data connection each have a string XML form here and an
		/// untyped object form below.
		/// </summary>
		public extern virtual string LayerDefinitionXML
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr), In]
			set;
		}
		public extern virtual string LayerDataConnectionXML
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr), In]
			set;
		}
		public extern virtual string MapName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr), In]
			set;
		}
		public extern virtual string DisplayName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr), In]
			set;
		}
		/// <summary>
		/// Marshaled as a bare IUnknown, so callers must query the returned object for a concrete
		/// interface before using it.
		/// </summary>
		public extern virtual object LayerDefinition
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.IUnknown)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.IUnknown), In]
			set;
		}
		public extern virtual object LayerDataConnection
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.IUnknown)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.IUnknown), In]
			set;
		}
		public extern virtual ESRI.ArcGIS.Geometry.IEnvelope Extent
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface), In]
			set;
		}
		public extern virtual ESRI.ArcGIS.Geometry.ISpatialReference SpatialReference
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface), In]
			set;
		}
	}
	/// <summary>
	/// This wrapper declares the data type matching the graphics layer value, again bound to a COM
	/// class by its CLSID, with every member forwarded to native code.
	/// </summary>
	[Guid("EDE85395-2737-4FFB-AC64-21F962BD2036")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	[ComImport]
	public class GPGraphicsLayerTypeClass : GPGraphicsLayerType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPGraphicsLayerType, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.DataSourcesFile.IGPLayerType, ESRI.ArcGIS.Geodatabase.IDEGeoDatasetType, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
	{
		public extern virtual string Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		public extern virtual string DisplayName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		public extern virtual ESRI.ArcGIS.esriSystem.UID ControlCLSID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		public extern virtual ESRI.ArcGIS.esriSystem.IName FullName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		public extern virtual string HelpFile
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		public extern virtual int HelpContext
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}
		public extern virtual string MetadataFile
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
		}
		/// <summary>
		/// Builds a new value object from text. Any parse failure is reported by the COM object,
		/// since this wrapper holds no logic of its own.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([MarshalAs(UnmanagedType.BStr), In] string text);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
		/// <summary>
		/// Checks a value against an optional domain, and the returned message object carries the
		/// result.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue Value, [MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Assign([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsEqual([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone other);
		/// <summary>
		/// The open and save filter arrays are read-only and are returned as COM arrays whose
		/// elements callers must cast.
		/// </summary>
		public extern virtual ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		public extern virtual ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}
}
