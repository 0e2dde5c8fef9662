/*
 * Exposes a COM geoprocessing layer value to managed code through extern InternalCall members,
 * which the runtime forwards to the COM object named by the class's Guid. Data moves through
 * paired get_/set_ accessors: strings as BSTRs; envelopes, spatial references, data elements and
 * FID sets as interface pointers; and the layer definition and data connection as raw IUnknown.
 * The object can be saved and restored in two ways, as XML through Serialize and Deserialize or as
 * a binary stream through the IPersistStream members, and it can be copied through the IClone
 * members. All state lives in the COM object, and the managed class holds no fields.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Wrapper class for the COM Component GPCatalogDynamicGroupLayer
	/// </summary>
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("10907EC7-825D-4689-99B8-B7546992BF41")]
	[ClassInterface(ClassInterfaceType.None)]
	public class GPCatalogDynamicGroupLayerClass : GPCatalogDynamicGroupLayer, ESRI.ArcGIS.Geodatabase.IGPValue, IGPCatalogDynamicGroupLayer, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset
	{
		/// <summary>
		/// The data type comes back as an IGPDataType interface pointer, converted from the native
		/// pointer by the marshaller.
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
		/// GetAsText and SetAsText move the value as a BSTR. SetAsText hands back an IGPMessage
		/// interface pointer for the caller to inspect, separate from any COM error, which the
		/// runtime turns into an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage SetAsText([In][MarshalAs(UnmanagedType.BStr)] string text);

		/// <summary>
		/// The property name goes in as a BSTR and the result comes back as a VARIANT. The
		/// marshaller converts it to a boxed managed value of whatever type the COM side chose, or
		/// to null for an empty VARIANT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Describe([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);

		/// <summary>
		/// Serialize and Deserialize read and write through the supplied IXMLSerializeData object,
		/// and the managed side only passes its interface pointer along.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		/// <summary>
		/// Under the standard IPersistStream contract, GetClassID fills the out Guid with the CLSID
		/// of the class that can reload the saved data.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		/// <summary>
		/// Load reads from the given IStream, and the stream should sit where a matching Save began
		/// writing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// Under IPersistStream, a nonzero fClearDirty clears the dirty flag after a successful
		/// save, while zero leaves it unchanged.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// The out ULARGE_INTEGER receives an upper bound, in bytes, on the stream space that Save
		/// will need.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_NameString();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_NameString([In][MarshalAs(UnmanagedType.BStr)] string pNamestring);

		/// <summary>
		/// The area of interest is read and written as an IEnvelope interface pointer, and
		/// SetAOICoords below takes bounds as four doubles instead of an envelope object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope get_AreaOfInterest();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_AreaOfInterest([In][MarshalAs(UnmanagedType.Interface)] IEnvelope ppExtent);

		/// <summary>
		/// The bounds are passed by value in x-min, y-min, x-max, y-max order. For example, 0, 0,
		/// 10, 5 describes a box 10 units wide and 5 units high.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IDataElement get_DataElement();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DataElement([In][MarshalAs(UnmanagedType.Interface)] IDataElement ppDataElement);

		/// <summary>
		/// The layer ID crosses the boundary as a plain 32-bit integer, with no marshalling
		/// conversion.
		/// </summary>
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
		public virtual extern void set_FIDSet([In][MarshalAs(UnmanagedType.Interface)] IFIDSet ppFIDSet);

		/// <summary>
		/// The layer definition and data connection are available both as BSTR XML strings here and
		/// as IUnknown-typed objects further down.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDefinitionXML();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDefinitionXML([In][MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDataConnectionXML();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDataConnectionXML([In][MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MapName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_MapName([In][MarshalAs(UnmanagedType.BStr)] string pMapName);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DisplayName([In][MarshalAs(UnmanagedType.BStr)] string pDisplayName);

		/// <summary>
		/// Because it is typed as IUnknown, the caller receives a plain object and must cast it to
		/// the COM interface it needs. The matching setter accepts any COM-visible object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDefinition();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDefinition([In][MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDataConnection();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDataConnection([In][MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);

		/// <summary>
		/// Extent and SpatialReference belong to IDEGeoDataset and travel as IEnvelope and
		/// ISpatialReference interface pointers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope get_Extent();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_Extent([In][MarshalAs(UnmanagedType.Interface)] IEnvelope Extent);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ISpatialReference get_SpatialReference();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_SpatialReference([In][MarshalAs(UnmanagedType.Interface)] ISpatialReference SpatialReference);
	}
}
