/*
 * Declares the managed wrapper for a native COM class that implements an envelope data type
 * together with the generic geoprocessing data-type and clone interfaces. No member has a managed
 * body. Each one is extern with InternalCall, so the runtime forwards every call to the COM object
 * created for the class GUID, and all behaviour lives in native code. Strings cross the boundary
 * as BSTRs. Interface-typed arguments and results cross as COM interface pointers. None of the
 * members uses PreserveSig, so a failing HRESULT from any call surfaces as a managed exception
 * rather than a return code.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// The GUID is the CLSID that activates the native object when this class is constructed, so
    /// changing it binds the wrapper to a different native class. ClassInterfaceType.None exposes
    /// no class interface of its own, so members are reached through the interfaces listed on the
    /// declaration.
    /// </summary>
    [Guid("537CE430-2F16-4E6b-862E-72304F451499")]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPEnvelopeTypeClass : GPEnvelopeType, ESRI.ArcGIS.Geodatabase.IGPDataType, IGPEnvelopeType, ESRI.ArcGIS.esriSystem.IClone {
        
        /// <summary>
        /// Each read-only property getter is a separate native call, and its BSTR result is
        /// converted into a new managed string.
        /// </summary>
        public virtual extern string Name {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        public virtual extern string DisplayName {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// The control's class identifier comes back as a UID interface pointer rather than a
        /// System.Guid.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        public virtual extern ESRI.ArcGIS.esriSystem.IName FullName {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
        }
        
        public virtual extern string HelpFile {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// An int needs no MarshalAs attribute, because it has the same layout on both sides of the
        /// call.
        /// </summary>
        public virtual extern int HelpContext {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        public virtual extern string MetadataFile {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// The native object parses the supplied text into an IGPValue, so the result for empty or
        /// malformed text is decided there and not by this wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPValue CreateValue([In()] [MarshalAs(UnmanagedType.BStr)] string text);
        
        /// <summary>
        /// Validation findings come back as an IGPMessage object, which the caller must inspect; a
        /// problem is not always signalled by an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateDataType([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType Type);
        
        /// <summary>
        /// Both the value and the domain are passed as interface pointers, and a null managed
        /// reference arrives natively as a null pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage ValidateValue([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain Domain);
        
        /// <summary>
        /// Clone returns the copy only as IClone, so callers cast it to the interface they need.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
        
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);
    }
}
