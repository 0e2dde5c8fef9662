/*
 * Wraps a creatable COM polygon value whose vertices are built up one at a time. AddPoint appends
 * an IGPPoint object, and AddCoords appends a raw X and Y pair. GetPoint and GetCoords read a
 * vertex back by its integer index, either as a point object or as two doubles. As with the point
 * class, the polygon also offers text conversion, cloning and comparison, XML serialization and
 * IStream persistence. Every member is extern and runs in the native object named by the Guid
 * attribute.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{

    using System;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.Geodatabase;


    [Guid("EC1B8F0B-DF38-4444-BE03-0116E09537DF")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType( TypeLibTypeFlags.FCanCreate )]
    [ComImport]
    public class GPPolygonClass : GPPolygon, IGPValue, IGPPolygon, IGPPolygon2, ESRI.ArcGIS.esriSystem.IClone, IXMLSerialize, IPersistStream
    {
        public extern virtual IGPDataType DataType{ [return: MarshalAs(UnmanagedType.Interface)] get;}

        public extern virtual bool IsEmpty();

        public extern virtual void Empty();

        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetAsText();

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);

        /// <summary>
        /// The vertex comes back as an IGPPoint interface pointer rather than as coordinates.
        /// </summary>
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPPoint GetPoint([In] int Index);

        public extern virtual void AddPoint([In, MarshalAs(UnmanagedType.Interface)] IGPPoint Point);

        /// <summary>
        /// Both coordinates return through out parameters, so a caller must pass two double
        /// variables.
        /// </summary>
        public extern virtual void GetCoords([In] int Index, out double X, out double Y);

        /// <summary>
        /// Takes the coordinates by value and needs no IGPPoint object, unlike AddPoint.
        /// </summary>
        public extern virtual void AddCoords([In] double X, [In] double Y);

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();

        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

        public extern virtual void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        public extern virtual void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        public extern virtual void GetClassID(out Guid pClassID);

        public extern virtual void IsDirty();

        /// <summary>
        /// Load and Save follow the COM IPersistStream pattern: the object reads or writes its
        /// state through the IStream it is handed.
        /// </summary>
        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);

        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
