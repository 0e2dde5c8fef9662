/*
 * Declares the .NET-side COM interop bindings for part of the geoprocessing library: two creatable
 * COM classes and several IUnknown-based interfaces, with no managed logic of their own. Every
 * member is an extern InternalCall method, so each call is forwarded by the runtime to the
 * registered COM object chosen by the Guid attribute. The marshaling attributes decide how strings
 * (BSTR), loosely typed values (VARIANT) and interface pointers cross into native code. Because
 * these methods do not use PreserveSig, a failing HRESULT from the native side surfaces as a .NET
 * exception, and the declared return value is the COM out-parameter.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.DataSourcesFile;
    using ESRI.ArcGIS.Display;
    using ESRI.ArcGIS.GISClient;
    using ESRI.ArcGIS.Server;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Carto;
    using ESRI.ArcGIS.DataSourcesRaster;
    using ESRI.ArcGIS.DataSourcesNetCDF;
    using ESRI.ArcGIS.GeoAnalyst;
    using ESRI.ArcGIS.GeoDatabaseDistributed;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Managed wrapper for a COM class; FCanCreate lets callers use new, which makes the runtime
    /// create the native object by the CLSID above. ClassInterfaceType.None means no class
    /// interface is generated, so the virtual extern members are bound to the listed interfaces by
    /// name and signature, and callers normally reach them through IGpValueTableObject or
    /// IGpValueTableObject2.
    /// </summary>
    [ComImport()]
    [Guid("028F4A55-E40A-4EF4-BF01-DBD60F8A1D72")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GpValueTableObjectClass : GpValueTableObject, IGpValueTableObject, IGpValueTableObject2
    {
        
        /// <summary>
        /// The column count crosses as a plain 32-bit integer; nothing in the managed layer checks
        /// it, so zero or negative values reach the native object unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetColumns([In()] int nColumns);
        
        /// <summary>
        /// The row is marshaled as a VARIANT passed by reference, so any boxed value or COM object
        /// can be sent, and the native side may write a changed value back into the caller's
        /// variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddRow([In()] [MarshalAs(UnmanagedType.Struct)] ref object row);
        
        /// <summary>
        /// Row text comes back as a BSTR that the interop layer turns into a managed string and
        /// then frees; an out-of-range index is reported only through the native HRESULT, which
        /// becomes an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetRow([In()] int Index);
        
        /// <summary>
        /// Returns the cell as text; GetTrueValue below takes the same two indices but returns an
        /// IGPValue interface pointer instead of a string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetValue([In()] int rowIndex, [In()] int columnIndex);
        
        /// <summary>
        /// The whole string is copied into a BSTR for the call; the managed side does no parsing,
        /// so any format rules are enforced natively.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void LoadFromString([In()] [MarshalAs(UnmanagedType.BStr)] string Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ExportToString();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveRow([In()] int rowIndex);
        
        /// <summary>
        /// Like AddRow, the value is a by-reference VARIANT, so the caller's variable may hold a
        /// different value after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetRow([In()] int rowIndex, [In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetValue([In()] int rowIndex, [In()] int columnIndex, [In()] [MarshalAs(UnmanagedType.Struct)] ref object Value);
        
        /// <summary>
        /// Takes an IGPValueTable interface pointer; the runtime hands the native side the COM
        /// interface for the object, so the argument must implement IGPValueTable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Populate([In()] [MarshalAs(UnmanagedType.Interface)] IGPValueTable pGpValueTable);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPValue GetTrueValue([In()] int rowIndex, [In()] int columnIndex);
        
        /// <summary>
        /// Both arguments are interface pointers, one to an IArray and one to an IStringArray; how
        /// their entries pair up is decided by the native implementation.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetGPDataTypes([In()] [MarshalAs(UnmanagedType.Interface)] IArray pDataTypes, [In()] [MarshalAs(UnmanagedType.Interface)] IStringArray pColumnNames);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray GetGPDataTypes();
        
        /// <summary>
        /// Unlike AddRow, which takes a single VARIANT, this overload passes the row as an IArray
        /// interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddRowValues([In()] [MarshalAs(UnmanagedType.Interface)] IArray pValues);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetTrueValue([In()] int rowIndex, [In()] int columnIndex, [In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pValue);
        
        /// <summary>
        /// Returns a whole row as an IArray, in contrast to GetRow, which returns it as a single
        /// BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IArray GetTrueRow([In()] int Index);
    }
    
    /// <summary>
    /// Second creatable COM wrapper, bound like the class above through its CLSID with no class
    /// interface; its members implement IParseNameString and IWorkspaceDataElements.
    /// </summary>
    [ComImport()]
    [Guid("3F619C99-9F7B-42E3-98C8-8D75A9B7ECD6")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GpVirtualPathParserClass : GpVirtualPathParser, IParseNameString, IWorkspaceDataElements
    {
        
        /// <summary>
        /// The bool result is marshaled with the COM interop default, a VARIANT_BOOL, and converted
        /// to a managed bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool CanParse([In()] [MarshalAs(UnmanagedType.BStr)] string NameString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IName Parse([In()] [MarshalAs(UnmanagedType.BStr)] string NameString);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataElement GetWorkspaceDataElement([In()] [MarshalAs(UnmanagedType.Interface)] IDEBrowseOptions browseOptions);
        
        /// <summary>
        /// datasetSpec is marshaled as a bare IUnknown pointer, so any COM-visible object can be
        /// passed, and the native side must query it for whatever interface it needs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IDataElement GetDatasetDataElement([In()] [MarshalAs(UnmanagedType.IUnknown)] object datasetSpec, [In()] [MarshalAs(UnmanagedType.Interface)] IDEBrowseOptions browseOptions);
    }
    
    /// <summary>
    /// IUnknown-based interface: the runtime calls members through vtable slots in declaration
    /// order after the three IUnknown slots, so reordering, inserting or removing members here
    /// would send calls to the wrong native method.
    /// </summary>
    [ComImport()]
    [Guid("0C39CB39-FD27-49DA-89D2-FC3F017064F9")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IBStringArray
    {
        
        /// <summary>
        /// Each string is copied into a newly allocated BSTR for the call; the interface has no
        /// getters, so contents cannot be read back through it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddString([In()] [MarshalAs(UnmanagedType.BStr)] string str);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void InsertString([In()] int Index, [In()] [MarshalAs(UnmanagedType.BStr)] string str);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveString([In()] int Index);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveAll();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReplaceString([In()] int Index, [In()] [MarshalAs(UnmanagedType.BStr)] string str);
    }
    
    /// <summary>
    /// Another vtable-bound interface; with this many members, keeping the declaration order
    /// identical to the native interface is what keeps every call on the right slot.
    /// </summary>
    [ComImport()]
    [Guid("39FCBA4F-FAD5-4360-A91E-F6C995205676")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IDEUtilities
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AssignTinProperties([In()] [MarshalAs(UnmanagedType.Interface)] ITin pTin, [In()] [MarshalAs(UnmanagedType.Interface)] IDataElement pDataElement);
        
        /// <summary>
        /// Both arrays are passed as interface pointers and the answer comes back as a VARIANT_BOOL
        /// converted to bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsEqualArray([In()] [MarshalAs(UnmanagedType.Interface)] IArray pObjects1, [In()] [MarshalAs(UnmanagedType.Interface)] IArray pObjects2);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataElement MakeDataElement([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In()] [MarshalAs(UnmanagedType.Interface)] IDEBrowseOptions pBrowseOptions, [In()] [MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataElement MakeDataElementFromNameObject([In()] [MarshalAs(UnmanagedType.Interface)] IName Name);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ExpandDataElement([In()] [MarshalAs(UnmanagedType.Interface)] IDataElement pInDE, [In()] [MarshalAs(UnmanagedType.Interface)] IDEBrowseOptions pBrowseOptions);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataset OpenDataset([In()] [MarshalAs(UnmanagedType.Interface)] IDataElement pDataElement);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataset OpenLayerFromLocation([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataset OpenStandaloneTableFromLocation([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataset OpenDatasetFromLocation([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In()] [MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RefreshCatalog([In()] [MarshalAs(UnmanagedType.Interface)] IDataElement pSourceDataElement);
        
        /// <summary>
        /// Delete, Rename, Copy and Exists all take IGPValue interface pointers rather than path
        /// strings, unlike the Open...FromLocation methods above, which take a catalog path BSTR.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Delete([In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pGPValue);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Rename([In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pSourceGPValue, [In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pTargetGPValue);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Copy([In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pSourceGPValue, [In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pTargetGPValue);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool Exists([In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pGPValue);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool CompareWildCard([In()] [MarshalAs(UnmanagedType.BStr)] string wildCard, [In()] [MarshalAs(UnmanagedType.BStr)] string Data);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IName GetNameObject([In()] [MarshalAs(UnmanagedType.Interface)] IDataElement pDataElement);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IName GetNameObjectFromLocation([In()] [MarshalAs(UnmanagedType.BStr)] string locationMoniker, [In()] [MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType);
        
        /// <summary>
        /// The result is marshaled as IUnknown and typed as object, so callers must cast it to the
        /// specific COM interface they need, which makes the runtime call QueryInterface and throw
        /// InvalidCastException if it is not supported.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object GetGxObjectFromLocation([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In()] [MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType);
        
        /// <summary>
        /// pName is a by-reference BSTR without In or Out attributes, so it is marshaled both ways:
        /// the caller's string goes in and the native result replaces it on return.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ParseName([MarshalAs(UnmanagedType.BStr)] string catalogPath, [MarshalAs(UnmanagedType.BStr)] ref string pName);
        
        /// <summary>
        /// Same in-and-out BSTR pattern as ParseName, here through pContainer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ParseContainer([MarshalAs(UnmanagedType.BStr)] string catalogPath, [MarshalAs(UnmanagedType.BStr)] ref string pContainer);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void ReleaseInternals();
        
        /// <summary>
        /// Returns a bare IUnknown like GetGxObjectFromLocation, so the same cast-to-interface rule
        /// applies.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object GetGxObject([In()] [MarshalAs(UnmanagedType.Interface)] IDataElement pDataTlement);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IArray GetGxObjects([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IArray MakeDataElements([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In()] [MarshalAs(UnmanagedType.Interface)] IDEBrowseOptions pBrowseOptions);
        
        /// <summary>
        /// allowCIMServer is a managed bool marshaled as a VARIANT_BOOL for the COM call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IDataElement MakeDataElementCIMOptional([In()] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In()] [MarshalAs(UnmanagedType.Interface)] IDEBrowseOptions pBrowseOptions, [In()] [MarshalAs(UnmanagedType.Interface)] IGPDataType pDataType, [In()] bool allowCIMServer);
    }
    
    /// <summary>
    /// Vtable-bound interface of three members; type names cross as BSTRs and MakeList returns its
    /// result as an IArray interface pointer.
    /// </summary>
    [ComImport()]
    [Guid("5082C43E-0803-44AB-B978-68B79F6CE509")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IDataElementDomain
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void AddType([In()] [MarshalAs(UnmanagedType.BStr)] string Type);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void DeleteType([In()] [MarshalAs(UnmanagedType.BStr)] string Type);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IArray MakeList([In()] [MarshalAs(UnmanagedType.Interface)] IGPValue pValue);
    }
    
    /// <summary>
    /// Enumerator interface: each Next call returns the current esriFieldType by value and
    /// advances, and Reset rewinds it; both share the enumerator's position, so interleaving
    /// callers on one instance affects each other.
    /// </summary>
    [ComImport()]
    [Guid("6BE153C4-4451-4180-80AB-8D79DB63AC04")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IEnumFieldType
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        esriFieldType Next();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
    }
    
    /// <summary>
    /// Same Next and Reset enumerator shape as IEnumFieldType, but Next returns an IGPDataType
    /// interface pointer instead of an enum value.
    /// </summary>
    [ComImport()]
    [Guid("026A8DF6-199C-41FB-A286-A67230D8371C")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IEnumGPDataType
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IGPDataType Next();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
    }
    
    /// <summary>
    /// Enumerator over IGPEnvironment pointers; Next and Reset must stay in this order to match the
    /// native vtable.
    /// </summary>
    [ComImport()]
    [Guid("11AB998A-B838-434A-AE5F-BB865236C76D")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IEnumGPEnvironment
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IGPEnvironment Next();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
    }
    
    /// <summary>
    /// Enumerator over IGPTool pointers, bound to native slots in declaration order like the other
    /// IUnknown interfaces here.
    /// </summary>
    [ComImport()]
    [Guid("A1E6E476-4820-4D92-8DEA-7AF3EAD9A559")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IEnumGPTool
    {
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        IGPTool Next();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Reset();
    }
}
