/*
 * Wraps a native COM collection that is reached both as an editable IArray of untyped objects and
 * as an IEnumGPEnvironment that returns typed IGPEnvironment references. Every member is an extern
 * InternalCall forwarded to the COM object created from the Guid, and failures surface as
 * COMException. Items added through the IArray methods travel as raw IUnknown pointers.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport class for interface IEnumGPEnvironment
    /// </summary>
    [Guid("38AA0DE8-A116-447A-8E5D-FF145338567A")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class EnumGPEnvironmentClass : ESRI.ArcGIS.esriSystem.IArray, ESRI.ArcGIS.esriSystem.IArray2, IEnumGPEnvironment, EnumGPEnvironment
    {
        #region Adapted methods
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        public extern virtual int get_Count();
        /// <summary>
        /// Code that holds the object as IArray reads the count through this explicit property,
        /// while code typed as the class calls get_Count instead.
        /// </summary>
        extern int ESRI.ArcGIS.esriSystem.IArray.Count { get; }
    
        /// <summary>
        /// Elements come back as raw IUnknown in object form, so callers cast them, for example to
        /// IGPEnvironment.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialName]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object get_Element([In] int Index);
    
        /// <summary>
        /// The unk argument is marshaled as IUnknown, so any COM object can be passed, and its type
        /// is not checked on the managed side.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Add([MarshalAs(UnmanagedType.IUnknown), In] object unk);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Insert([In] int Index, [MarshalAs(UnmanagedType.IUnknown), In] object unk);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Remove([In] int Index);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void RemoveAll();
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Replace([In] int Index, [MarshalAs(UnmanagedType.IUnknown), In] object unk);
    
        /// <summary>
        /// Unlike get_Element, Next returns an interface already typed as IGPEnvironment.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IGPEnvironment Next();
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Reset();
    
        #endregion
    }
}
