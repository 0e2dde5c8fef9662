/*
 * Wraps a COM class whose members are all extern and implemented by the registered object with
 * this Guid. It holds CNT helpers that are added and then read back by index, and it can persist
 * itself to a stream or to XML and be cloned. The collection's contents are what Save, Serialize
 * and Clone carry, so helpers added after saving are not in that saved copy.
 */
namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;


    /// <summary>
    /// Provides information and generates information on the Can Not Intersect relationships.
    /// </summary>
    [Guid("AEA901A4-0D68-4934-A08F-758FF4B5019C")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RevCNTCollectionClass : RevCNTCollection, IRevCNTCollection, IPersist, IPersistStream, IXMLSerialize, IClone {
        /// <summary>
        /// Add CNT helper to the collection.
        /// </summary>
        /// <param name="Helper">The CNT helper object to add.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddCNTHelper([In, MarshalAs(UnmanagedType.Interface)] IRevCNTHelper Helper);

        /// <summary>
        /// Get CNT helper.
        /// </summary>
        /// <param name="index">Index of the CNT in the collection.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IRevCNTHelper GetCNTHelper([In] int index);
        /// <summary>
        /// IPersist and IPersistStream both declare GetClassID, so this public method fills the
        /// IPersist slot and the explicit one below fills the IPersistStream slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IPersistStream.GetClassID(out System.Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        /// <summary>
        /// Reads back the state that Save wrote to the stream, so the two must stay in step.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int: a nonzero value clears the dirty flag after
        /// writing, and zero leaves it set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// Reports, through the out parameter, the largest number of bytes Save may write, so a
        /// caller can size the stream beforehand.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Rebuilds the collection from XML data produced by Serialize.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Returns the copy typed as IClone, so callers cast it back to the collection interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        /// <summary>
        /// Compares contents, while IsIdentical below compares object identity.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
