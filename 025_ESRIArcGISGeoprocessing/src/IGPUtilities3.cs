/*
 * Declares a COM interface that managed code uses to call a geoprocessing utility object
 * implemented outside .NET; no logic runs here beyond the interop marshaling the attributes
 * describe. On each call the runtime callable wrapper turns strings into BSTRs and object
 * references into interface pointers, calls the native vtable slot, and wraps any returned
 * pointers back into managed objects. The members chain by type: catalog path strings become
 * IDataElement, IName, IDataset or IGPValue objects, and other members take those same types as
 * arguments. Related members, such as the edit operation calls or the internal layer and table
 * calls, are each a separate native call, so the interface itself imposes no order between them.
 */
namespace ESRI.ArcGIS.Geoprocessing {
	using System;
	using System.Runtime.InteropServices;

	/// <summary>
	/// ComImport with the Guid marks this as an interface implemented by a COM object: casting a
	/// wrapped object to this type makes the runtime call QueryInterface with that IID, and an
	/// object that does not answer to it throws InvalidCastException. Because it is declared
	/// InterfaceIsIUnknown, calls go through vtable slots in the order members are declared here,
	/// so inserting, removing or reordering members sends calls to the wrong native method. It also
	/// derives from IGPUtilities2, so a reference of this type exposes that interface's members to
	/// C#.
	/// </summary>
	[System.Runtime.InteropServices.ComImport]
	[System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
	[System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
	[System.Runtime.InteropServices.Guid("EAFC0938-C62E-43D5-B9CA-CB0045155860")]
	public interface IGPUtilities3 : ESRI.ArcGIS.Geoprocessing.IGPUtilities2 {
		/// <summary>
		/// No member carries PreserveSig, so every native method returns an HRESULT: a failure code
		/// is raised as a COMException, and a declared return value, here the IGPMessages, comes
		/// from the trailing out-retval parameter. The two bool flags travel as VARIANT_BOOL, the
		/// COM interop default for bool, and the IArray arguments pass as pointers to the caller's
		/// own objects rather than copies.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPMessages InternalValidate([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParameters, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParamValues, [System.Runtime.InteropServices.In] bool updateValues, [System.Runtime.InteropServices.In] bool honorDerivedFlag, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr);
		/// <summary>
		/// With a void return, results can only come back through the objects passed in; [In] only
		/// stops the marshaler copying references back, so anything the callee sets on pMessage
		/// through its methods shows on the caller's same object. pValue is typed object and sent
		/// as a raw IUnknown, so any COM object, or a managed one wrapped in a COM callable
		/// wrapper, fits, and null passes a null pointer.
		/// </summary>
		void InternalValidateValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pParameter, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pValue, [System.Runtime.InteropServices.In] bool updateValue, [System.Runtime.InteropServices.In] bool honorDerivedFlag, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage);
		/// <summary>
		/// Index is a plain 32-bit integer with no range check on the managed side; its valid range
		/// depends on pMessages, and any failing HRESULT the native method returns for it surfaces
		/// as a COMException.
		/// </summary>
		bool IsBadMessage([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages, [System.Runtime.InteropServices.In]int Index);
		/// <summary>
		/// functionname and extension marshal as BSTRs, and a null string becomes a null BSTR
		/// rather than an empty one; outputFileBaseLimit goes as a 32-bit integer. The returned
		/// IGPValue can be passed on to members such as QualifyOutputDataElement or Exists.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue GenerateDefaultOutputValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string functionname, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pOutputParam, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pInputValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string extension, [System.Runtime.InteropServices.In]int outputFileBaseLimit);
		/// <summary>
		/// Returns nothing, so the IGPValue argument is the only channel for a result; it crosses
		/// as a pointer to the same object the caller holds.
		/// </summary>
		void QualifyOutputDataElement([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Both directions use BSTR: the marshaler allocates the input BSTR for the call and frees
		/// it afterwards, and converts the returned BSTR into a managed string before freeing it,
		/// so the caller never handles native string memory.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string QualifyOutputCatalogPath([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Takes the IGPValue object rather than a path string, unlike QualifyOutputCatalogPath,
		/// which maps string to string.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string GetUnQualifiedCatalogPath([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Workspace is a read-write string property; both accessors marshal BSTRs, and what the
		/// getter returns after a set is decided by the COM object.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610678279)]
		string Workspace
		{
			// The returned BSTR is converted to a managed string, and a null BSTR arrives as null.
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
			// [In] on the setter value means the string goes into the call and nothing is copied
			// back.
			[param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			set;
		}
		/// <summary>
		/// Read-only and typed object with IUnknown marshaling, so the caller has to cast the
		/// result to a concrete COM interface; a cast to an interface the object does not support
		/// throws InvalidCastException.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610678281)]
		object Catalog
		{
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
			get;
		}
		/// <summary>
		/// Read-write bool property; both accessors pass the flag as VARIANT_BOOL.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610678282)]
		bool RefreshCatalogParent
		{
			get;
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// The path, data type and browse options go in, and the IDataElement that comes out is the
		/// type that ExpandDataElement, RefreshCatalog, ExportFeatureClass, GetNameObject and
		/// GetGxObject accept. If the native method returns a null pointer with a success code, the
		/// caller gets null, so check before use.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElement([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);
		/// <summary>
		/// Takes an IName, the type produced by GetNameObject, the Create...Name members and
		/// CreateParentFromCatalogPath, so their results can be turned into an IDataElement here.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElementFromNameObject([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IName Name);
		/// <summary>
		/// Returns nothing; any result shows on the pInDE object the caller passed, since only its
		/// interface pointer crosses the call.
		/// </summary>
		void ExpandDataElement([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pInDE, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);
		/// <summary>
		/// optionalWorkspace is still a required C# argument; passing null sends a null BSTR.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataElement CreateDataElement([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string optionalWorkspace);
		/// <summary>
		/// Unlike the Open...FromString members below, this returns the generic IGPValue rather
		/// than a typed dataset interface.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue CreateFeatureLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// These three members each take one BSTR path and return a different typed interface,
		/// IRasterDataset, IFeatureClass or ITable, so the choice of member decides the type the
		/// caller gets back.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IRasterDataset OpenRasterDatasetFromString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IFeatureClass OpenFeatureClassFromString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.ITable OpenTableFromString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Returns IDataset rather than a layer-specific type, so the caller must cast for any
		/// other interface the object supports.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenRasterLayerFromString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Same shape as OpenRasterLayerFromString: one BSTR path in, IDataset out.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenFeatureLayerFromString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// The four Create...Name members share one signature, a BSTR path in and an IName out, so
		/// their results cannot be told apart by static type; which member was called is the only
		/// record of the kind asked for.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateFeatureClassName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateRasterDatasetName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateRasterCatalogName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateTableName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Opens from an IGPValue, while OpenDatasetFromLocation below takes a path string; both
		/// return IDataset.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenDataset([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Counterpart of OpenDataset for callers holding only a path string.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenDatasetFromLocation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// temporary travels as VARIANT_BOOL and pUnkRenderer as a raw IUnknown, so any COM object
		/// or null can be passed without a cast. AddToMapEx has the same first four parameters plus
		/// a visible flag; the two are separate vtable entries, not overloads of one native method.
		/// </summary>
		void AddToMap([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] bool temporary, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]object pUnkRenderer);
		/// <summary>
		/// Takes an IDataElement, the type MakeDataElement and CreateDataElement return.
		/// </summary>
		void RefreshCatalog([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement);
		/// <summary>
		/// Source comes before target; both are IDataElement, so swapping them still compiles.
		/// </summary>
		void ExportFeatureClass([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pTargetDataElement);
		/// <summary>
		/// Void, so failure shows only as a COMException raised from the HRESULT.
		/// </summary>
		void Delete([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		/// <summary>
		/// Source and target are both IGPValue, so the compiler cannot catch them swapped;
		/// pMatchingCIMDefs is an IArray and pMatchingMapNames an IStringArray, each passed as a
		/// pointer to the caller's object.
		/// </summary>
		void Rename([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pMatchingCIMDefs, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray pMatchingMapNames);
		/// <summary>
		/// As with Rename, source precedes target and both are IGPValue.
		/// </summary>
		void Copy([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);
		/// <summary>
		/// The bool result is the out-retval of the native call, marshaled from VARIANT_BOOL;
		/// ValidateExists differs by an added checkDerived flag.
		/// </summary>
		bool Exists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		/// <summary>
		/// Both arguments are BSTRs, the pattern first and the text second; as plain strings,
		/// swapping them compiles and changes the call without warning.
		/// </summary>
		bool CompareWildCard([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string wildCard, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Data);
		/// <summary>
		/// Maps an IDataElement to an IName, the reverse direction in types from
		/// MakeDataElementFromNameObject.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName GetNameObject([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
		/// <summary>
		/// Takes a location string rather than an object; the result is the same IName type.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName GetNameObjectFromLocation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string locationMoniker);
		/// <summary>
		/// Returns an untyped IUnknown object, as GetGxObject does from an IDataElement and
		/// GetGxObjects does inside an IArray; the caller casts to the interface it needs.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
		object GetGxObjectFromLocation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Both arguments are interface pointers; the answer comes back through the out-retval as
		/// VARIANT_BOOL.
		/// </summary>
		bool FieldExists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IField pField);
		/// <summary>
		/// Looks up by a BSTR name rather than an IField, unlike FieldExists; a null pointer from
		/// the native side arrives as null.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IField FindField([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		/// <summary>
		/// Returns only the IDataset; FindMapLayer2 below takes the same name and also returns an
		/// IGPLayer.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset FindMapLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		/// <summary>
		/// The IGPLayer is the return value while the IDataset comes back through ppLayer; C#
		/// requires an out variable, and the marshaler overwrites it with whatever pointer the
		/// native method writes, wrapped or null.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPLayer FindMapLayer2([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppLayer);
		/// <summary>
		/// mapOnly passes as VARIANT_BOOL; the IEnumGPValue result is the same type GetGPTableViews
		/// and GetGPMapData return for the same flag.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPLayers([System.Runtime.InteropServices.In] bool mapOnly);
		/// <summary>
		/// Path plus IGPDataType gives an IGPLayer; MakeGPTableView has the identical parameter
		/// list and returns IGPTableView instead.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPLayer MakeGPLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		/// <summary>
		/// The environment list is passed as an IArray and the entry picked by a BSTR name.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geoprocessing.IGPEnvironment GetEnvironment([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pEnvironments, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		/// <summary>
		/// One of two ways to add a layer: this takes an IDataset, while AddInternalLayer2 takes an
		/// untyped layer plus an IGPLayer and hands back a new IDataset. RemoveInternalLayer
		/// removes by name and RemoveInternalLayerEx by IDataset.
		/// </summary>
		void AddInternalLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		/// <summary>
		/// pLayer is marshaled as IUnknown, so any COM object fits; ppNewDataset is out-only, so
		/// its prior value is never sent.
		/// </summary>
		void AddInternalLayer2([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pLayer, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);
		/// <summary>
		/// Accepts an untyped IUnknown layer, as AddInternalLayer2 does, and returns an IGPLayer.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPLayer MakeGPLayerFromLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pLayer);
		/// <summary>
		/// Returns an IName from a path, the type MakeDataElementFromNameObject accepts.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IName CreateParentFromCatalogPath([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Takes any IUnknown and returns an IGPValue; PackGPValue has the opposite shape, taking
		/// an IGPValue plus an IUnknown and returning nothing.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue UnpackGPValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pInput);
		/// <summary>
		/// ppRD is an out parameter, so the result arrives only through the variable the caller
		/// passes with out.
		/// </summary>
		void DecodeRasterLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IRasterDataset ppRD);
		/// <summary>
		/// Two results come back through out parameters, a feature class and a query filter; each
		/// pointer is wrapped separately, and a null pointer for either arrives as null.
		/// </summary>
		void DecodeFeatureLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IFeatureClass ppFC, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);
		/// <summary>
		/// Same shape as DecodeFeatureLayer with ITable in place of IFeatureClass.
		/// </summary>
		void DecodeTableView([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.ITable ppTable, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);
		/// <summary>
		/// Returns through the out-retval rather than out parameters, unlike the Decode members
		/// above.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset DecodeLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset DecodeStandaloneTable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Yields an IDETable rather than an IDataset.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDETable DecodeDETable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Has no parameters or result, so a COMException from a failing HRESULT is its only
		/// feedback.
		/// </summary>
		void ReleaseInternals();
		/// <summary>
		/// Table counterpart of FindMapLayer; FindMapTable2 returns an IGPTableView with the
		/// IDataset moved to ppTable.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset FindMapTable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPTableView FindMapTable2([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppTable);
		/// <summary>
		/// Same flag and enumerator type as GetGPLayers.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPTableViews([System.Runtime.InteropServices.In] bool mapOnly);
		/// <summary>
		/// Bool test on an IGPValue, returned as VARIANT_BOOL through the out-retval.
		/// </summary>
		bool IsGPTableView([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPTableView MakeGPTableView([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		/// <summary>
		/// Table counterparts of the internal layer members: AddInternalTable takes an IDataset,
		/// AddInternalTable2 an untyped table plus IGPTableView with a new IDataset out, and
		/// RemoveInternalTable and RemoveInternalTableEx remove by name or by IDataset.
		/// </summary>
		void AddInternalTable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);
		void AddInternalTable2([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pTable, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPTableView pGPTableView, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);
		/// <summary>
		/// Untyped IUnknown in, IGPTableView out, matching MakeGPLayerFromLayer.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.DataSourcesFile.IGPTableView MakeGPTableViewFromTable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pTable);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IFields GetFields([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// No arguments; the bool result is the only output.
		/// </summary>
		bool CanAddToMap();
		/// <summary>
		/// Three inputs and eight out parameters: ppSpRef and ppExtent are wrapped interfaces,
		/// pHasMs and pHasZs are VARIANT_BOOL flags, and pMMin, pMMax, pZMin and pZMax are doubles.
		/// The extent and the four range doubles match the types of the pNewExtent, newMMin,
		/// newMMax, newZMin and newZMax inputs of GetGPSpRefEnv, so one call's outputs can feed the
		/// other directly if M and Z values stay in their own slots.
		/// </summary>
		void GenerateSpRef([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.ITable pOverlayTable, [System.Runtime.InteropServices.In] double growExtentBy, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.ISpatialReference ppSpRef, [System.Runtime.InteropServices.Out, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.IEnvelope ppExtent, [System.Runtime.InteropServices.Out] out bool pHasMs, [System.Runtime.InteropServices.Out] out System.Double pMMin, [System.Runtime.InteropServices.Out] out System.Double pMMax, [System.Runtime.InteropServices.Out] out bool pHasZs, [System.Runtime.InteropServices.Out] out System.Double pZMin, [System.Runtime.InteropServices.Out] out System.Double pZMax);
		/// <summary>
		/// The three spatialIndex doubles are positional and share one type, so the compiler cannot
		/// catch them out of order; pUnk is an untyped IUnknown.
		/// </summary>
		void SetGridIndex([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [System.Runtime.InteropServices.In] double spatialIndex1, [System.Runtime.InteropServices.In] double spatialIndex2, [System.Runtime.InteropServices.In] double spatialIndex3, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnk, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGeometryDef pGeometryDef);
		/// <summary>
		/// Like IsDerived below, takes an untyped IUnknown and returns bool.
		/// </summary>
		bool IsDatasetType([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnknown);
		bool IsDerived([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pInput);
		void RefreshView();
		/// <summary>
		/// Void; pValue and pInput both pass as pointers to the caller's objects, so any result
		/// shows only through them.
		/// </summary>
		void PackGPValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pInput);
		/// <summary>
		/// Direction is an esriGPParameterDirection enum and crosses as its underlying integer
		/// value; text is a BSTR.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue CreateParameterValue([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string text, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [System.Runtime.InteropServices.In] ESRI.ArcGIS.Geoprocessing.esriGPParameterDirection Direction);
		/// <summary>
		/// checkDerived is an extra VARIANT_BOOL flag compared with Exists.
		/// </summary>
		bool ValidateExists([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [System.Runtime.InteropServices.In] bool checkDerived);
		/// <summary>
		/// Returns IUnknown like GetGxObjectFromLocation; the caller casts.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
		object GetGxObject([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
		/// <summary>
		/// Path in, IArray out; the signature does not fix the element types, so callers cast each
		/// element.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IArray GetGxObjects([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		/// <summary>
		/// Plural form of MakeDataElement without the data type argument; the IArray elements need
		/// casting.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IArray MakeDataElements([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);
		/// <summary>
		/// Same mapOnly flag and enumerator return as GetGPLayers.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPMapData([System.Runtime.InteropServices.In] bool mapOnly);
		/// <summary>
		/// Any IUnknown in, IGPValue out.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue MakeGPValueFromObject([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnk);
		void RemoveInternalValues();
		void RemoveInternalLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		void RemoveInternalTable([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		/// <summary>
		/// Returns an IRaster through the out-retval, unlike DecodeRasterLayer, which returns an
		/// IRasterDataset through an out parameter.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IRaster DecodeRaster([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Nine arguments, five of them positional envelope or double values; pWkspFDS is an
		/// untyped IUnknown. GetGPSpRefEnvEx takes the same list with pTgtSpRef inserted third, so
		/// moving a call from one to the other shifts every later argument by one.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.ISpatialReference GetGPSpRefEnv([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [System.Runtime.InteropServices.In] double newMMin, [System.Runtime.InteropServices.In] double newMMax, [System.Runtime.InteropServices.In] double newZMin, [System.Runtime.InteropServices.In] double newZMax, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pWkspFDS);
		/// <summary>
		/// Removal by object rather than by name, the counterparts of RemoveInternalLayer and
		/// RemoveInternalTable.
		/// </summary>
		void RemoveInternalLayerEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		void RemoveInternalTableEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);
		/// <summary>
		/// Four interface pointers in, bool out; pMessage is the caller's own object, so any
		/// message set on it is visible after the call.
		/// </summary>
		bool ValidateOutputTableName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pParameter, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr);
		/// <summary>
		/// Returns untyped IUnknown; OpenFromString returns the same from a string.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
		object Open([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		/// <summary>
		/// Path first, then the IDataset.
		/// </summary>
		void SaveLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		/// <summary>
		/// The four members from here take no arguments; three return Carto interfaces and
		/// InApplication returns bool.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Carto.IActiveView GetActiveView();
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Carto.IMap GetMap();
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Carto.IBasicMap GetBasicMap();
		bool InApplication();
		/// <summary>
		/// Same value, name and renderer arguments as AddToMap without the temporary flag, but
		/// returns an IDataset instead of nothing.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset MakeLayer([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnkRenderer);
		/// <summary>
		/// No arguments; returns an IStatusBar.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IStatusBar GetStatusBar();
		/// <summary>
		/// All three operation members take the workspace as IWorkspaceEdit, so the same object can
		/// go to StartEditOperation and then to StopEditOperation or AbortEditOperation;
		/// operationLabel is a BSTR.
		/// </summary>
		void StartEditOperation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace, [System.Runtime.InteropServices.In] bool bHasPrivateEditSession, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string operationLabel);
		void AbortEditOperation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);
		void StopEditOperation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);
		/// <summary>
		/// Read-write interface property; the setter passes a pointer to the caller's
		/// IGPVariableManager object, and the getter wraps whatever pointer comes back.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610743819)]
		ESRI.ArcGIS.Geoprocessing.IGPVariableManager VariableManager
		{
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
			[param: System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			set;
		}
		/// <summary>
		/// Returns nothing; pGTDomain and pMessages are the caller's objects, so they are the only
		/// places results can appear. iUnk is untyped.
		/// </summary>
		void GenerateGeographicTransformDomain([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object iUnk, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPCodedValueDomain pGTDomain, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pInSR, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages);
		/// <summary>
		/// ppGTs is ref, so C# needs it assigned before the call; the marshaler sends the current
		/// pointer, which may be null, and afterwards replaces the variable with the pointer the
		/// native method leaves there.
		/// </summary>
		void GetGTOperationSet([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGTs, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pInSR, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ref ESRI.ArcGIS.Geometry.ICompositeGeoTransformation ppGTs);
		/// <summary>
		/// The envelope is the return value, while envType comes back as an out integer converted
		/// to esriGPExtentEnum.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.IEnvelope GetExtent([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.Out] out ESRI.ArcGIS.Geoprocessing.esriGPExtentEnum envType);
		/// <summary>
		/// Same as GetGPSpRefEnv with pTgtSpRef added after pSrcSpRef.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.ISpatialReference GetGPSpRefEnvEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pTgtSpRef, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [System.Runtime.InteropServices.In] double newMMin, [System.Runtime.InteropServices.In] double newMMax, [System.Runtime.InteropServices.In] double newZMin, [System.Runtime.InteropServices.In] double newZMax, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pWkspFDS);
		/// <summary>
		/// Three BSTR arguments in the order Alias, location, ToolboxName; as they share one type,
		/// a swapped call compiles.
		/// </summary>
		void CreateToolboxFromFactory([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Alias, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string location, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string ToolboxName);
		/// <summary>
		/// Three ways to set the internal map: an IMap object here, two strings in SetInternalMap2,
		/// or one result string in SetInternalMapFromResult.
		/// </summary>
		void SetInternalMap([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Carto.IMap pMap);
		/// <summary>
		/// IGPValue plus a BSTR name in, BSTR out.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
		string GetLayerName([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
		void RemoveInternalData();
		/// <summary>
		/// Returns an IWorkspace; ClearInMemoryWorkspace takes and returns nothing, so its only
		/// feedback is a COMException on failure.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IWorkspace GetInMemoryWorkspace();
		void ClearInMemoryWorkspace();
		/// <summary>
		/// Returns untyped IUnknown from one BSTR.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
		object OpenFromString([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NameString);
		/// <summary>
		/// SetupEditSession takes an IClass, while CleanupEditSession takes only an abort flag as
		/// VARIANT_BOOL and no table argument.
		/// </summary>
		void SetupEditSession([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IClass pTable);
		void CleanupEditSession([System.Runtime.InteropServices.In] bool abort);
		/// <summary>
		/// Takes the IGPValue alone; AddToMapEx below adds name, temporary, renderer and visible.
		/// </summary>
		void RemoveFromMapEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		void AddToMapEx([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] bool temporary, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnkRenderer, [System.Runtime.InteropServices.In] bool visible);
		/// <summary>
		/// map and Dataframe are both BSTRs, so their order is not checked at compile time.
		/// </summary>
		void SetInternalMap2([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string map, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Dataframe);
		void SetInternalMapFromResult([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string result);
		/// <summary>
		/// Both members take a path BSTR and return IDataset; they differ only in name and vtable
		/// slot.
		/// </summary>
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenLayerFromLocation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IDataset OpenStandaloneTableFromLocation([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string catalogPath);
	}
}
