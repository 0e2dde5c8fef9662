/*
 * Exposes a COM dual interface for reading into a native object. The source is either a file named
 * through fileName and read by read(), or a BSTR handed to readString(); both return an
 * ITSFileCode. objectTable, schemaLocation and validating are settings on the same native object,
 * and validationErrorMessage() fetches text from it in a separate call.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro {

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interface ITSTopLevelXMLReader
    /// </summary>
    [ComImport()]
    [Guid("0D4B609A-A7BF-441F-B8B0-EA957DA71240")]
    [TypeLibType(((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)))]
    public interface ITSTopLevelXMLReader : ITSObject {
        
        #region Properties
        
        [DispId(1610743808)]
        int ID {
            [DispId(1610743808)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
        }
        
        /// <summary>
        /// Strings cross as BSTRs. The setter copies the managed string into a BSTR for the call,
        /// and the BSTR returned by the getter is turned into a new managed string and freed by the
        /// marshaler.
        /// </summary>
        [DispId(1610809344)]
        string fileName {
            [DispId(1610809344)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1610809344)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Marshaled as a COM interface pointer both ways, so the native reader holds the same
        /// table object the caller passes in.
        /// </summary>
        [DispId(1610809346)]
        ITSObjectTable objectTable {
            [DispId(1610809346)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            [DispId(1610809346)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(1610809348)]
        string schemaLocation {
            [DispId(1610809348)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            [DispId(1610809348)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        #endregion
        
        /// <summary>
        /// Takes no argument, so whatever it reads comes from state already set on the object, such
        /// as fileName. Apart from an exception on a failing HRESULT, the returned ITSFileCode is
        /// its only status.
        /// </summary>
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ITSFileCode read();
        
        /// <summary>
        /// Reads from the given string instead of a file. The whole buffer crosses as one BSTR, so
        /// a large document is copied once for the call.
        /// </summary>
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ITSFileCode readString([In()] [MarshalAs(UnmanagedType.BStr)] string inputBuffer);

        #region Properties
        
        [DispId(1610809352)]
        bool validating {
            [DispId(1610809352)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [DispId(1610809352)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            [param: In()]
            set;
        }
        #endregion
        
        /// <summary>
        /// This is a method, not a property, so each call goes to the native object again and
        /// returns a fresh managed string copied from the returned BSTR.
        /// </summary>
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.BStr)]
        string validationErrorMessage();
    }
}
