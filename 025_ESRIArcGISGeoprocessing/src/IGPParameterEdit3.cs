/*
 * Extends the write-only parameter editor with one more flag, Managed. It restates every member of
 * IGPParameterEdit2 in the same order and with the same signatures before adding the new one. The
 * runtime lays out an IUnknown interface's vtable only from the members declared on that
 * interface, so the inherited slots must be repeated to keep Managed at the correct position. A
 * caller holding this interface can set everything the earlier one allows, plus Managed, with the
 * same BSTR conversion and HRESULT-to-exception behaviour.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;
    
    
    /// <summary>
    /// This GUID is what the runtime queries when an object is cast to this type. An object that
    /// implements only IGPParameterEdit2 fails that cast with an InvalidCastException, even though
    /// it has every member but Managed.
    /// </summary>
    [Guid("5353174C-8A81-4C72-A874-880AC9B7EF3F")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPParameterEdit3 : IGPParameterEdit2 {
        
        /// <summary>
        /// These redeclarations hide the inherited members of the same name, and calls through an
        /// IGPParameterEdit3 reference use these slots. They must stay identical to
        /// IGPParameterEdit2 in order, types and marshalling, or every setter from here on would
        /// reach the wrong native slot.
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
        /// The dependency enumeration and the single-name AddDependency both remain available here,
        /// keeping the same relative positions they have in the base interface.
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
        /// AddDependency keeps its place between HasBeenValidated and Category, as in
        /// IGPParameterEdit2. Moving it would shift Category, ChoiceList and Managed by one slot
        /// each.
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

        [DispId(1610678288)]
        IGPChoiceList ChoiceList {
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }

        /// <summary>
        /// Managed is the only member new to this interface. Its DispId lies in a different range
        /// from the inherited members' DispIds. Like every other property here it takes a bool and
        /// can only be written.
        /// </summary>
        [DispId(1610743808)]
        bool Managed {
            [param: In()]
            [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
            set;
        }
    }
}
