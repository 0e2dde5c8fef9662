/*
 * Declares a managed view of a native COM interface, so .NET code can call methods on a
 * geoprocessing object through a runtime callable wrapper; no logic runs in managed code. Each
 * call is routed by slot position, so the order of the members below is the binding contract with
 * the native object. Arguments cross the boundary as the marshaling attributes direct: strings as
 * BSTRs, typed interfaces as COM interface pointers, and object parameters as raw IUnknown
 * pointers that the callee queries for what it needs. Out and ref parameters are written by the
 * native side.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System.Runtime.InteropServices;
	
	
	/// <summary>
	/// ComImport with the Guid marks the interface as defined natively. Managed code obtains it by
	/// casting a COM object, and the cast issues a QueryInterface for this identifier; if the
	/// object doesn't support it, the cast throws InvalidCastException. InterfaceIsIUnknown sends
	/// calls through the vtable rather than IDispatch, so every member's position maps to a native
	/// slot. Inserting, removing or reordering members shifts every later call onto the wrong
	/// native function.
	/// </summary>
	[ComImport]
	[Guid("D57E3B9B-5481-4F28-9F31-F0B8756B53B9")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPUtilities2 : IGPUtilities
	{
		
		/// <summary>
		/// No member sets PreserveSig, so each native method returns an HRESULT. A failing code is
		/// thrown as a COMException, and the declared return value is read from the method's
		/// trailing retval pointer. Here, both arrays go in as interface pointers rather than
		/// copies. The bool arguments marshal as VARIANT_BOOL, the default for COM calls.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPMessages InternalValidate([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParameters, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParamValues, [In] bool updateValues, [In] bool honorDerivedFlag, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);
		
		/// <summary>
		/// pValue is a bare object marshaled as IUnknown, so any COM object can be passed, and a
		/// null reference arrives as a null pointer. pMessage goes in as a pointer to the caller's
		/// own object, so changes made through it are seen by the caller afterwards; the method has
		/// no return value.
		/// </summary>
		void InternalValidateValue([In] [MarshalAs(UnmanagedType.Interface)] IGPParameter pParameter, [In] [MarshalAs(UnmanagedType.IUnknown)] object pValue, [In] bool updateValue, [In] bool honorDerivedFlag, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage);
		
		/// <summary>
		/// Index crosses as a 32-bit signed integer. Whatever the native side does with an index
		/// outside the collection, a failing HRESULT reaches managed callers as a COMException, not
		/// as a false result.
		/// </summary>
		bool IsBadMessage([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages, [In] int Index);

		/// <summary>
		/// Each string argument is copied into a freshly allocated BSTR for the duration of the
		/// call and freed afterwards, so the native side must not keep it; a null string is sent as
		/// a null BSTR. outputFileBaseLimit is a plain 32-bit value passed by value.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue GenerateDefaultOutputValue([In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In] [MarshalAs(UnmanagedType.BStr)] string functionname, [In] [MarshalAs(UnmanagedType.Interface)] IGPParameter pOutputParam, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pInputValue, [In] [MarshalAs(UnmanagedType.BStr)] string extension, [In] int outputFileBaseLimit);
		
		void QualifyOutputDataElement([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		/// <summary>
		/// The argument and result are both BSTRs. The marshaler turns the returned BSTR into a
		/// managed string and frees the native copy, so callers never manage that memory.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string QualifyOutputCatalogPath([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetUnQualifiedCatalogPath([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		/// <summary>
		/// Each property accessor takes its own slot, in declaration order. The DispId only matters
		/// to late-bound IDispatch clients; with this IUnknown-based layout, managed calls reach
		/// the accessors by slot. Changing the number does not change which native function runs,
		/// but moving the property does.
		/// </summary>
		[DispId(1610678279)]
		string Workspace { [return: MarshalAs(UnmanagedType.BStr)] get; [param: In()] [param: MarshalAs(UnmanagedType.BStr)] set; }
		
		/// <summary>
		/// Only a getter is declared, so the property is read-only from managed code. The result is
		/// a raw IUnknown wrapped as a plain object; a cast to a concrete COM interface performs a
		/// QueryInterface and throws if the object lacks it.
		/// </summary>
		[DispId(1610678281)]
		object Catalog { [return: MarshalAs(UnmanagedType.IUnknown)] get; }
		
		/// <summary>
		/// The setter's bool marshals as VARIANT_BOOL, the same as the bool parameters elsewhere in
		/// this interface.
		/// </summary>
		[DispId(1610678282)]
		bool RefreshCatalogParent { get; [param: In()] set; }
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElement([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElementFromNameObject([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IName Name);
		
		void ExpandDataElement([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pInDE, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);
		
		/// <summary>
		/// optionalWorkspace is an ordinary by-value BSTR. Passing null sends a null BSTR, and
		/// nothing the callee does to it comes back to the caller.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataElement CreateDataElement([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In] [MarshalAs(UnmanagedType.BStr)] string optionalWorkspace);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue CreateFeatureLayer([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		/// <summary>
		/// When the HRESULT is a success code but the retval pointer is null, the call returns a
		/// null reference rather than throwing. Callers of these string-based members must
		/// therefore check both the exception path and null.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IRasterDataset OpenRasterDatasetFromString([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IFeatureClass OpenFeatureClassFromString([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.ITable OpenTableFromString([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// The result is typed only as IDataset. A caller needing a more specific interface must
		/// cast it, which issues a further QueryInterface on the native object.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenRasterLayerFromString([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);

		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenFeatureLayerFromString([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateFeatureClassName([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateRasterDatasetName([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateRasterCatalogName([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateTableName([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenDataset([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenDatasetFromLocation([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		/// <summary>
		/// pUnkRenderer crosses as a raw IUnknown, so any COM object, or null, can be supplied.
		/// temporary is sent as a VARIANT_BOOL.
		/// </summary>
		void AddToMap([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] bool temporary, [In] [MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer);
		
		void RefreshCatalog([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement);
		
		void ExportFeatureClass([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pTargetDataElement);
		
		void Delete([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		
		/// <summary>
		/// The two collection arguments are interface pointers to native objects, not copies. The
		/// callee reads the very objects the caller holds, so they should not be changed by another
		/// thread during the call.
		/// </summary>
		void Rename([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pMatchingCIMDefs, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray pMatchingMapNames);
		
		void Copy([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);
		
		bool Exists([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		
		/// <summary>
		/// Both strings are copied into temporary BSTRs. The VARIANT_BOOL result is converted to a
		/// managed bool, with any nonzero value read as true.
		/// </summary>
		bool CompareWildCard([In] [MarshalAs(UnmanagedType.BStr)] string wildCard, [In] [MarshalAs(UnmanagedType.BStr)] string Data);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName GetNameObject([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName GetNameObjectFromLocation([In] [MarshalAs(UnmanagedType.BStr)] string locationMoniker);
		
		/// <summary>
		/// The object comes back as a raw IUnknown. Use it only after casting to an interface it
		/// supports.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		object GetGxObjectFromLocation([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		bool FieldExists([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IField pField);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IField FindField([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset FindMapLayer([In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		/// <summary>
		/// Two objects come back: one through the retval slot, and ppLayer through an out pointer
		/// the callee sets. Out parameters carry no input value, so whatever the caller held in
		/// that variable beforehand is replaced.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPLayer FindMapLayer2([In] [MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppLayer);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPLayers([In] bool mapOnly);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPLayer MakeGPLayer([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		IGPEnvironment GetEnvironment([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pEnvironments, [In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		void AddInternalLayer([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		
		/// <summary>
		/// There is no return value; ppNewDataset is the only output. pLayer goes in as a raw
		/// IUnknown, while pGPLayer is typed.
		/// </summary>
		void AddInternalLayer2([In] [MarshalAs(UnmanagedType.IUnknown)] object pLayer, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPLayer MakeGPLayerFromLayer([In] [MarshalAs(UnmanagedType.IUnknown)] object pLayer);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateParentFromCatalogPath([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue UnpackGPValue([In] [MarshalAs(UnmanagedType.IUnknown)] object pInput);
		
		/// <summary>
		/// Results arrive only through the out parameter. A failing HRESULT throws before the
		/// caller can read it.
		/// </summary>
		void DecodeRasterLayer([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IRasterDataset ppRD);
		
		/// <summary>
		/// Two separate out pointers are written. Either may come back as a null pointer, which
		/// arrives as a null reference, so check each before use.
		/// </summary>
		void DecodeFeatureLayer([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IFeatureClass ppFC, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);
		
		void DecodeTableView([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.ITable ppTable, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset DecodeLayer([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset DecodeStandaloneTable([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDETable DecodeDETable([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		void ReleaseInternals();
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset FindMapTable([In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		/// <summary>
		/// Same shape as FindMapLayer2: one result through the retval slot and a second through the
		/// out parameter.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPTableView FindMapTable2([In] [MarshalAs(UnmanagedType.BStr)] string Name, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppTable);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPTableViews([In] bool mapOnly);
		
		bool IsGPTableView([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPTableView MakeGPTableView([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		
		void AddInternalTable([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);
		
		void AddInternalTable2([In] [MarshalAs(UnmanagedType.IUnknown)] object pTable, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPTableView pGPTableView, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPTableView MakeGPTableViewFromTable([In] [MarshalAs(UnmanagedType.IUnknown)] object pTable);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IFields GetFields([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		bool CanAddToMap();
		
		/// <summary>
		/// growExtentBy goes in by value. The eight parameters after it are all outputs, in this
		/// order: two interface pointers, then a flag with a min/max pair for M, then the same
		/// three for Z. The caller must supply a variable for every one, and out bools are written
		/// as VARIANT_BOOL.
		/// </summary>
		void GenerateSpRef([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.ITable pOverlayTable, [In] double growExtentBy, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.ISpatialReference ppSpRef, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.IEnvelope ppExtent, out bool pHasMs, out double pMMin, out double pMMax, out bool pHasZs, out double pZMin, out double pZMax);
		
		/// <summary>
		/// The three doubles are passed by value and matched by position only, so swapping them
		/// compiles without warning. pUnk is a raw IUnknown.
		/// </summary>
		void SetGridIndex([In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [In] double spatialIndex1, [In] double spatialIndex2, [In] double spatialIndex3, [In] [MarshalAs(UnmanagedType.IUnknown)] object pUnk, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGeometryDef pGeometryDef);
		
		bool IsDatasetType([In] [MarshalAs(UnmanagedType.IUnknown)] object pUnknown);
		
		bool IsDerived([In] [MarshalAs(UnmanagedType.IUnknown)] object pInput);
		
		void RefreshView();
		
		void PackGPValue([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In] [MarshalAs(UnmanagedType.IUnknown)] object pInput);
		
		/// <summary>
		/// Direction crosses as its underlying integer, so values outside the enum's declared
		/// members are passed without any check.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue CreateParameterValue([In] [MarshalAs(UnmanagedType.BStr)] string text, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In] esriGPParameterDirection Direction);

		bool ValidateExists([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] bool checkDerived);

		[return: MarshalAs(UnmanagedType.IUnknown)]
		object GetGxObject([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IArray GetGxObjects([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IArray MakeDataElements([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPMapData([In] bool mapOnly);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue MakeGPValueFromObject([In] [MarshalAs(UnmanagedType.IUnknown)] object pUnk);

		void RemoveInternalValues();
		
		void RemoveInternalLayer([In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		void RemoveInternalTable([In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IRaster DecodeRaster([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		/// <summary>
		/// The four doubles go in by value, and pWkspFDS is a raw IUnknown. GetGPSpRefEnvEx further
		/// down inserts a target reference after pSrcSpRef. Because both references share one type,
		/// a misplaced argument there is not caught by the compiler.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.ISpatialReference GetGPSpRefEnv([In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [In] double newMMin, [In] double newMMax, [In] double newZMin, [In] double newZMax, [In] [MarshalAs(UnmanagedType.IUnknown)] object pWkspFDS);
		
		void RemoveInternalLayerEx([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		
		void RemoveInternalTableEx([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);
		
		bool ValidateOutputTableName([In] [MarshalAs(UnmanagedType.Interface)] IGPParameter pParameter, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage, [In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);
		
		/// <summary>
		/// Returns a raw IUnknown as object. The caller casts it to whichever interface it expects,
		/// and a failed cast throws.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		object Open([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		
		void SaveLayer([In] [MarshalAs(UnmanagedType.BStr)] string catalogPath, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		
		/// <summary>
		/// These three getters take no arguments. A success HRESULT with a null pointer yields a
		/// null reference, so check the result before use.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Carto.IActiveView GetActiveView();
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Carto.IMap GetMap();
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Carto.IBasicMap GetBasicMap();
		
		bool InApplication();
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset MakeLayer([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] [MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IStatusBar GetStatusBar();
		
		/// <summary>
		/// The three edit-operation members take the same IWorkspaceEdit argument. Nothing in these
		/// declarations ties them together; any required call order is kept by the native object,
		/// and a call it rejects surfaces as a COMException.
		/// </summary>
		void StartEditOperation([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace, [In] bool bHasPrivateEditSession, [In] [MarshalAs(UnmanagedType.BStr)] string operationLabel);
		
		void AbortEditOperation([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);
		
		void StopEditOperation([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);
		
		void GenerateGeographicTransformDomain([In] [MarshalAs(UnmanagedType.IUnknown)] object iUnk, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPCodedValueDomain pGTDomain, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pInSR, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages);
		
		/// <summary>
		/// ppGTs is passed by reference. The caller's current value (possibly null) is marshaled
		/// in, and whatever pointer the callee stores replaces the caller's variable on return.
		/// </summary>
		void GetGTOperationSet([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGTs, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pInSR, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, [In] [MarshalAs(UnmanagedType.Interface)] ref ESRI.ArcGIS.Geometry.ICompositeGeoTransformation ppGTs);
		
		/// <summary>
		/// Returns an envelope and also writes envType through an out pointer as the enum's
		/// underlying integer.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.IEnvelope GetExtent([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, out esriGPExtentEnum envType);
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.ISpatialReference GetGPSpRefEnvEx([In] [MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pTgtSpRef, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [In] double newMMin, [In] double newMMax, [In] double newZMin, [In] double newZMax, [In] [MarshalAs(UnmanagedType.IUnknown)] object pWkspFDS);
		
		/// <summary>
		/// All three arguments are separate BSTR copies. Because they share a type, mixing up their
		/// order is not detected at compile time.
		/// </summary>
		void CreateToolboxFromFactory([In] [MarshalAs(UnmanagedType.BStr)] string Alias, [In] [MarshalAs(UnmanagedType.BStr)] string location, [In] [MarshalAs(UnmanagedType.BStr)] string ToolboxName);
		
		void SetInternalMap([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Carto.IMap pMap);
		
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetLayerName([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In] [MarshalAs(UnmanagedType.BStr)] string Name);
		
		void RemoveInternalData();
		
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IWorkspace GetInMemoryWorkspace();
		
		void ClearInMemoryWorkspace();
		
		[return: MarshalAs(UnmanagedType.IUnknown)]
		object OpenFromString([In] [MarshalAs(UnmanagedType.BStr)] string NameString);
		
		void SetupEditSession([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IClass pTable);
		
		/// <summary>
		/// abort is a VARIANT_BOOL.
		/// </summary>
		void CleanupEditSession([In] bool abort);
		
		void RemoveFromMapEx([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		
		/// <summary>
		/// Takes AddToMap's four parameters plus visible. It has its own slot, so the two members
		/// call distinct native functions.
		/// </summary>
		void AddToMapEx([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] bool temporary, [In] [MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer, [In] bool visible);
		
		void SetInternalMap2([In] [MarshalAs(UnmanagedType.BStr)] string map, [In] [MarshalAs(UnmanagedType.BStr)] string Dataframe);
		
		/// <summary>
		/// A single BSTR argument, copied for the call and freed afterwards.
		/// </summary>
		void SetInternalMapFromResult([In] [MarshalAs(UnmanagedType.BStr)] string result);
	}
}
