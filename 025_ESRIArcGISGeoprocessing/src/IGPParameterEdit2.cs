/*
 * Declares a write-only COM view of a geoprocessing parameter: every property has only a setter,
 * and AddDependency is the one method. Managed code can set a parameter's name, type, direction,
 * domain, value and other settings, but cannot read them back through this interface. Calls go
 * straight to the native object through its IUnknown vtable. The runtime supplies each body,
 * converts strings to and from BSTRs, and turns a failing HRESULT into an exception, so no call
 * here returns an error code.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;
    
    
    /// <summary>
    /// Because the interface is IUnknown-based rather than dispatch-based, each member is bound by
    /// its position in the declaration, not by its DispId. Reordering, inserting or removing a
    /// member here shifts every later slot, and calls would then reach the wrong native method.
    /// </summary>
    [Guid("1BA34152-5E03-4DF1-A402-22C7E2A9F869")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPParameterEdit2 : IGPParameterEdit {
        
        /// <summary>
        /// The name is sent as a BSTR, and [In] means the value travels only from caller to native
        /// object. A null string reaches the native side as a null BSTR.
        /// </summary>
        [DispId(1610678272)]
        string Name {
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678273)]
        string DisplayName {
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678274)]
        esriGPParameterDirection Direction {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// DataType takes an IGPDataType interface pointer, not a type name, so the native
        /// parameter receives a reference to the caller's object. IGPParameterInfo2 describes the
        /// same idea with a plain string instead.
        /// </summary>
        [DispId(1610678275)]
        IGPDataType DataType {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678276)]
        esriGPParameterType ParameterType {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// ParameterDependencies takes a whole enumeration of name strings in one call, whereas
        /// AddDependency further down takes a single name per call.
        /// </summary>
        [DispId(1610678277)]
        IEnumBSTR ParameterDependencies {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678278)]
        IGPDomain Domain {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678279)]
        bool Enabled {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// Value, like Domain and ControlCLSID, is passed as a COM interface pointer, so the object
        /// given must be reachable through COM for the call to marshal.
        /// </summary>
        [DispId(1610678280)]
        IGPValue Value {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678281)]
        UID ControlCLSID {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678282)]
        string DefaultEnvironmentName {
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678283)]
        int DisplayOrder {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678284)]
        bool Altered {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678285)]
        bool HasBeenValidated {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// Unlike the properties, AddDependency carries no DispId. That does not change calls
        /// through this interface, which bind by slot; its place between HasBeenValidated and
        /// Category is what matters.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddDependency([In(), MarshalAs(UnmanagedType.BStr)] string Name);

        [DispId(1610678287)]
        string Category {
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// ChoiceList is the last slot of this interface, so any member added by a derived
        /// interface must come after it, as IGPParameterEdit3 does with Managed.
        /// </summary>
        [DispId(1610678288)]
        IGPChoiceList ChoiceList {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
    }
}
