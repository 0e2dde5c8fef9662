/*
 * Wraps a native geoprocessing building-layer value for .NET. Every member is an extern
 * InternalCall stub, so the runtime forwards each call to the COM object created from the class
 * GUID and converts arguments as the MarshalAs attributes specify. One object serves several
 * interfaces: value text conversion, a collection of IGPLayer items, Describe, cloning, XML and
 * stream persistence, and layer properties. All of them read and write the same native state. No
 * managed fields exist, so any state or call-order rule lives in the native implementation.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.DataSourcesFile;
    using ESRI.ArcGIS.DataSourcesRaster;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.Carto;

    /// <summary>
    /// ComImport together with the Guid makes `new GPBuildingLayerClass()` activate the native
    /// coclass with that CLSID, so changing the GUID changes which COM class gets created.
    /// ClassInterfaceType.None means no class interface is generated, so callers reach members
    /// through the listed interfaces.
    /// </summary>
    [ComImport]
    [Guid("34088CD4-C184-4C11-BE6B-90D0246C5740")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPBuildingLayerClass : GPBuildingLayer, ESRI.ArcGIS.Geodatabase.IGPValue, IGPBuildingLayer, IGPCompositeLayer, ESRI.ArcGIS.Geodatabase.IGPDescribe, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.DataSourcesFile.IGPLayer {
        /// <summary>
        /// Read-only. The returned COM interface reaches managed code wrapped in a runtime callable
        /// wrapper.
        /// </summary>
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPDataType DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEmpty();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Empty();
        
        /// <summary>
        /// The native BSTR result is converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetAsText();
        
        /// <summary>
        /// Text goes in as a BSTR, and the outcome comes back as an IGPMessage object rather than
        /// as a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage SetAsText([In] [MarshalAs(UnmanagedType.BStr)] string text);
        
        /// <summary>
        /// The parameter type is IGPLayer, which this class also implements, so one building layer
        /// object is itself a valid argument to another one's Add.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Add([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer);
        
        /// <summary>
        /// Items are removed by integer position, whereas Add takes an object reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Remove([In] int Index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Clear();
        
        /// <summary>
        /// UnmanagedType.Struct marshals the result as a VARIANT, so callers receive a boxed object
        /// whose runtime type depends on the requested name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object Describe([In] [MarshalAs(UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// This and the next three members form the IClone contract, each taking or returning
        /// another IClone.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        
        /// <summary>
        /// Serialize and Deserialize both go through IXMLSerializeData and are meant to be used as
        /// a matching pair.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
        
        /// <summary>
        /// Writes the coclass GUID into the out parameter, which lets stream-based persistence
        /// record which class to recreate on Load.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);
        
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int. A nonzero value asks the object to reset its
        /// dirty state after writing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
        
        /// <summary>
        /// Reports the maximum byte count Save may write, as a 64-bit unsigned structure.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);


        /// <summary>
        /// Both accessors marshal the string as a BSTR in each direction.
        /// </summary>
        public virtual extern string NameString {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        /// <summary>
        /// The envelope is passed as a COM interface in both directions.
        /// </summary>
        public virtual extern ESRI.ArcGIS.Geometry.IEnvelope AreaOfInterest {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Takes the extent as four plain doubles (min x, min y, max x, max y) instead of building
        /// an IEnvelope for AreaOfInterest.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetAOICoords([In] double xMin, [In] double yMin, [In] double xMax, [In] double yMax);


        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement DataElement {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }


        /// <summary>
        /// An int is blittable, so neither accessor needs a MarshalAs attribute.
        /// </summary>
        public virtual extern int LayerID {
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In]
            set;
        }


        public virtual extern ESRI.ArcGIS.Geodatabase.IFIDSet FIDSet {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.Interface)]
            set;
        }


        /// <summary>
        /// This text form sits alongside LayerDefinition further down, which exposes the definition
        /// as a raw COM object.
        /// </summary>
        public virtual extern string LayerDefinitionXML {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        public virtual extern string LayerDataConnectionXML {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        public virtual extern string MapName {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }

        public virtual extern string DisplayName {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// IUnknown marshalling gives managed code an untyped COM object. It must be cast to a
        /// specific interface before use, and that cast triggers a QueryInterface on the native
        /// object.
        /// </summary>
        public virtual extern object LayerDefinition {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.IUnknown)]
            set;
        }

        /// <summary>
        /// Uses the same IUnknown marshalling as LayerDefinition and pairs with
        /// LayerDataConnectionXML.
        /// </summary>
        public virtual extern object LayerDataConnection {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.IUnknown)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In, MarshalAs(UnmanagedType.IUnknown)]
            set;
        }
    }
}
