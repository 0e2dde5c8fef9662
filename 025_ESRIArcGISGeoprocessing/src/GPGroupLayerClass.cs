/*
 * Exposes a native group-layer geoprocessing value to .NET. Because the class is ComImport and
 * every method is extern, constructing it creates the COM class registered under the Guid, and
 * each call is forwarded to that object with arguments converted as the marshaling attributes say.
 * One instance answers as a value, a composite layer, a describable object, a cloneable object, an
 * XML-serializable and stream-persistable object, a layer and a geodataset, so callers cast
 * between these interfaces without creating a new object. No managed fields are declared, so all
 * state lives in the native object.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// ClassInterfaceType.None generates no class interface, so clients reach the methods through
	/// the listed interfaces; FCanCreate lets the type be created with new.
	/// </summary>
	[ComImport, Guid("10957268-803E-4cb4-BD9C-C2B660B98BDF"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPGroupLayerClass : GPGroupLayer, ESRI.ArcGIS.Geodatabase.IGPValue, IGPGroupLayer, IGPCompositeLayer, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer, ESRI.ArcGIS.Geodatabase.IDEGeoDataset
	{
		#region Methods

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPDataType get_DataType();

		public extern virtual bool IsEmpty();

		public extern virtual void Empty();

		/// <summary>
		/// The native BSTR result is converted into a managed string by the marshaler.
		/// </summary>
		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetAsText();

		/// <summary>
		/// The outcome of parsing the text comes back as a message object, which the caller must
		/// examine to learn how the text was handled.
		/// </summary>
		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In][MarshalAs(UnmanagedType.BStr)] string text);

		/// <summary>
		/// The layer crosses the boundary as an interface pointer, so a managed object passed here
		/// must be usable through COM as IGPLayer.
		/// </summary>
		public extern virtual void Add([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer);

        public extern virtual void Remove([In] int Index);

		public extern virtual void Clear();

        /// <summary>
        /// The result is a VARIANT unboxed into an object whose runtime type depends on the
        /// requested name, so the caller must cast it.
        /// </summary>
        [return : MarshalAs(UnmanagedType.Struct)]
        public extern virtual object Describe([In][MarshalAs(UnmanagedType.BStr)] string Name);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();

		public extern virtual void Assign([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

		public extern virtual bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		public extern virtual bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		public extern virtual void Serialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		public extern virtual void Deserialize([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		/// <summary>
		/// GetClassID, IsDirty, Load, Save and GetSizeMax together make up the stream-persistence
		/// contract; Load reads what Save wrote.
		/// </summary>
		public extern virtual void GetClassID([Out] out Guid pClassID);

		public extern virtual void IsDirty();

		public extern virtual void Load([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL passed as an int: any nonzero value means true.
		/// </summary>
		public extern virtual void Save([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// Reports an upper bound on the bytes Save would write, as an unsigned 64-bit value.
		/// </summary>
		public extern virtual void GetSizeMax([Out] out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

		/// <summary>
		/// Each get_ and set_ pair is the accessor of one COM property; a value written through
		/// set_ is read back through get_ from the native object.
		/// </summary>
		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_NameString();

		public extern virtual void set_NameString([In][MarshalAs(UnmanagedType.BStr)] string pNamestring);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geometry.IEnvelope get_AreaOfInterest();

		public extern virtual void set_AreaOfInterest([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope ppExtent);

		/// <summary>
		/// Sets the area of interest from four numbers instead of an envelope; for example (0, 0,
		/// 10, 5) gives a rectangle 10 units wide and 5 high.
		/// </summary>
		public extern virtual void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement get_DataElement();

		public extern virtual void set_DataElement([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement ppDataElement);

		public extern virtual int get_LayerID();

		public extern virtual void set_LayerID([In] int LayerID);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IFIDSet get_FIDSet();

		public extern virtual void set_FIDSet([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IFIDSet ppFIDSet);

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_LayerDefinitionXML();

		public extern virtual void set_LayerDefinitionXML([In][MarshalAs(UnmanagedType.BStr)] string pLayerDefinitionXML);

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_LayerDataConnectionXML();

		public extern virtual void set_LayerDataConnectionXML([In][MarshalAs(UnmanagedType.BStr)] string pLayerDataConnectionXML);

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_MapName();

		public extern virtual void set_MapName([In][MarshalAs(UnmanagedType.BStr)] string pMapName);

		[return : MarshalAs(UnmanagedType.BStr)]
		public extern virtual string get_DisplayName();

		public extern virtual void set_DisplayName([In][MarshalAs(UnmanagedType.BStr)] string pDisplayName);

		/// <summary>
		/// IUnknown marshaling returns the bare object, so the caller must cast it to the interface
		/// it needs.
		/// </summary>
		[return : MarshalAs(UnmanagedType.IUnknown)]
		public extern virtual object get_LayerDefinition();

		public extern virtual void set_LayerDefinition([In][MarshalAs(UnmanagedType.IUnknown)] object ppLayerDefinition);

		[return : MarshalAs(UnmanagedType.IUnknown)]
		public extern virtual object get_LayerDataConnection();

		public extern virtual void set_LayerDataConnection([In][MarshalAs(UnmanagedType.IUnknown)] object ppLayerDataConnection);

		/// <summary>
		/// Extent and spatial reference come from the geodataset interface and describe the layer's
		/// geographic bounds.
		/// </summary>
		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geometry.IEnvelope get_Extent();

		public extern virtual void set_Extent([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope Extent);

		[return : MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geometry.ISpatialReference get_SpatialReference();

		public extern virtual void set_SpatialReference([In][MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference SpatialReference);
		#endregion
	}
}
