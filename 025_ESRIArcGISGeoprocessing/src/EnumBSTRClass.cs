/*
 * Wraps a native COM object that exposes BSTR list editing through IBStringArray and enumeration
 * through IEnumBSTR. Each member is an extern InternalCall forwarded to the object created from
 * the Guid, and failures surface as COMException.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport class for interface IBStringArray
    /// </summary>
    [Guid("583CADF9-039F-4E85-A7C1-E234193A7151")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class EnumBSTRClass : ESRI.ArcGIS.esriSystem.IEnumBSTR, IBStringArray, EnumBSTR
    {
        #region Adapted methods
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddString([MarshalAs(UnmanagedType.BStr), In] string str);
    
        /// <summary>
        /// The index is a plain 32-bit int, and the string goes in as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void InsertString([In] int Index, [MarshalAs(UnmanagedType.BStr), In] string str);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void RemoveString([In] int Index);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void RemoveAll();
    
        /// <summary>
        /// Takes the same index and string pair as InsertString.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void ReplaceString([In] int Index, [MarshalAs(UnmanagedType.BStr), In] string str);
    
        /// <summary>
        /// Each string returned by Next is converted from a BSTR into a new managed string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string Next();
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Reset();
    
        #endregion
    }
}
