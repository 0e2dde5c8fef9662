/*
 * Declares a managed view of the COM class with the GUID below, which acts as a geoprocessing
 * schema for containers; the COM object implements every member. Besides filling in a tool's
 * output value, the object can be cloned and compared. It has two separate persistence paths:
 * binary save and load through a COM stream, and reading and writing through XML serialization
 * data.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    #region Using Directives
    using System;
    using System.Runtime.InteropServices;
    using Microsoft.Win32;
    using ESRI.ArcGIS;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    #endregion
    /// <summary>
    /// ComImport makes `new GPContainerSchemaClass()` create the COM object with this GUID.
    /// ClassInterfaceType.None means members are reached only through the listed interfaces or this
    /// declaration.
    /// </summary>
    [
    ComImport,
    TypeLibType(TypeLibTypeFlags.FCanCreate),
    ]
    [
    Guid("313EE06A-E26B-4F72-AD95-9EC065A7C905" ),
    System.Runtime.InteropServices.ClassInterface( System.Runtime.InteropServices.ClassInterfaceType.None )
    ]
    public class GPContainerSchemaClass : ESRI.ArcGIS.Geoprocessing.GPContainerSchema, IGPSchema, IGPContainerSchema, IClone, IPersistStream, IXMLSerialize
    {
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void PopulateOutputValue([In, MarshalAs(UnmanagedType.BStr)] string baseName, [In, MarshalAs(UnmanagedType.Interface)] IGPParameter3 param, [In, MarshalAs(UnmanagedType.Interface)] IArray @params, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
        /// <summary>
        /// These four IClone members exchange objects only as IClone interface pointers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// GetClassID, IsDirty, Load, Save and GetSizeMax are the IPersistStream members.
        /// GetClassID and GetSizeMax hand back their results through out parameters, as the COM
        /// signatures do, and Save takes fClearDirty as an int flag rather than a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        /// <summary>
        /// Serialize and Deserialize move the object to and from an IXMLSerializeData instance,
        /// which is independent of the stream-based Load and Save above.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
    }
}
