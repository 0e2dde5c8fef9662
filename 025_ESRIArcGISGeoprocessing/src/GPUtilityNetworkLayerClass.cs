/*
 * Declares the managed face of a COM class that holds one utility network layer value. Because of
 * [ComImport] and the Guid, creating it with new asks COM for the object with that CLSID, and
 * every method is an extern InternalCall that the runtime forwards to that object. No fields exist
 * on the managed side, so names, area of interest, data element, layer ID, FID set, layer
 * definition, extent and spatial reference all live in the COM object and are read and written
 * through get_/set_ method pairs. With ClassInterfaceType.None no class interface is generated, so
 * callers normally work through the listed interfaces: layer properties, geodataset extent, value
 * text and emptiness, describe, XML serialization, cloning and stream persistence.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Display a utility network.
	/// </summary>
	[ComImport]
	[Guid("001F3EB3-4623-4FB6-8199-0D172FAB22B6")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class GPUtilityNetworkLayerClass : GPUtilityNetworkLayer, IGPUtilityNetworkLayer, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset, ESRI.ArcGIS.Geodatabase.IGPValue, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream
	{
		// Methods
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_NameString();
		/// <summary>
		/// The string crosses as a COM BSTR, so the marshaller builds a BSTR from the managed
		/// string for the call, and a null string is passed as a null BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_NameString([In, MarshalAs(UnmanagedType.BStr)] string pNamestring);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geometry.IEnvelope get_AreaOfInterest();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_AreaOfInterest([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope ppExtent);
		/// <summary>
		/// Takes the area of interest as four raw doubles instead of an IEnvelope, in the order min
		/// x, min y, max x, max y; for example a box from corner (2, 1) to corner (12, 6) is passed
		/// as 2, 1, 12, 6.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement get_DataElement();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_DataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement ppDataElement);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int get_LayerID();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerID([In] int LayerID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet get_FIDSet();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_FIDSet([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFIDSet ppFIDSet);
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
		/// The layer definition is typed only as IUnknown, so the caller must cast the result to
		/// the interface it needs; a cast the COM object does not support fails with
		/// InvalidCastException.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDefinition();
		/// <summary>
		/// Accepts any COM object, passed as IUnknown; its interfaces are not checked on the
		/// managed side before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDefinition([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDataConnection();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void set_LayerDataConnection([In, MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);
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
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		/// <summary>
		/// The outcome of parsing the text is handed back as an IGPMessage object for the caller to
		/// inspect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);
		/// <summary>
		/// The result is marshalled from a VARIANT, so the managed type of the returned object
		/// depends on what the COM side puts in it, such as a string, a number or a COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Describe([In, MarshalAs(UnmanagedType.BStr)] string Name);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// Reads the state written by Serialize back from the same kind of IXMLSerializeData
		/// container.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
		/// <summary>
		/// The copy comes back typed as IClone, so it must be cast to reach the layer or value
		/// interfaces.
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
		/// Under IPersistStream this is the CLSID to create before calling Load on a saved stream.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		/// <summary>
		/// Reads state from a stream that Save on this class wrote, picking up at the stream's
		/// current position.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
		/// <summary>
		/// fClearDirty is a COM BOOL carried as int: any nonzero value clears the dirty state once
		/// the save succeeds, zero leaves it as it was.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// Reports, in a 64-bit unsigned structure, the largest number of bytes Save may write, so
		/// a caller can size the stream first.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
	}
}
