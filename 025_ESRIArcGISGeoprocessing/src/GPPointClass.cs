/*
 * Wraps a creatable COM point value for managed code. Every member is extern, so each call on an
 * instance goes through COM interop to the native object whose class id is given in the Guid
 * attribute. The point can be read or written as text, or set directly from an X and Y pair. It
 * can be copied and compared through IClone, and persisted either as XML or to a COM IStream.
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


    /// <summary>
    /// With ComImport, constructing this class asks COM for an instance of this class id.
    /// ClassInterfaceType.None generates no extra class interface, so callers reach the object only
    /// through the interfaces listed.
    /// </summary>
    [Guid("A1E93082-BABE-4D44-8CE3-4637748EDDDD")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType( TypeLibTypeFlags.FCanCreate )]
    [ComImport]
    public class GPPointClass : GPPoint, IGPValue, IGPPoint, IGPPoint2, IClone, IXMLSerialize, IPersistStream
    {
        public extern virtual IGPDataType DataType{ [return: MarshalAs(UnmanagedType.Interface)] get;}

        public extern virtual bool IsEmpty();

        public extern virtual void Empty();

        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string GetAsText();

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPMessage SetAsText([In, MarshalAs(UnmanagedType.BStr)] string text);

        public extern virtual void SetCoords([In] double X, [In] double Y);

        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IClone Clone();

        public extern virtual void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);

        public extern virtual bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);

        public extern virtual bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);

        public extern virtual void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        public extern virtual void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

        public extern virtual void GetClassID(out Guid pClassID);

        public extern virtual void IsDirty();

        public extern virtual void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);

        /// <summary>
        /// fClearDirty is passed as a 32-bit integer, not as a managed bool.
        /// </summary>
        public extern virtual void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
