/*
 * Wraps a COM-creatable geoprocessing value that holds building scene discipline layer data. The
 * class carries ComImport and a Guid, so constructing it has the runtime create the COM object
 * with that CLSID. Every member is an extern InternalCall declaration, so no C# body runs and each
 * call is forwarded to that COM object. A value can be filled from text, made to hold other
 * layers, queried through Describe, cloned, and written to or read from XML or a stream.
 * ClassInterfaceType.None means COM callers reach the object only through the interfaces it lists.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Wrapper class for the 'esriGeoprocessing.GPBuildingSceneDisciplineLayer' ESRI ArcGIS COM Object
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("582CB2C4-5C92-4974-933C-8B719A26EBE3")]
	public class GPBuildingSceneDisciplineLayerClass : GPBuildingSceneDisciplineLayer, ESRI.ArcGIS.Geodatabase.IGPValue, IGPBuildingSceneDisciplineLayer, IGPCompositeLayer, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer
	{
		
		#region Overridable properties and methods
		/// <summary>
		/// Returns the data type that governs this value; MarshalAs(Interface) has the runtime wrap
		/// the returned COM interface pointer in a .NET wrapper object.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();
		/// <summary>
		/// IsEmpty and Empty come from IGPValue: the first reports whether the value holds data,
		/// and the second clears it.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		/// <summary>
		/// GetAsText and SetAsText turn the value into text and back, with strings passed as COM
		/// BSTRs in both directions.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		/// <summary>
		/// SetAsText returns its outcome as an IGPMessage object, so callers read that message to
		/// learn how the text was taken.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr)] [In] string text);
		/// <summary>
		/// Add accepts any IGPLayer, and this class itself implements IGPLayer, so a value of this
		/// type can be passed to Add on another composite.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Add([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer);
		/// <summary>
		/// Remove takes a zero-or-greater position rather than a layer reference, so a caller has
		/// to know where the layer sits in the collection.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Remove([In] int Index);
		/// <summary>
		/// Clear empties the layer collection in one call instead of repeated Remove calls.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Clear();
		/// <summary>
		/// MarshalAs(Struct) on an object return means a COM VARIANT, so the .NET type of the
		/// result depends on what the COM side places in it for the requested Name.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Describe([MarshalAs(UnmanagedType.BStr)] [In] string Name);
		/// <summary>
		/// Clone returns the copy as IClone, so callers cast it back to the interface they need.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
		/// <summary>
		/// Assign copies state from src into this existing object, unlike Clone, which creates a
		/// new one.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IClone src);
		/// <summary>
		/// IsEqual compares content, while IsIdentical asks whether other refers to this same
		/// object.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IClone other);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IClone other);
		/// <summary>
		/// Serialize and Deserialize write and read the value through an IXMLSerializeData object
		/// supplied by the caller.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// GetClassID, IsDirty, Load, Save and GetSizeMax make up the standard COM IPersistStream
		/// interface for binary persistence.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Load([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IStream pstm);
		/// <summary>
		/// fClearDirty is a COM BOOL passed as int; under IPersistStream, a nonzero value asks the
		/// object to clear its dirty state once the save succeeds.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void Save([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// GetSizeMax reports the maximum number of bytes Save may write as a 64-bit unsigned COM
		/// structure, which callers can use to size a stream.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
		/// <summary>
		/// The get_ and set_ pairs below carry the IGPLayer properties as separate accessor
		/// methods, one getter and one setter per property.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_NameString();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_NameString([MarshalAs(UnmanagedType.BStr)] [In] string pNamestring);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_AreaOfInterest();
		/// <summary>
		/// set_AreaOfInterest passes an IEnvelope interface reference to the COM object.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_AreaOfInterest([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.Geometry.IEnvelope ppExtent);
		/// <summary>
		/// SetAOICoords sets the area of interest from four separate doubles instead of an
		/// IEnvelope object.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement get_DataElement();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_DataElement([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.Geodatabase.IDataElement ppDataElement);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern int get_LayerID();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerID([In] int LayerID);
		/// <summary>
		/// get_FIDSet and set_FIDSet exchange an IFIDSet interface for the layer.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet get_FIDSet();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_FIDSet([MarshalAs(UnmanagedType.Interface)] [In] ESRI.ArcGIS.Geodatabase.IFIDSet ppFIDSet);
		/// <summary>
		/// The layer definition and data connection are exposed twice: as XML strings here and as
		/// object references further down.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDefinitionXML();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDefinitionXML([MarshalAs(UnmanagedType.BStr)] [In] string pLayerDefinitionXML);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDataConnectionXML();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDataConnectionXML([MarshalAs(UnmanagedType.BStr)] [In] string pLayerDataConnectionXML);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MapName();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_MapName([MarshalAs(UnmanagedType.BStr)] [In] string pMapName);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_DisplayName([MarshalAs(UnmanagedType.BStr)] [In] string pDisplayName);
		/// <summary>
		/// The layer definition travels as a raw IUnknown, so callers cast the returned object to
		/// the interface they expect.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDefinition();
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDefinition([MarshalAs(UnmanagedType.IUnknown)] [In] object ppLayerDefinition);
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return : MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDataConnection();
		/// <summary>
		/// set_LayerDataConnection passes its argument as IUnknown, so any COM object can be handed
		/// over at this boundary.
		/// </summary>
		[System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDataConnection([MarshalAs(UnmanagedType.IUnknown)] [In] object ppLayerDataConnection);
		#endregion
	}
}
