/*
 * Declares the managed view of a native COM interface for geoprocessing helpers: parameter
 * validation, default output naming, catalog path handling, opening and naming datasets, map and
 * internal layer or table management, and spatial reference setup. ComImport means no managed code
 * implements these members; each call goes through an object obtained from COM and reaches the
 * native implementation through an interface pointer. Because the interface derives directly from
 * IUnknown, the order of the declarations is the order of the native vtable slots.
 */
using ESRI.ArcGIS.esriSystem;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.GeoAnalyst;

namespace ESRI.ArcGIS.Geoprocessing
{
    ///<summary>
    /// The GPUtilities object is a helper object which performs common tasks for processes associated with geoprocessing.
    /// An example task would be adding the output of a geoprocessing tool to ArcMap's TOC.
    /// </summary>
    [ComImport,
    Guid("32F06B8F-A395-4F4E-B24F-52BBEF06A036"),
    InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown),
    TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    public interface IGPUtilities
    {
        /// <summary>
        /// No member sets PreserveSig, so a failing HRESULT from the native side is thrown as an
        /// exception, and the declared return value is the method's last out argument in the native
        /// signature.
        /// </summary>
        IGPMessages InternalValidate(IArray pParameters, IArray pParamValues, bool updateValues, bool honorDerivedFlag, IGPEnvironmentManager pEnvMgr);


        /// <summary>
        /// An object passed through an IUnknown-marshaled parameter must be a COM object or a
        /// managed object that interop can expose through a COM callable wrapper; arbitrary .NET
        /// values cannot cross this boundary.
        /// </summary>
        void InternalValidateValue([In] IGPParameter pParameter, [In, MarshalAs(UnmanagedType.IUnknown)] object pValue, [In] bool updateValue, [In] bool honorDerivedFlag, [In] IGPEnvironmentManager pEnvMgr, [In] IGPMessage pMessage);

        /// <summary>
        /// Boolean parameters and returns in COM interface methods default to VARIANT_BOOL
        /// marshaling, so no MarshalAs attribute is needed on them.
        /// </summary>
        bool IsBadMessage([In] IGPMessages pMessages, [In] int Index);

        /// <summary>
        /// Explicit BStr matches the default for strings in COM interfaces; the unattributed string
        /// parameters elsewhere in this interface marshal the same way.
        /// </summary>
        IGPValue GenerateDefaultOutputValue([In] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.BStr)] string functionname, [In] IGPParameter pOutputParam, [In] IGPValue pInputValue, [In, MarshalAs(UnmanagedType.BStr)] string extension, [In] int outputFileBaseLimit);
        void QualifyOutputDataElement([In] IGPValue pValue);

        string QualifyOutputCatalogPath([In] string catalogPath);

        string GetUnQualifiedCatalogPath([In] IGPValue pValue);

        IDataElement MakeDataElement([In] string catalogPath, [In] IGPDataType pDataType, [In] IDEBrowseOptions pExpandOptions);

        IDataElement MakeDataElementFromNameObject([In] IName Name);

        void ExpandDataElement([In] IDataElement pInDE, [In] IDEBrowseOptions pExpandOptions);

        IDataElement CreateDataElement([In] string catalogPath, [In] IGPDataType pDataType, [In] string optionalWorkspace);

        IGPValue CreateFeatureLayer([In] string catalogPath);

        IRasterDataset OpenRasterDatasetFromString([In] string catalogPath);
        IFeatureClass OpenFeatureClassFromString([In] string catalogPath);

        ITable OpenTableFromString([In] string catalogPath);

        IDataset OpenRasterLayerFromString([In] string catalogPath);

        IDataset OpenFeatureLayerFromString([In] string catalogPath);

        IName CreateFeatureClassName([In] string catalogPath);

        IName CreateRasterDatasetName([In] string catalogPath);

        IName CreateRasterCatalogName([In] string catalogPath);

        IName CreateTableName([In] string catalogPath);

        IDataset OpenDataset(IGPValue pValue);
        IDataset OpenDatasetFromLocation([In] string catalogPath);

        /// <summary>
        /// The renderer argument is typed only as IUnknown, so any COM object is accepted at
        /// compile time and no interface check happens on the managed side.
        /// </summary>
        void AddToMap([In] IGPValue pGPValue, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] bool temporary, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer);

        void RefreshCatalog([In] IDataElement pSourceDataElement);
        void ExportFeatureClass([In] IDataElement pSourceDataElement, [In] IDataElement pTargetDataElement);

        void Delete([In] IGPValue pGPValue);

        /// <summary>
        /// The two array arguments have no [In] attribute, which is still the default direction for
        /// interface pointers passed by value.
        /// </summary>
        void Rename([In] IGPValue pSourceGPValue, [In] IGPValue pTargetGPValue, IArray pMatchingCIMDefs, IStringArray pMatchingMapNames);

        void Copy([In] IGPValue pSourceGPValue, [In] IGPValue pTargetGPValue);

        bool Exists([In] IGPValue pGPValue);
        bool CompareWildCard(string wildCard, string Data);

        IName GetNameObject([In] IDataElement pDataElement);
        IName GetNameObjectFromLocation(string locationMoniker);

        /// <summary>
        /// The result comes back as a bare IUnknown; callers must cast it to the interface they
        /// need, which performs a QueryInterface and throws InvalidCastException if it is
        /// unsupported.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object GetGxObjectFromLocation(string catalogPath);

        bool FieldExists([In] IGPValue pGPValue, [In] IField pField);

        IField FindField([In] IGPValue pGPValue, [In] string Name);

        IDataset FindMapLayer([In] string Name);
        /// <summary>
        /// This is a separate vtable slot, not a managed overload: it returns the layer and also
        /// fills an out dataset.
        /// </summary>
        IGPLayer FindMapLayer2([In] string Name, out IDataset ppLayer);

        IEnumGPValue GetGPLayers(bool mapOnly);

        IGPLayer MakeGPLayer([In] string catalogPath, [In] IGPDataType pDataType);
        IGPEnvironment GetEnvironment([In] IArray pEnvironments, [In] string Name);

        void AddInternalLayer([In] IDataset pLayer);
        /// <summary>
        /// The out dataset is assigned by the native call; it must not be read before the call
        /// returns.
        /// </summary>
        void AddInternalLayer2([In, MarshalAs(UnmanagedType.IUnknown)] object pLayer, [In] IGPLayer pGPLayer, out IDataset ppNewDataset);

        IGPLayer MakeGPLayerFromLayer([In, MarshalAs(UnmanagedType.IUnknown)] object pLayer);

        IName CreateParentFromCatalogPath([In] string catalogPath);

        IGPValue UnpackGPValue([In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

        void DecodeRasterLayer([In] IGPValue pValue, out IRasterDataset ppRD);

        /// <summary>
        /// A void method with two out parameters; both results are written by the native side and
        /// neither is returned directly.
        /// </summary>
        void DecodeFeatureLayer([In] IGPValue pValue, out IFeatureClass ppFC, out IQueryFilter ppQF);

        void DecodeTableView([In] IGPValue pValue, out ITable ppTable, out IQueryFilter ppQF);

        IDataset DecodeLayer([In] IGPValue pValue);

        IDataset DecodeStandaloneTable([In] IGPValue pValue);

        IDETable DecodeDETable([In] IGPValue pValue);

        void ReleaseInternals();

        IDataset FindMapTable([In] string Name);

        IGPTableView FindMapTable2([In] string Name, out IDataset ppTable);

        IEnumGPValue GetGPTableViews(bool mapOnly);

        bool IsGPTableView([In] IGPValue pValue);

        IGPTableView MakeGPTableView([In] string catalogPath, [In] IGPDataType pDataType);

        void AddInternalTable([In] IDataset pTable);
        void AddInternalTable2([In, MarshalAs(UnmanagedType.IUnknown)] object pTable, [In] IGPTableView pGPTableView, out IDataset ppNewDataset);

        IGPTableView MakeGPTableViewFromTable([In, MarshalAs(UnmanagedType.IUnknown)] object pTable);

        IFields GetFields(IGPValue pValue);

        bool CanAddToMap();

        /// <summary>
        /// This single slot takes the input array, the overlay table and a growth amount, then
        /// returns eight values through out parameters: a spatial reference, an envelope, and a
        /// has-flag plus min and max values for M and for Z.
        /// </summary>
        void GenerateSpRef(IArray pInputTables, ITable pOverlayTable, double growExtentBy, out ISpatialReference ppSpRef, out IEnvelope ppExtent, out bool pHasMs, out double pMMin, out double pMMax, out bool pHasZs, out double pZMin,
            out double pZMax);

        /// <summary>
        /// The line break splits one declaration across two lines; it still occupies a single slot
        /// with seven parameters.
        /// </summary>
        void SetGridIndex([In] IGPEnvironmentManager pEnvMgr, [In] IArray pInputTables, [In] double spatialIndex1, [In] double spatialIndex2, [In] double spatialIndex3,
            [In, MarshalAs(UnmanagedType.IUnknown)] object pUnk, IGeometryDef pGeometryDef);

        bool IsDatasetType([In, MarshalAs(UnmanagedType.IUnknown)] object pUnknown);

        bool IsDerived([In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

        void RefreshView();

        void PackGPValue([In] IGPValue pValue, [In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

        IGPValue CreateParameterValue([In] string text, [In] IGPDataType pDataType, esriGPParameterDirection Direction);

        bool ValidateExists(IGPValue pGPValue, bool checkDerived);
        /// <summary>
        /// Like the other IUnknown returns, this needs a cast at the call site before use.
        /// </summary>
        [return: MarshalAs(UnmanagedType.IUnknown)]
        object GetGxObject(IDataElement pDataElement);

        IArray GetGxObjects(string catalogPath);

        IArray MakeDataElements(string catalogPath, IDEBrowseOptions pBrowseOptions);

        IEnumGPValue GetGPMapData(bool mapOnly);

        IGPValue MakeGPValueFromObject([In, MarshalAs(UnmanagedType.IUnknown)] object pUnk);

        /// <summary>
        /// The removal members here and the Ex variants further down are distinct slots; one set
        /// takes a name string and the Ex set takes a dataset reference.
        /// </summary>
        void RemoveInternalValues();


        void RemoveInternalLayer(string Name);


        void RemoveInternalTable(string Name);

        IRaster DecodeRaster(IGPValue pValue);

        ISpatialReference GetGPSpRefEnv(IGPEnvironmentManager pEnvMgr, ISpatialReference pSrcSpRef, IEnvelope pNewExtent, double newMMin, double newMMax, double newZMin, double newZMax, [In, MarshalAs(UnmanagedType.IUnknown)] object pWkspFDS);

        /// <summary>
        /// A new member placed anywhere but after the last slot would shift every later native slot
        /// and send calls to the wrong methods.
        /// </summary>
        void RemoveInternalLayerEx(IDataset pLayer);

        void RemoveInternalTableEx(IDataset pTable);

        /// <summary>
        /// The final declared slot; it has four parameters and a Boolean result.
        /// </summary>
        bool ValidateOutputTableName(IGPParameter pParameter, IGPValue pGPValue, IGPMessage pMessage, IGPEnvironmentManager pEnvMgr);
    }
}
