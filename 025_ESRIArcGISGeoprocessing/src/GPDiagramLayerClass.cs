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
    /// Represents a Diagram Layer.
    /// </summary>
    [ComImport()]
    [System.Runtime.InteropServices.Guid("1DF54358-2DD8-410C-8B4B-11CED83A3262")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPDiagramLayerClass :
        GPDiagramLayer,
        IGPDiagramLayer,
        IGPLayer,
        IDEGeoDataset,
        IGPValue,
        IGPDescribe,
        IXMLSerialize,
        IClone,
        IPersistStream
    {
        /// <summary>
        /// Sets or returns the name of the underlying dataset
        /// </summary>
        public virtual extern string NameString { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Sets or returns the area of interest extent.
        /// </summary>
        public virtual extern IEnvelope AreaOfInterest { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// Sets the area of interest coordinates (xmin, ymin, xmax, ymax).
        /// </summary>
        /// <param name="xMin">
        /// Required double.
        /// </param>
        /// <param name="yMin">
        /// Required double.
        /// </param>
        /// <param name="xMax">
        /// Required double.
        /// </param>
        /// <param name="yMax">
        /// Required double.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);

        /// <summary>
        /// Sets or returns the related IDataElement.
        /// </summary>
        public virtual extern IDataElement DataElement { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.Interface)]set; }

        /// <summary>
        /// Sets or returns the layer ID of the layer.
        /// </summary>
        public virtual extern int LayerID { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In]set; }

        /// <summary>
        /// Sets or returns the selection set represented by the layer.
        /// </summary>
        public virtual extern IFIDSet FIDSet { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.Interface)]set; }

        /// <summary>
        /// Sets or returns the XML of the layerDefinition object.
        /// </summary>
        public virtual extern string LayerDefinitionXML { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)]set; }

        /// <summary>
        /// Sets or returns the XML of the dataConnection object.
        /// </summary>
        public virtual extern string LayerDataConnectionXML { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)]set; }

        /// <summary>
        /// Gets or sets the name of the map from which the layer comes.
        /// </summary>
        public virtual extern string MapName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)]set; }

        /// <summary>
        /// Gets or sets the display name of the layer.
        /// </summary>
        public virtual extern string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Gets or sets the associated layerDefinition object.
        /// </summary>
        public virtual extern object LayerDefinition { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IUnknown)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.IUnknown)]set; }

        /// <summary>
        /// Gets or sets the associated dataConnection object.
        /// </summary>
        public virtual extern object LayerDataConnection { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.IUnknown)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.IUnknown)]set; }

        /// <summary>
        /// Sets or returns the extent of the dataset.
        /// </summary>
        public virtual extern IEnvelope Extent { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.Interface)]set; }

        /// <summary>
        /// Sets or returns the spatial reference of the dataset.
        /// </summary>
        public virtual extern ISpatialReference SpatialReference { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] [param: MarshalAs(UnmanagedType.Interface)]set; }

        /// <summary>
        /// Data type of the value.
        /// </summary>
        public virtual extern IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        /// <summary>
        /// Specifies if the pass-value contains any data.
        /// </summary>
        /// <returns>bool</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();

        /// <summary>
        /// Clears the pass-value from the current pass-object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();

        /// <summary>
        /// Returns the pass-value as text.
        /// </summary>
        /// <returns>
        /// string
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();

        /// <summary>
        /// Sets the pass-value from a textual representation.
        /// </summary>
        /// <param name="text">
        /// Required string. Text representation of the pass-value.
        /// </param>
        /// <returns>
        /// IGPMessage
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage SetAsText([In][MarshalAs(UnmanagedType.BStr)] string text);

        /// <summary>
        /// Returns the named property of this object.
        /// </summary>
        /// <param name="Name">
        /// Required string, Name of property to Describe.
        /// </param>
        /// <returns>
        /// VARIANT
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In][MarshalAs(UnmanagedType.BStr)] string Name);

        /// <summary>
        /// Serializes an object to an IXMLSerializeData object.
        /// </summary>
        /// <param name="data">
        /// Required <see cref="!:IXMLSerializeData" />. IXMLSerializeData 
        /// interface that frames the XML stream.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// Deserializes an object from a IXMLSerializeData object.
        /// </summary>
        /// <param name="data">
        /// Required <see cref="!:IXMLSerializeData" />. IXMLSerializeData 
        /// interface that frames the XML stream.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        /// <summary>
        /// Creates an equivalent copy of this object.
        /// </summary>
        /// <returns>
        /// IClone
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();

        /// <summary>
        /// Will make the current object a copy of a given src object.
        /// </summary>
        /// <param name="src">
        /// Required <see cref="!:IClone" />.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);

        /// <summary>
        /// Determines whether the object being referenced is equal in value to the 
        /// object being passed in.
        /// </summary>
        /// <param name="other">
        /// Required <see cref="!:IClone" /> . Reference to an object to compare 
        /// to.
        /// </param>
        /// <returns>
        /// boolean
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Determines whether the object being passed in, is the same object (same 
        /// instance).
        /// </summary>
        /// <param name="other">
        /// Required <see cref="!:IClone" />. Reference to an object to compare 
        /// to.
        /// </param>
        /// <returns>
        /// boolean
        /// </returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);

        /// <summary>
        /// Retrieves the class identifier (CLSID) of an object.
        /// </summary>
        /// <param name="pClassID">
        /// Required Guid.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        /// <summary>
        /// Determines whether an object has been modified since it was last saved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// Initializes an object from the IStream where it was previously 
        /// saved.
        /// </summary>
        /// <param name="pstm">
        /// Required <see cref="!:IStream" />. Stream to load the object from.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// Saves an object to the specified stream.
        /// </summary>
        /// <param name="pstm">
        /// Required <see cref="!:IStream" />. Stream to save to.
        /// </param>
        /// <param name="fClearDirty">
        /// Required integer. Whether to clear the dirty flag in the object being saved.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// Returns the size needed to store this object.
        /// </summary>
        /// <param name="pcbSize">
        /// Required <see cref="!:_ULARGE_INTEGER" />.
        /// </param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
