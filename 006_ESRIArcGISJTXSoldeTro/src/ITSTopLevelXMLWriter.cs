/*
 * Exposes a COM dual interface for writing out of a native object. Output goes either to a file
 * chosen with setFileName and produced by write(), or into a string returned by writeString().
 * indenting, encoding, schemaLocation, usingTemplates and objectTable are settings on that object,
 * and outputSize() is a separate query. write() takes no arguments, so the target and options have
 * to be set on the object before it is called.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro {

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interface ITSTopLevelXMLWriter
    /// </summary>
    [ComImport()]
    [Guid("2DD7339E-6663-4ED7-9287-B23F43C9DC91")]
    [TypeLibType(((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)))]
    public interface ITSTopLevelXMLWriter : ITSObject {
        
        #region Properties
        
        [DispId(1610743808)]
        int ID {
            [DispId(1610743808)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// The bool crosses as VARIANT_BOOL, like every bool in these interfaces.
        /// </summary>
        [DispId(1610809344)]
        bool indenting {
            [DispId(1610809344)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809344)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        #endregion
        
        /// <summary>
        /// An int returned by a method, queried separately from write() and writeString(); the
        /// interface does not say which output it measures.
        /// </summary>
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        int outputSize();

        #region Properties
        
        /// <summary>
        /// The encoding name crosses as a BSTR in both directions and is not checked on the managed
        /// side.
        /// </summary>
        [DispId(1610809347)]
        string encoding {
            [DispId(1610809347)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1610809347)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        [DispId(1610809349)]
        ITSObjectTable objectTable {
            [DispId(1610809349)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [DispId(1610809349)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(1610809351)]
        string schemaLocation {
            [DispId(1610809351)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1610809351)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        #endregion
        
        /// <summary>
        /// The file name and two flags are set in one call rather than as properties. Changing only
        /// isUnicode or isCompressed therefore means passing the file name again, and this
        /// interface has no getter for any of the three.
        /// </summary>
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void setFileName([In()] [MarshalAs(UnmanagedType.BStr)] string fileName, [In()] bool isUnicode, [In()] bool isCompressed);

        #region Properties
        
        [DispId(1610809354)]
        bool usingTemplates {
            [DispId(1610809354)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809354)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        #endregion
        
        /// <summary>
        /// Takes no arguments and writes using the state already set, such as the target from
        /// setFileName. It reports through ITSFileCode, and a failing HRESULT is thrown as an
        /// exception.
        /// </summary>
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ITSFileCode write();
        
        /// <summary>
        /// Returns the output as a BSTR converted into a managed string. Unlike write(), there is
        /// no ITSFileCode, so a failing HRESULT is the only failure signal.
        /// </summary>
        [DispId(1610809357)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string writeString();
    }
}
