/*
 * Declares the managed COM interop type for a geoprocessing feature-layer value. Every member is
 * an extern call that the runtime forwards to the native object activated from the class GUID, so
 * no logic runs in managed code. One object answers to layer, table view, data element, value,
 * describe, XML serialization, cloning and stream persistence interfaces. Several members exist
 * twice: once as public virtual accessors and once as explicit IGPTableView implementations. Which
 * one runs depends on the reference type the caller holds. A failing native call surfaces as a
 * COMException rather than a return code.
 */
using ESRI.ArcGIS;
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Server;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// FCanCreate with ComImport lets the C# new operator activate the native object by its GUID.
	/// ClassInterfaceType.None generates no class interface, so callers should work through the
	/// listed interfaces.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	[Guid("0E3D6DF3-8D43-4A0E-8290-8AB86297AB17")]
	[ClassInterface(ClassInterfaceType.None)]
	public class GPFeatureLayerClass : GPFeatureLayer, IGPFeatureLayer, IGPLayer, IDEGeoDataset, IGPTableView, IGPValue, IGPDescribe, IXMLSerialize, IClone, IPersistStream
	{
		/// <summary>
		/// Adds a single object ID to the FID set. The explicit IGPTableView.AddToFIDSet further
		/// down is a separate entry point, reached only through an IGPTableView reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddToFIDSet([In] int oid);
		/// <summary>
		/// BStr marshalling converts between the native BSTR and a .NET string in both directions.
		/// SpecialName marks this method and set_NameString as the accessor pair of an interface
		/// property.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_NameString();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_NameString([MarshalAs(UnmanagedType.BStr)][In] string pNamestring);
		/// <summary>
		/// The result arrives as an IEnvelope runtime-callable wrapper around a native envelope,
		/// not as a managed struct.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope get_AreaOfInterest();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_AreaOfInterest([MarshalAs(UnmanagedType.Interface)][In] IEnvelope ppExtent);
		/// <summary>
		/// Takes the area of interest as four plain doubles rather than an IEnvelope object, so the
		/// caller needs no geometry object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);
		/// <summary>
		/// Passing null to set_DataElement reaches native code as a null interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IDataElement get_DataElement();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DataElement([MarshalAs(UnmanagedType.Interface)][In] IDataElement ppDataElement);
		/// <summary>
		/// The int is blittable, so this accessor and its setter need no marshalling attribute,
		/// unlike the string and interface accessors around them.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern int get_LayerID();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerID([In] int LayerID);
		/// <summary>
		/// The layer's FIDSet; IGPTableView.FIDSet below is a separate slot on the same object.
		/// </summary>
		public virtual extern IFIDSet FIDSet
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
		/// The XML accessors exchange whole strings. Each get allocates a new .NET string from the
		/// returned BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDefinitionXML();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDefinitionXML([MarshalAs(UnmanagedType.BStr)][In] string pLayerDefinitionXML);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_LayerDataConnectionXML();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDataConnectionXML([MarshalAs(UnmanagedType.BStr)][In] string pLayerDataConnectionXML);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_MapName();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_MapName([MarshalAs(UnmanagedType.BStr)][In] string pMapName);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_DisplayName();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DisplayName([MarshalAs(UnmanagedType.BStr)][In] string pDisplayName);
		/// <summary>
		/// The result is typed only as object holding an IUnknown pointer. Callers cast it to the
		/// interface they expect, and a cast the native object does not support throws
		/// InvalidCastException.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDefinition();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDefinition([MarshalAs(UnmanagedType.IUnknown)][In] object ppLayerDefinition);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_LayerDataConnection();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_LayerDataConnection([MarshalAs(UnmanagedType.IUnknown)][In] object ppLayerDataConnection);
		/// <summary>
		/// Extent and SpatialReference are exchanged as COM interface pointers, so a null argument
		/// reaches native code as a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IEnvelope get_Extent();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_Extent([MarshalAs(UnmanagedType.Interface)][In] IEnvelope Extent);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ISpatialReference get_SpatialReference();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_SpatialReference([MarshalAs(UnmanagedType.Interface)][In] ISpatialReference SpatialReference);
		/// <summary>
		/// Explicit implementation, callable only after casting to IGPTableView. Code holding a
		/// GPFeatureLayerClass reference calls get_NameString and set_NameString instead.
		/// </summary>
		extern string IGPTableView.NameString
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
		/// DETable is exchanged as an IDETable interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IDETable get_DETable();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_DETable([MarshalAs(UnmanagedType.Interface)][In] IDETable ppDETable);
		/// <summary>
		/// FieldInfo has no public accessor on this class, so it is reachable only through an
		/// IGPTableView reference.
		/// </summary>
		extern IGPFieldInfo IGPTableView.FieldInfo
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
		/// WhereClause is likewise exposed only through IGPTableView. The string crosses as a BSTR
		/// in both directions.
		/// </summary>
		extern string IGPTableView.WhereClause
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
		/// Explicit counterpart of the public get_LayerID and set_LayerID, reached only through
		/// IGPTableView.
		/// </summary>
		extern int IGPTableView.LayerID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern IFIDSet IGPTableView.FIDSet
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Interface)]
			[param: In]
			set;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPTableView.AddToFIDSet([In] int oid);
		/// <summary>
		/// The table definition also appears in two forms: XML strings here and IUnknown objects at
		/// get_TableDefinition.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_TableDefinitionXML();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_TableDefinitionXML([MarshalAs(UnmanagedType.BStr)][In] string pTableDefinitionXML);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_TableDataConnectionXML();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_TableDataConnectionXML([MarshalAs(UnmanagedType.BStr)][In] string pTableDataConnectionXML);
		extern string IGPTableView.MapName
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr)]
			[param: In]
			set;
		}

		extern string IGPTableView.DisplayName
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
		/// The result has to be cast to a specific interface before use, as with the layer
		/// definition accessors.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_TableDefinition();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_TableDefinition([MarshalAs(UnmanagedType.IUnknown)][In] object ppTableDefinition);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object get_TableDataConnection();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern void set_TableDataConnection([MarshalAs(UnmanagedType.IUnknown)][In] object ppTableDataConnection);
		/// <summary>
		/// DataType has no setter on this class, so it is read-only through this type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPDataType get_DataType();
		/// <summary>
		/// IsEmpty and Empty form the value-state pair for this object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		/// <summary>
		/// The outcome is reported through the returned IGPMessage object rather than by throwing,
		/// so callers should inspect that result after each call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage SetAsText([MarshalAs(UnmanagedType.BStr)][In] string text);
		/// <summary>
		/// The return is marshalled from a VARIANT, so the .NET type of the result depends on what
		/// native code places in it, for example a string, a number or a COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Describe([MarshalAs(UnmanagedType.BStr)][In] string Name);
		/// <summary>
		/// Serialize writes through the supplied IXMLSerializeData, and Deserialize reads back
		/// through the same interface type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)][In] IXMLSerializeData data);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)][In] IXMLSerializeData data);
		/// <summary>
		/// Clone returns IClone, so callers cast the result back to the layer interface they need.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();
		/// <summary>
		/// Assign, IsEqual and IsIdentical all take the other object as an IClone interface
		/// pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)][In] IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)][In] IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)][In] IClone other);
		/// <summary>
		/// Reports the COM class ID through the out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([MarshalAs(UnmanagedType.Interface)][In] IStream pstm);
		/// <summary>
		/// fClearDirty is a COM BOOL passed as int: zero keeps the dirty state and any nonzero
		/// value clears it after saving.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// Under IPersistStream, GetSizeMax reports the maximum byte count Save needs, as a
		/// ULARGE_INTEGER struct through the out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
	}
}
