/*
 * Extends the parameter description with a domain, a nested collection of parameter descriptions,
 * and dependency registration. The eight properties of IGPParameterInfo2 are restated first, in
 * the same getter-then-setter order, because the runtime builds this interface's vtable only from
 * its own declarations. Domain, ParameterInfo and AddDependency follow them. ParameterInfo links
 * one description to an IGPParameterInfos collection, whose Add and Insert accept IGPParameterInfo
 * items, so descriptions can contain further descriptions.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;
    
    
    /// <summary>
    /// Casting a runtime wrapper to this type queries this GUID. Objects that expose only
    /// IGPParameterInfo2 fail the cast even though they share the first sixteen slots.
    /// </summary>
    [Guid("CFEE39DB-10C6-47A3-A2B6-9D3057B2BAD5")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPParameterInfo3 : IGPParameterInfo2 {
        
        /// <summary>
        /// Every restated accessor must match IGPParameterInfo2 exactly in order, type and
        /// marshalling. A difference in any one would misalign Domain, ParameterInfo and
        /// AddDependency.
        /// </summary>
        [DispId(1610678272)]
        string Name {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678274)]
        string DisplayName {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678276)]
        string Category {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678278)]
        string DataType {
            [return: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678280)]
        esriGPParameterDirection Direction {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678282)]
        esriGPParameterType ParameterType {
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// The choice list stays an IStringArray here, not the IGPChoiceList that the edit
        /// interfaces set.
        /// </summary>
        [DispId(1610678284)]
        IStringArray ChoiceList {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        [DispId(1610678286)]
        IGPValue Value {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// Domain is the first slot new to this interface. It uses the same IGPDomain type that the
        /// edit interfaces set, so a domain read here can be passed to an editor's Domain setter
        /// without conversion.
        /// </summary>
        [DispId(1610743808)]
        IGPDomain Domain {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// ParameterInfo gets or sets a whole IGPParameterInfos collection as one interface
        /// pointer. Individual entries are then changed through that collection's Add, Insert,
        /// Remove and RemoveAll.
        /// </summary>
        [DispId(1610743810)]
        IGPParameterInfos ParameterInfo {
            [return: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            get;
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// AddDependency comes last, after both ParameterInfo accessors. Its parameter is named
        /// paramName rather than Name, but only slot order and types matter to the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void AddDependency([In(), MarshalAs(UnmanagedType.BStr)] string paramName);
    }
}
