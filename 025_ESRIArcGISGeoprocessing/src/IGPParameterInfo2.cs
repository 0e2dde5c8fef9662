/*
 * Declares a readable and writable COM description of a geoprocessing parameter. Each of its eight
 * properties has a getter followed by a setter. Unlike the edit interfaces, it represents the data
 * type as a plain string and the choice list as an IStringArray, rather than as IGPDataType and
 * IGPChoiceList objects. Strings cross as BSTRs, objects as interface pointers, and failures
 * surface as exceptions.
 */
namespace ESRI.ArcGIS.Geoprocessing {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;
    
    
    [Guid("58B23FBF-EC2F-45FF-A666-61849DB6CA75")]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IGPParameterInfo2 : IGPParameterInfo {
        
        /// <summary>
        /// Within each property the getter slot comes before the setter slot. Swapping them would
        /// make reads call the native setter and writes call the native getter.
        /// </summary>
        [DispId(1610678272)]
        string Name {
            // The marshaller turns the returned BSTR into a managed string and releases the native
            // one. A null BSTR comes back as null rather than as an empty string.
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

        /// <summary>
        /// DataType is text here, so code that moves a parameter between this interface and
        /// IGPParameterEdit2 has to map between a type name and an IGPDataType object.
        /// </summary>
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

        /// <summary>
        /// Direction and ParameterType are enums, passed by value without any MarshalAs setting.
        /// </summary>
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
        /// ChoiceList is read and written as an IStringArray interface. The getter hands back a
        /// runtime wrapper around the native array.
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

        /// <summary>
        /// Value is the last property, so members added by a derived interface start after this
        /// setter's slot.
        /// </summary>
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
    }
}
