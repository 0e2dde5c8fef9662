/*
 * Wraps a native COM collection that is reached both as an editable IArray of untyped objects and
 * as an IEnumGPName that returns typed IGPName references. Each member is an extern InternalCall
 * forwarded to the COM object created from the Guid, and failing HRESULTs surface as COMException.
 * Add, Insert and Replace send raw IUnknown pointers, so the managed side does not check element
 * types.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport class for interface IEnumGPName
    /// </summary>
    [Guid("5B0071FC-8D88-49DF-8B40-50E9E190A0F6")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class EnumGPNameClass : ESRI.ArcGIS.esriSystem.IArray, ESRI.ArcGIS.esriSystem.IArray2, ESRI.ArcGIS.Geodatabase.IEnumGPName, EnumGPName
    {
        #region Adapted methods
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        public extern virtual int get_Count();
        /// <summary>
        /// Callers holding the object as IArray use this explicit Count property, while callers
        /// typed as the class call get_Count.
        /// </summary>
        extern int ESRI.ArcGIS.esriSystem.IArray.Count { get; }
    
        /// <summary>
        /// Elements come back as untyped objects marshaled from IUnknown, so callers cast them, for
        /// example to IGPName.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object get_Element([In] int Index);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Add([MarshalAs(UnmanagedType.IUnknown), In] object unk);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Insert([In] int Index, [MarshalAs(UnmanagedType.IUnknown), In] object unk);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Remove([In] int Index);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void RemoveAll();
    
        /// <summary>
        /// Takes an index and an IUnknown-marshaled object, the same pair Insert takes.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Replace([In] int Index, [MarshalAs(UnmanagedType.IUnknown), In] object unk);
    
        /// <summary>
        /// Unlike get_Element, Next returns an interface already typed as IGPName.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IGPName Next();
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Reset();
    
        #endregion
    }
}
