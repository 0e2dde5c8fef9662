/*
 * Wraps a creatable COM geoprocessing utility object for .NET. Every member is an extern
 * InternalCall stub with no managed body, so the runtime hands each call to the COM object created
 * from the class's CLSID and converts the arguments as the MarshalAs attributes state. Many
 * operations appear up to three times: as a public virtual method, and again as explicit
 * IGPUtilities2 and IGPUtilities3 implementations, so the member that runs depends on the static
 * type of the reference used. No member sets PreserveSig, so a failed HRESULT from the object
 * reaches the caller as an exception rather than a return code. The class declares no fields, so
 * any state that calls share lives inside the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// ComImport with this Guid makes new GPUtilitiesClass() create the COM coclass with that CLSID
	/// rather than an ordinary managed object, and FCanCreate marks that coclass as creatable.
	/// ClassInterfaceType.None means no extra class interface is produced, so only the listed
	/// interfaces are exposed. Changing the Guid would point every construction at a different COM
	/// class.
	/// </summary>
	[ComImport, ClassInterface(ClassInterfaceType.None), Guid("59E42101-2F33-4B6D-8CEE-EED9D98D1957")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPUtilitiesClass : GPUtilities, IGPUtilities, IGPUtilities2, IGPUtilities3, ESRI.ArcGIS.Geodatabase.IGPMessageManager
	{
		#region Methods

		/// <summary>
		/// Both IArray arguments and the environment manager go across as COM interface pointers.
		/// The returned IGPMessages comes back wrapped in a runtime callable wrapper, or as null
		/// for a null pointer. updateValues and honorDerivedFlag cross as VARIANT_BOOL, the default
		/// for bool in COM interop; they are adjacent bools, so the compiler cannot catch them
		/// being swapped.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessages InternalValidate(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IArray pParameters, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IArray pParamValues, 
			[In]
			bool updateValues, 
			[In]
			bool honorDerivedFlag, 
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr);
		

		/// <summary>
		/// pValue is typed object and marshaled as a bare IUnknown, so any COM-visible object can
		/// be passed without a prior cast. The method returns void, so apart from an exception on a
		/// failed HRESULT its outcome can only be seen through the objects passed in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void InternalValidateValue(
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPParameter pParameter, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pValue, 
			[In]
			bool updateValue, 
			[In]
			bool honorDerivedFlag, 
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessage pMessage);
		

		/// <summary>
		/// Index is a plain 32-bit int sent by value alongside the message collection, and the bool
		/// result is read back from a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsBadMessage(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages pMessages, 
			[In]
			int Index);
		

		/// <summary>
		/// Takes six positional arguments. functionname and extension are both BSTR strings, so
		/// swapping them compiles without error. outputFileBaseLimit is a 32-bit int. The result is
		/// an IGPValue wrapper, or null when the object returns a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue GenerateDefaultOutputValue(
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string functionname, 
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPParameter pOutputParam, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pInputValue, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string extension, 
			[In]
			int outputFileBaseLimit);
		

		/// <summary>
		/// Takes one IGPValue and returns nothing, so success shows only as the call returning
		/// without an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void QualifyOutputDataElement(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// The path goes out as a BSTR and the returned BSTR is copied into a new managed string;
		/// the argument string itself cannot change, since managed strings are immutable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string QualifyOutputCatalogPath(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Returns a managed string built from the returned BSTR; a null BSTR becomes null.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetUnQualifiedCatalogPath(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Sends catalogPath as a BSTR, then pDataType and pExpandOptions as interface pointers, in
		/// that order, and returns an IDataElement wrapper. MakeDataElements further down takes the
		/// same path and options type but returns an IArray.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElement(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);
		

		/// <summary>
		/// Takes an IName instead of a path string and returns an IDataElement. This is the
		/// opposite shape to GetNameObject, which takes an IDataElement and returns an IName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement MakeDataElementFromNameObject(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IName Name);
		

		/// <summary>
		/// Takes an existing IDataElement and the same IDEBrowseOptions type as MakeDataElement but
		/// returns nothing, so the caller keeps working with the pInDE reference it already holds.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ExpandDataElement(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataElement pInDE, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);
		

		/// <summary>
		/// Unlike MakeDataElement, the third argument here is a second BSTR, optionalWorkspace, not
		/// browse options. Both strings are positional, so swapping them compiles.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataElement CreateDataElement(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string optionalWorkspace);
		

		/// <summary>
		/// Takes a path as a BSTR and returns an IGPValue wrapper over whatever COM object the call
		/// produces, or null for a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue CreateFeatureLayer(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// First of several string-to-object openers that differ only in return type:
		/// IRasterDataset here, then IFeatureClass, ITable and IDataset in the ones below. Each
		/// takes a single BSTR catalogPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IRasterDataset OpenRasterDatasetFromString(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Same single-BSTR shape as OpenRasterDatasetFromString, returning IFeatureClass.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IFeatureClass OpenFeatureClassFromString(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Returns ITable for the given path; a null pointer from the COM side arrives as null.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.ITable OpenTableFromString(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Returns the general IDataset interface rather than a raster-specific one, so callers
		/// cast to reach anything more specific. Each such cast is a QueryInterface on the
		/// underlying COM object and throws InvalidCastException when the interface is unsupported.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenRasterLayerFromString(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Feature-layer counterpart of OpenRasterLayerFromString, also typed as IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenFeatureLayerFromString(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// First of four name factories with the same shape: one BSTR in, an esriSystem.IName out.
		/// Only the member chosen decides which kind of name is requested.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName CreateFeatureClassName(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Same shape as CreateFeatureClassName: path in, IName out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName CreateRasterDatasetName(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Same shape again. The IName result has the type MakeDataElementFromNameObject accepts.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName CreateRasterCatalogName(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Last of the four name factories, with the same single-BSTR input.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName CreateTableName(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Starts from an IGPValue rather than a path. OpenDatasetFromLocation below is the
		/// string-based counterpart and returns the same IDataset type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenDataset(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Path-based counterpart of OpenDataset, with catalogPath sent as a BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenDatasetFromLocation(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// pUnkRenderer is an object marshaled as IUnknown, so any COM object, or null, can be
		/// passed. temporary crosses as VARIANT_BOOL. AddToMapEx further down takes the same four
		/// arguments plus a trailing visible flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddToMap(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name, 
			[In]
			bool temporary, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pUnkRenderer);
		

		/// <summary>
		/// Takes one IDataElement and returns nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RefreshCatalog(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement);
		

		/// <summary>
		/// Source comes first and target second, and both are IDataElement, so the compiler cannot
		/// catch them being passed in the wrong order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ExportFeatureClass(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataElement pTargetDataElement);
		

		/// <summary>
		/// Takes a single IGPValue and returns void; with no return code, a failure is seen only as
		/// the exception raised from the failed HRESULT.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Delete(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		

		/// <summary>
		/// Source and target are both IGPValue, so nothing guards against swapping them. The last
		/// two arguments, an esriSystem.IArray and an IStringArray, are passed as interface
		/// pointers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Rename(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IArray pMatchingCIMDefs, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IStringArray pMatchingMapNames);
		

		/// <summary>
		/// Takes only the source and target IGPValue pair, without the two extra arrays Rename
		/// accepts; the same swap risk applies.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void Copy(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);
		

		/// <summary>
		/// Returns a bool unmarshaled from VARIANT_BOOL for one IGPValue. ValidateExists below
		/// takes the same kind of value plus a checkDerived flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool Exists(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		

		/// <summary>
		/// Both arguments are BSTR strings, wildCard first and Data second, so swapping them
		/// compiles silently.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool CompareWildCard(
			[In, MarshalAs(UnmanagedType.BStr)]
			string wildCard, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Data);
		

		/// <summary>
		/// Takes an IDataElement and returns an IName; GetNameObjectFromLocation takes a string
		/// moniker instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName GetNameObject(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
		

		/// <summary>
		/// locationMoniker is sent as a BSTR, and the result is an esriSystem.IName wrapper.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName GetNameObjectFromLocation(
			[In, MarshalAs(UnmanagedType.BStr)]
			string locationMoniker);
		

		/// <summary>
		/// Returns a bare IUnknown as object, so callers cast to the interface they expect, and
		/// each cast is a QueryInterface that can throw InvalidCastException. GetGxObject below
		/// takes an IDataElement instead of a path.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public extern virtual object GetGxObjectFromLocation(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Takes an IGPValue and a whole IField object rather than a name. FindField below is the
		/// name-based call and returns the IField.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool FieldExists(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IField pField);
		

		/// <summary>
		/// Name is sent as a BSTR; the IField result is null when the COM side returns a null
		/// pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IField FindField(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Takes only a name and returns IDataset. FindMapLayer2 takes the same name and also
		/// returns an IGPLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset FindMapLayer(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Returns the IGPLayer and delivers an IDataset through the out parameter ppLayer. Because
		/// of [Out], nothing is sent in for it, and the caller can use the variable only after the
		/// call returns normally.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.DataSourcesFile.IGPLayer FindMapLayer2(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IDataset ppLayer);
		

		/// <summary>
		/// mapOnly crosses as VARIANT_BOOL, and the result is an IEnumGPValue wrapper, or null for
		/// a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPLayers(
			[In]
			bool mapOnly);
		

		/// <summary>
		/// Takes a path as a BSTR plus an IGPDataType and returns the DataSourcesFile IGPLayer
		/// type, the same type that FindMapLayer2 and MakeGPLayerFromLayer return.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.DataSourcesFile.IGPLayer MakeGPLayer(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		

		/// <summary>
		/// Takes an IArray and a BSTR Name and returns a single IGPEnvironment wrapper, or null for
		/// a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual IGPEnvironment GetEnvironment(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IArray pEnvironments, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Takes a single IDataset. AddInternalLayer2 instead takes a raw object and an IGPLayer
		/// and returns an IDataset through an out parameter. RemoveInternalLayer and
		/// RemoveInternalLayerEx take a name or an IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddInternalLayer(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		

		/// <summary>
		/// pLayer is an object marshaled as IUnknown, while pGPLayer is a typed interface.
		/// ppNewDataset is out-only and is assigned when the call returns.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddInternalLayer2(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pLayer, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);
		

		/// <summary>
		/// Takes a raw object as IUnknown and returns an IGPLayer. No managed type check is made on
		/// pLayer, so the COM side alone decides what it accepts.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.DataSourcesFile.IGPLayer MakeGPLayerFromLayer(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pLayer);
		

		/// <summary>
		/// Returns an esriSystem.IName for the given path, the same result type as the name
		/// factories above.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IName CreateParentFromCatalogPath(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// pInput is any object sent as IUnknown. PackGPValue further down takes an IGPValue
		/// together with a pInput object marshaled the same way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue UnpackGPValue(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pInput);
		

		/// <summary>
		/// Returns void with a single out IRasterDataset; nothing is sent in for ppRD.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void DecodeRasterLayer(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IRasterDataset ppRD);
		

		/// <summary>
		/// Has two out parameters, IFeatureClass then IQueryFilter, and both are out-only.
		/// DecodeTableView has the same shape with ITable in place of IFeatureClass.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void DecodeFeatureLayer(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IFeatureClass ppFC, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);
		

		/// <summary>
		/// Mirrors DecodeFeatureLayer with ITable as the first out parameter. Both outs can be read
		/// only after the call returns without an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void DecodeTableView(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.ITable ppTable, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);
		

		/// <summary>
		/// Returns an IDataset directly, instead of through out parameters as the two Decode
		/// methods above do.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset DecodeLayer(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Same IGPValue-to-IDataset shape as DecodeLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset DecodeStandaloneTable(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Returns IDETable; like the other Decode members, its only input is an IGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDETable DecodeDETable(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Takes no arguments and returns nothing. This class has no fields, so any effect is on
		/// state held inside the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ReleaseInternals();
		

		/// <summary>
		/// Table counterpart of FindMapLayer: a BSTR name in, an IDataset out.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset FindMapTable(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Table counterpart of FindMapLayer2: returns an IGPTableView and hands back the IDataset
		/// through the out-only ppTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.DataSourcesFile.IGPTableView FindMapTable2(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IDataset ppTable);
		

		/// <summary>
		/// Takes mapOnly as VARIANT_BOOL and returns an IEnumGPValue wrapper, the same shape as
		/// GetGPLayers and GetGPMapData.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPTableViews(
			[In]
			bool mapOnly);
		

		/// <summary>
		/// Takes a single IGPValue and returns a bool read from a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsGPTableView(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Takes a path plus an IGPDataType and returns an IGPTableView, matching the argument list
		/// of MakeGPLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.DataSourcesFile.IGPTableView MakeGPTableView(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);
		

		/// <summary>
		/// Table counterpart of AddInternalLayer, taking an IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddInternalTable(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataset pTable);
		

		/// <summary>
		/// Table counterpart of AddInternalLayer2: a raw object, an IGPTableView, and an out-only
		/// IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddInternalTable2(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pTable, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.DataSourcesFile.IGPTableView pGPTableView, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);
		

		/// <summary>
		/// Takes a raw object as IUnknown and returns an IGPTableView; no managed type check is
		/// made on pTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.DataSourcesFile.IGPTableView MakeGPTableViewFromTable(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pTable);
		

		/// <summary>
		/// Takes an IGPValue and returns IFields; a null pointer from COM becomes null.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IFields GetFields(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Takes no arguments; the bool comes back from a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool CanAddToMap();
		

		/// <summary>
		/// Three inputs are followed by eight out parameters in a fixed order: spatial reference,
		/// envelope, the M flag with its minimum and maximum, then the Z flag with its minimum and
		/// maximum. Outs without MarshalAs use default marshaling, so the bools come back as
		/// VARIANT_BOOL and the doubles as 8-byte values. The min and max doubles share a type, so
		/// mixing up their positions compiles.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void GenerateSpRef(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IArray pInputTables, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.ITable pOverlayTable, 
			[In]
			double growExtentBy, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geometry.ISpatialReference ppSpRef, 
			[Out, MarshalAs(UnmanagedType.Interface)]
			out ESRI.ArcGIS.Geometry.IEnvelope ppExtent, 
			out bool pHasMs, 
			out double pMMin, 
			out double pMMax, 
			out bool pHasZs, 
			out double pZMin, 
			out double pZMax);
		

		/// <summary>
		/// spatialIndex1, spatialIndex2 and spatialIndex3 are three positional doubles of the same
		/// type, so only the call site keeps them in order. pUnk is any object as IUnknown,
		/// followed by an IGeometryDef.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetGridIndex(
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.esriSystem.IArray pInputTables, 
			[In]
			double spatialIndex1, 
			[In]
			double spatialIndex2, 
			[In]
			double spatialIndex3, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pUnk, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGeometryDef pGeometryDef);
		

		/// <summary>
		/// pUnknown is any object as IUnknown, and the bool is returned through a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsDatasetType(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pUnknown);
		

		/// <summary>
		/// Same object-in, bool-out shape as IsDatasetType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool IsDerived(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pInput);
		

		/// <summary>
		/// Takes no arguments and returns nothing; anything it affects lies outside this class,
		/// which keeps no state.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RefreshView();
		

		/// <summary>
		/// Takes an IGPValue first, then any object as IUnknown. UnpackGPValue takes the same kind
		/// of object and returns an IGPValue instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void PackGPValue(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pInput);
		

		/// <summary>
		/// text goes as a BSTR, pDataType as an interface, and Direction as an
		/// esriGPParameterDirection enum, which crosses as its underlying integer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue CreateParameterValue(
			[In, MarshalAs(UnmanagedType.BStr)]
			string text, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, 
			[In]
			esriGPParameterDirection Direction);
		

		/// <summary>
		/// Takes a second argument, checkDerived, after the value; Exists above has the same
		/// IGPValue input without it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool ValidateExists(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, 
			[In]
			bool checkDerived);
		

		/// <summary>
		/// Returns a bare object from IUnknown for one IDataElement; GetGxObjects below returns an
		/// IArray for a path.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public extern virtual object GetGxObject(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);
		

		/// <summary>
		/// Takes a path and returns an IArray, whose elements are read through IArray's own
		/// members.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IArray GetGxObjects(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Same arguments as MakeDataElement minus the data type, and returns an IArray instead of
		/// a single IDataElement.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IArray MakeDataElements(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);
		

		/// <summary>
		/// The third enumerator-returning call with a mapOnly flag, alongside GetGPLayers and
		/// GetGPTableViews.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IEnumGPValue GetGPMapData(
			[In]
			bool mapOnly);
		

		/// <summary>
		/// Takes any object as IUnknown and returns an IGPValue, the same shape as UnpackGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IGPValue MakeGPValueFromObject(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pUnk);
		

		/// <summary>
		/// Takes no arguments. RemoveInternalLayer and RemoveInternalTable below take a name
		/// instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInternalValues();
		

		/// <summary>
		/// Takes the layer name as a BSTR; RemoveInternalLayerEx takes the IDataset instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInternalLayer(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Name-based, like RemoveInternalLayer; RemoveInternalTableEx takes an IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInternalTable(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Takes an IGPValue and returns an IRaster, unlike DecodeRasterLayer, which hands back an
		/// IRasterDataset through an out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IRaster DecodeRaster(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Four doubles follow the spatial reference and envelope, in the order M minimum, M
		/// maximum, Z minimum, Z maximum. All are plain doubles, so the compiler cannot catch a
		/// swap. pWkspFDS is any object as IUnknown. GetGPSpRefEnvEx adds a target spatial
		/// reference after pSrcSpRef.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geometry.ISpatialReference GetGPSpRefEnv(
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, 
			[In]
			double newMMin, 
			[In]
			double newMMax, 
			[In]
			double newZMin, 
			[In]
			double newZMax, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pWkspFDS);
		

		/// <summary>
		/// Takes the IDataset itself instead of a name string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInternalLayerEx(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		

		/// <summary>
		/// IDataset-based counterpart of RemoveInternalTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInternalTableEx(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataset pTable);
		

		/// <summary>
		/// Takes four interface arguments in a fixed order (parameter, value, message, environment
		/// manager); the bool result arrives as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool ValidateOutputTableName(
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPParameter pParameter, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessage pMessage, 
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr);
		
		/// <summary>
		/// Members written as IGPUtilities2.Name are explicit implementations, callable only
		/// through an IGPUtilities2 reference. This one must keep exactly the parameter list and
		/// marshaling of the public InternalValidate.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPMessages IGPUtilities2.InternalValidate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParameters, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParamValues, [In] bool updateValues, [In] bool honorDerivedFlag, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);

		/// <summary>
		/// IGPUtilities2 copy of InternalValidateValue, with pValue still marshaled as IUnknown.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.InternalValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParameter, [In, MarshalAs(UnmanagedType.IUnknown)] object pValue, [In] bool updateValue, [In] bool honorDerivedFlag, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage);

		/// <summary>
		/// Explicit IsBadMessage; Index stays a by-value int.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.IsBadMessage([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages, [In] int Index);

		/// <summary>
		/// Explicit GenerateDefaultOutputValue, with the same six arguments in the same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities2.GenerateDefaultOutputValue([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.BStr)] string functionname, [In, MarshalAs(UnmanagedType.Interface)] IGPParameter pOutputParam, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pInputValue, [In, MarshalAs(UnmanagedType.BStr)] string extension, [In] int outputFileBaseLimit);

		/// <summary>
		/// Explicit form of QualifyOutputDataElement, reached through IGPUtilities2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.QualifyOutputDataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit QualifyOutputCatalogPath, with a BSTR in and out as in the public method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IGPUtilities2.QualifyOutputCatalogPath([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities2 version of GetUnQualifiedCatalogPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IGPUtilities2.GetUnQualifiedCatalogPath([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// In this class Workspace exists only as explicit properties, here and under
		/// IGPUtilities3. Code holding a GPUtilitiesClass reference must therefore cast to one of
		/// those interfaces to read or set it.
		/// </summary>
		extern string IGPUtilities2.Workspace
		{
			// The getter converts the returned BSTR into a managed string.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			// [param: In] applies to the implicit value parameter, so the assigned string is sent
			// as a BSTR and not copied back.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In, MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// Only a getter is declared, so this property is read-only through IGPUtilities2.
		/// </summary>
		extern object IGPUtilities2.Catalog
		{
			// Returns a bare IUnknown typed as object; the caller casts it, and each cast is a
			// QueryInterface that can throw.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.IUnknown)]
			get;
		}

		/// <summary>
		/// A bool property with both accessors, reachable only through an IGPUtilities2 or
		/// IGPUtilities3 reference.
		/// </summary>
		extern bool IGPUtilities2.RefreshCatalogParent
		{
			// The getter reads a VARIANT_BOOL.
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			// The setter sends the value as a VARIANT_BOOL.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// Explicit MakeDataElement for IGPUtilities2 callers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataElement IGPUtilities2.MakeDataElement([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);

		/// <summary>
		/// Explicit MakeDataElementFromNameObject, IName in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataElement IGPUtilities2.MakeDataElementFromNameObject([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IName Name);

		/// <summary>
		/// Explicit ExpandDataElement, returning void as in the public method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.ExpandDataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pInDE, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);

		/// <summary>
		/// Explicit CreateDataElement, whose two BSTRs must stay in order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataElement IGPUtilities2.CreateDataElement([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In, MarshalAs(UnmanagedType.BStr)] string optionalWorkspace);

		/// <summary>
		/// Explicit CreateFeatureLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities2.CreateFeatureLayer([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit OpenRasterDatasetFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IRasterDataset IGPUtilities2.OpenRasterDatasetFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit OpenFeatureClassFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IFeatureClass IGPUtilities2.OpenFeatureClassFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit OpenTableFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.ITable IGPUtilities2.OpenTableFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit OpenRasterLayerFromString, still typed as IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.OpenRasterLayerFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit OpenFeatureLayerFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.OpenFeatureLayerFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit CreateFeatureClassName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.CreateFeatureClassName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit CreateRasterDatasetName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.CreateRasterDatasetName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit CreateRasterCatalogName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.CreateRasterCatalogName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit CreateTableName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.CreateTableName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit OpenDataset, taking an IGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.OpenDataset([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit OpenDatasetFromLocation, taking a path.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.OpenDatasetFromLocation([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit AddToMap, with pUnkRenderer as IUnknown.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.AddToMap([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] bool temporary, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer);

		/// <summary>
		/// Explicit RefreshCatalog.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RefreshCatalog([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement);

		/// <summary>
		/// Explicit ExportFeatureClass; source and target keep their order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.ExportFeatureClass([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pTargetDataElement);

		/// <summary>
		/// Explicit Delete.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.Delete([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);

		/// <summary>
		/// Explicit Rename with the same four arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.Rename([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pMatchingCIMDefs, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray pMatchingMapNames);

		/// <summary>
		/// Explicit Copy.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.Copy([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);

		/// <summary>
		/// Explicit Exists.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.Exists([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);

		/// <summary>
		/// Explicit CompareWildCard, wildCard before Data.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.CompareWildCard([In, MarshalAs(UnmanagedType.BStr)] string wildCard, [In, MarshalAs(UnmanagedType.BStr)] string Data);

		/// <summary>
		/// Explicit GetNameObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.GetNameObject([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);

		/// <summary>
		/// Explicit GetNameObjectFromLocation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.GetNameObjectFromLocation([In, MarshalAs(UnmanagedType.BStr)] string locationMoniker);

		/// <summary>
		/// Explicit GetGxObjectFromLocation, returning an object to be cast.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		extern object IGPUtilities2.GetGxObjectFromLocation([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit FieldExists.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.FieldExists([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IField pField);

		/// <summary>
		/// Explicit FindField.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IField IGPUtilities2.FindField([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit FindMapLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.FindMapLayer([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit FindMapLayer2, still with an out-only IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPLayer IGPUtilities2.FindMapLayer2([In, MarshalAs(UnmanagedType.BStr)] string Name, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppLayer);

		/// <summary>
		/// Explicit GetGPLayers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IEnumGPValue IGPUtilities2.GetGPLayers([In] bool mapOnly);

		/// <summary>
		/// Explicit MakeGPLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPLayer IGPUtilities2.MakeGPLayer([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);

		/// <summary>
		/// Explicit GetEnvironment.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern IGPEnvironment IGPUtilities2.GetEnvironment([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pEnvironments, [In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit AddInternalLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.AddInternalLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);

		/// <summary>
		/// Explicit AddInternalLayer2 with its out ppNewDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.AddInternalLayer2([In, MarshalAs(UnmanagedType.IUnknown)] object pLayer, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);

		/// <summary>
		/// Explicit MakeGPLayerFromLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPLayer IGPUtilities2.MakeGPLayerFromLayer([In, MarshalAs(UnmanagedType.IUnknown)] object pLayer);

		/// <summary>
		/// Explicit CreateParentFromCatalogPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities2.CreateParentFromCatalogPath([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit UnpackGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities2.UnpackGPValue([In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

		/// <summary>
		/// Explicit DecodeRasterLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.DecodeRasterLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IRasterDataset ppRD);

		/// <summary>
		/// Explicit DecodeFeatureLayer with its two outs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.DecodeFeatureLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IFeatureClass ppFC, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);

		/// <summary>
		/// Explicit DecodeTableView with its two outs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.DecodeTableView([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.ITable ppTable, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);

		/// <summary>
		/// Explicit DecodeLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.DecodeLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit DecodeStandaloneTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.DecodeStandaloneTable([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit DecodeDETable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDETable IGPUtilities2.DecodeDETable([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit ReleaseInternals, with no arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.ReleaseInternals();

		/// <summary>
		/// Explicit FindMapTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities2.FindMapTable([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit FindMapTable2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPTableView IGPUtilities2.FindMapTable2([In, MarshalAs(UnmanagedType.BStr)] string Name, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppTable);

		/// <summary>
		/// Explicit GetGPTableViews.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IEnumGPValue IGPUtilities2.GetGPTableViews([In] bool mapOnly);

		/// <summary>
		/// Explicit IsGPTableView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.IsGPTableView([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit MakeGPTableView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPTableView IGPUtilities2.MakeGPTableView([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);

		/// <summary>
		/// Explicit AddInternalTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.AddInternalTable([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);

		/// <summary>
		/// Explicit AddInternalTable2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.AddInternalTable2([In, MarshalAs(UnmanagedType.IUnknown)] object pTable, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPTableView pGPTableView, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);

		/// <summary>
		/// Explicit MakeGPTableViewFromTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPTableView IGPUtilities2.MakeGPTableViewFromTable([In, MarshalAs(UnmanagedType.IUnknown)] object pTable);

		/// <summary>
		/// Explicit GetFields.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IFields IGPUtilities2.GetFields([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit CanAddToMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.CanAddToMap();

		/// <summary>
		/// Explicit GenerateSpRef, keeping the eight out parameters in the same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.GenerateSpRef([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.ITable pOverlayTable, [In] double growExtentBy, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.ISpatialReference ppSpRef, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.IEnvelope ppExtent, out bool pHasMs, out double pMMin, out double pMMax, out bool pHasZs, out double pZMin, out double pZMax);

		/// <summary>
		/// Explicit SetGridIndex, with the three doubles in the same positions.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.SetGridIndex([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [In] double spatialIndex1, [In] double spatialIndex2, [In] double spatialIndex3, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnk, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGeometryDef pGeometryDef);

		/// <summary>
		/// Explicit IsDatasetType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.IsDatasetType([In, MarshalAs(UnmanagedType.IUnknown)] object pUnknown);

		/// <summary>
		/// Explicit IsDerived.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.IsDerived([In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

		/// <summary>
		/// Explicit RefreshView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RefreshView();

		/// <summary>
		/// Explicit PackGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.PackGPValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

		/// <summary>
		/// Explicit CreateParameterValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities2.CreateParameterValue([In, MarshalAs(UnmanagedType.BStr)] string text, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In] esriGPParameterDirection Direction);

		/// <summary>
		/// Explicit ValidateExists.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.ValidateExists([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] bool checkDerived);

		/// <summary>
		/// Explicit GetGxObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		extern object IGPUtilities2.GetGxObject([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);

		/// <summary>
		/// Explicit GetGxObjects.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IArray IGPUtilities2.GetGxObjects([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Explicit MakeDataElements.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IArray IGPUtilities2.MakeDataElements([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);

		/// <summary>
		/// Explicit GetGPMapData.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IEnumGPValue IGPUtilities2.GetGPMapData([In] bool mapOnly);

		/// <summary>
		/// Explicit MakeGPValueFromObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities2.MakeGPValueFromObject([In, MarshalAs(UnmanagedType.IUnknown)] object pUnk);

		/// <summary>
		/// Explicit RemoveInternalValues.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RemoveInternalValues();

		/// <summary>
		/// Explicit RemoveInternalLayer by name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RemoveInternalLayer([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit RemoveInternalTable by name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RemoveInternalTable([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit DecodeRaster.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IRaster IGPUtilities2.DecodeRaster([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit GetGPSpRefEnv, with the M and Z doubles in the same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geometry.ISpatialReference IGPUtilities2.GetGPSpRefEnv([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [In] double newMMin, [In] double newMMax, [In] double newZMin, [In] double newZMax, [In, MarshalAs(UnmanagedType.IUnknown)] object pWkspFDS);

		/// <summary>
		/// Explicit RemoveInternalLayerEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RemoveInternalLayerEx([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);

		/// <summary>
		/// Explicit RemoveInternalTableEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities2.RemoveInternalTableEx([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);

		/// <summary>
		/// Last explicit IGPUtilities2 member, matching the public ValidateOutputTableName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities2.ValidateOutputTableName([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParameter, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);


		/// <summary>
		/// Returns a bare object from IUnknown for an IGPValue, so the caller casts to the
		/// interface it needs; OpenFromString further down takes a BSTR instead. The public members
		/// from here to SetInternalMapFromResult have explicit counterparts only under
		/// IGPUtilities3, not IGPUtilities2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public extern virtual object Open(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue);
		

		/// <summary>
		/// Takes catalogPath first as a BSTR, then the IDataset, and returns void.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SaveLayer(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IDataset pLayer);
		

		/// <summary>
		/// Takes no arguments and returns a Carto.IActiveView wrapper, or null for a null pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Carto.IActiveView GetActiveView();
		

		/// <summary>
		/// Returns Carto.IMap; GetBasicMap below returns IBasicMap instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Carto.IMap GetMap();
		

		/// <summary>
		/// IBasicMap counterpart of GetMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Carto.IBasicMap GetBasicMap();
		

		/// <summary>
		/// Takes no arguments and returns a bool read from a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual bool InApplication();
		

		/// <summary>
		/// Same first, second and last arguments as AddToMap but without temporary, and it returns
		/// an IDataset rather than void.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset MakeLayer(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pUnkRenderer);
		

		/// <summary>
		/// Returns an esriSystem.IStatusBar wrapper.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.esriSystem.IStatusBar GetStatusBar();
		

		/// <summary>
		/// Takes the IWorkspaceEdit, a bool and a BSTR label. AbortEditOperation and
		/// StopEditOperation take only an IWorkspaceEdit, so code that pairs them must keep that
		/// reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void StartEditOperation(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace, 
			[In]
			bool bHasPrivateEditSession, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string operationLabel);
		

		/// <summary>
		/// Takes a single IWorkspaceEdit and returns nothing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AbortEditOperation(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);
		

		/// <summary>
		/// Takes the same single argument as AbortEditOperation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void StopEditOperation(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);
		

		/// <summary>
		/// iUnk is any object as IUnknown; the coded-value domain, two spatial references and the
		/// IGPMessages follow as interface pointers. pInSR and pOutSR share a type, so swapping
		/// them compiles.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void GenerateGeographicTransformDomain(
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object iUnk, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPCodedValueDomain pGTDomain, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pInSR, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages pMessages);
		

		/// <summary>
		/// ppGTs is passed by ref: the caller's current reference, null included, is sent in, and
		/// afterwards the variable holds whatever the COM side leaves there. The variable must be
		/// definitely assigned before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void GetGTOperationSet(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGTs, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pInSR, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ref ESRI.ArcGIS.Geometry.ICompositeGeoTransformation ppGTs);
		

		/// <summary>
		/// envType is an out esriGPExtentEnum with no MarshalAs, so it comes back as the enum's
		/// underlying integer; the envelope is the return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geometry.IEnvelope GetExtent(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			out esriGPExtentEnum envType);
		

		/// <summary>
		/// Same as GetGPSpRefEnv with pTgtSpRef inserted after pSrcSpRef. The two spatial
		/// references share a type, as do the four M and Z doubles, so each group depends on its
		/// order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geometry.ISpatialReference GetGPSpRefEnvEx(
			[In, MarshalAs(UnmanagedType.Interface)]
			IGPEnvironmentManager pEnvMgr, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.ISpatialReference pTgtSpRef, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, 
			[In]
			double newMMin, 
			[In]
			double newMMax, 
			[In]
			double newZMin, 
			[In]
			double newZMax, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pWkspFDS);
		

		/// <summary>
		/// Takes three BSTRs in the order Alias, location, ToolboxName; all are strings, so the
		/// compiler does not check their order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CreateToolboxFromFactory(
			[In, MarshalAs(UnmanagedType.BStr)]
			string Alias, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string location, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string ToolboxName);
		

		/// <summary>
		/// Takes an IMap; SetInternalMap2 and SetInternalMapFromResult take strings instead.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetInternalMap(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Carto.IMap pMap);
		

		/// <summary>
		/// Takes an IGPValue and a BSTR Name and returns a BSTR converted to a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetLayerName(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pValue, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name);
		

		/// <summary>
		/// Takes no arguments and returns nothing; its only effect is inside the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveInternalData();
		

		/// <summary>
		/// Returns a Geodatabase.IWorkspace wrapper; ClearInMemoryWorkspace below takes no
		/// argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IWorkspace GetInMemoryWorkspace();
		

		/// <summary>
		/// Takes no arguments and returns void.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ClearInMemoryWorkspace();
		

		/// <summary>
		/// Takes NameString as a BSTR and returns a bare object, cast by the caller as with Open.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public extern virtual object OpenFromString(
			[In, MarshalAs(UnmanagedType.BStr)]
			string NameString);
		

		/// <summary>
		/// Takes an IClass. CleanupEditSession takes only the abort flag and no reference to that
		/// IClass, and this class keeps no field for it, so anything linking the two calls lives in
		/// the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetupEditSession(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IClass pTable);
		

		/// <summary>
		/// abort crosses as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CleanupEditSession(
			[In]
			bool abort);
		

		/// <summary>
		/// Takes an IGPValue and returns void.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void RemoveFromMapEx(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		

		/// <summary>
		/// Takes the same four arguments as AddToMap plus visible at the end; both bools cross as
		/// VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddToMapEx(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Name, 
			[In]
			bool temporary, 
			[In, MarshalAs(UnmanagedType.IUnknown)]
			object pUnkRenderer, 
			[In]
			bool visible);
		

		/// <summary>
		/// Takes map then Dataframe, both BSTR, so their order is not checked.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetInternalMap2(
			[In, MarshalAs(UnmanagedType.BStr)]
			string map, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string Dataframe);
		

		/// <summary>
		/// Takes a single BSTR argument.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetInternalMapFromResult(
			[In, MarshalAs(UnmanagedType.BStr)]
			string result);
		

		/// <summary>
		/// Members written as IGPUtilities3.Name are reached only through an IGPUtilities3
		/// reference, and each one mirrors a public method's signature exactly.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPMessages IGPUtilities3.InternalValidate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParameters, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pParamValues, [In] bool updateValues, [In] bool honorDerivedFlag, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);

		/// <summary>
		/// IGPUtilities3 copy of InternalValidateValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.InternalValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParameter, [In, MarshalAs(UnmanagedType.IUnknown)] object pValue, [In] bool updateValue, [In] bool honorDerivedFlag, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage);

		/// <summary>
		/// IGPUtilities3 copy of IsBadMessage.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.IsBadMessage([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages, [In] int Index);

		/// <summary>
		/// IGPUtilities3 copy of GenerateDefaultOutputValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities3.GenerateDefaultOutputValue([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.BStr)] string functionname, [In, MarshalAs(UnmanagedType.Interface)] IGPParameter pOutputParam, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pInputValue, [In, MarshalAs(UnmanagedType.BStr)] string extension, [In] int outputFileBaseLimit);

		/// <summary>
		/// Reached via IGPUtilities3: QualifyOutputDataElement.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.QualifyOutputDataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Reached via IGPUtilities3: QualifyOutputCatalogPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IGPUtilities3.QualifyOutputCatalogPath([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// Reached via IGPUtilities3: GetUnQualifiedCatalogPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IGPUtilities3.GetUnQualifiedCatalogPath([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// The IGPUtilities3 Workspace property, with the same BSTR get and set as the
		/// IGPUtilities2 one.
		/// </summary>
		extern string IGPUtilities3.Workspace
		{
			// The getter converts the returned BSTR to a managed string.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			// The setter sends the assigned string as an in-only BSTR.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In, MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// Read-only Catalog for IGPUtilities3 callers.
		/// </summary>
		extern object IGPUtilities3.Catalog
		{
			// Returns an object typed as IUnknown, to be cast by the caller.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.IUnknown)]
			get;
		}

		/// <summary>
		/// IGPUtilities3 form of RefreshCatalogParent.
		/// </summary>
		extern bool IGPUtilities3.RefreshCatalogParent
		{
			// The getter returns a VARIANT_BOOL.
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			// The setter sends a VARIANT_BOOL.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// IGPUtilities3 MakeDataElement.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataElement IGPUtilities3.MakeDataElement([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);

		/// <summary>
		/// IGPUtilities3 MakeDataElementFromNameObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataElement IGPUtilities3.MakeDataElementFromNameObject([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IName Name);

		/// <summary>
		/// IGPUtilities3 ExpandDataElement.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.ExpandDataElement([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pInDE, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pExpandOptions);

		/// <summary>
		/// IGPUtilities3 CreateDataElement.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataElement IGPUtilities3.CreateDataElement([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In, MarshalAs(UnmanagedType.BStr)] string optionalWorkspace);

		/// <summary>
		/// IGPUtilities3 CreateFeatureLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities3.CreateFeatureLayer([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 OpenRasterDatasetFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IRasterDataset IGPUtilities3.OpenRasterDatasetFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 OpenFeatureClassFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IFeatureClass IGPUtilities3.OpenFeatureClassFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 OpenTableFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.ITable IGPUtilities3.OpenTableFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 OpenRasterLayerFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.OpenRasterLayerFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 OpenFeatureLayerFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.OpenFeatureLayerFromString([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 CreateFeatureClassName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.CreateFeatureClassName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 CreateRasterDatasetName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.CreateRasterDatasetName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 CreateRasterCatalogName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.CreateRasterCatalogName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 CreateTableName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.CreateTableName([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 OpenDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.OpenDataset([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 OpenDatasetFromLocation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.OpenDatasetFromLocation([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 AddToMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AddToMap([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] bool temporary, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer);

		/// <summary>
		/// IGPUtilities3 RefreshCatalog.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RefreshCatalog([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement);

		/// <summary>
		/// IGPUtilities3 ExportFeatureClass.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.ExportFeatureClass([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pSourceDataElement, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pTargetDataElement);

		/// <summary>
		/// IGPUtilities3 Delete.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.Delete([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);

		/// <summary>
		/// IGPUtilities3 Rename.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.Rename([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pMatchingCIMDefs, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray pMatchingMapNames);

		/// <summary>
		/// IGPUtilities3 Copy.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.Copy([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pSourceGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pTargetGPValue);

		/// <summary>
		/// IGPUtilities3 Exists.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.Exists([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);

		/// <summary>
		/// IGPUtilities3 CompareWildCard.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.CompareWildCard([In, MarshalAs(UnmanagedType.BStr)] string wildCard, [In, MarshalAs(UnmanagedType.BStr)] string Data);

		/// <summary>
		/// IGPUtilities3 GetNameObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.GetNameObject([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);

		/// <summary>
		/// IGPUtilities3 GetNameObjectFromLocation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.GetNameObjectFromLocation([In, MarshalAs(UnmanagedType.BStr)] string locationMoniker);

		/// <summary>
		/// IGPUtilities3 GetGxObjectFromLocation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		extern object IGPUtilities3.GetGxObjectFromLocation([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 FieldExists.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.FieldExists([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IField pField);

		/// <summary>
		/// IGPUtilities3 FindField.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IField IGPUtilities3.FindField([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// IGPUtilities3 FindMapLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.FindMapLayer([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// IGPUtilities3 FindMapLayer2 with its out IDataset.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPLayer IGPUtilities3.FindMapLayer2([In, MarshalAs(UnmanagedType.BStr)] string Name, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppLayer);

		/// <summary>
		/// IGPUtilities3 GetGPLayers.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IEnumGPValue IGPUtilities3.GetGPLayers([In] bool mapOnly);

		/// <summary>
		/// IGPUtilities3 MakeGPLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPLayer IGPUtilities3.MakeGPLayer([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);

		/// <summary>
		/// IGPUtilities3 GetEnvironment.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern IGPEnvironment IGPUtilities3.GetEnvironment([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pEnvironments, [In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// IGPUtilities3 AddInternalLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AddInternalLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);

		/// <summary>
		/// IGPUtilities3 AddInternalLayer2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AddInternalLayer2([In, MarshalAs(UnmanagedType.IUnknown)] object pLayer, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPLayer pGPLayer, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);

		/// <summary>
		/// IGPUtilities3 MakeGPLayerFromLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPLayer IGPUtilities3.MakeGPLayerFromLayer([In, MarshalAs(UnmanagedType.IUnknown)] object pLayer);

		/// <summary>
		/// IGPUtilities3 CreateParentFromCatalogPath.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IName IGPUtilities3.CreateParentFromCatalogPath([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 UnpackGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities3.UnpackGPValue([In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

		/// <summary>
		/// IGPUtilities3 DecodeRasterLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.DecodeRasterLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IRasterDataset ppRD);

		/// <summary>
		/// IGPUtilities3 DecodeFeatureLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.DecodeFeatureLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IFeatureClass ppFC, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);

		/// <summary>
		/// IGPUtilities3 DecodeTableView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.DecodeTableView([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.ITable ppTable, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IQueryFilter ppQF);

		/// <summary>
		/// IGPUtilities3 DecodeLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.DecodeLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 DecodeStandaloneTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.DecodeStandaloneTable([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 DecodeDETable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDETable IGPUtilities3.DecodeDETable([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 ReleaseInternals.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.ReleaseInternals();

		/// <summary>
		/// IGPUtilities3 FindMapTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.FindMapTable([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// IGPUtilities3 FindMapTable2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPTableView IGPUtilities3.FindMapTable2([In, MarshalAs(UnmanagedType.BStr)] string Name, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppTable);

		/// <summary>
		/// IGPUtilities3 GetGPTableViews.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IEnumGPValue IGPUtilities3.GetGPTableViews([In] bool mapOnly);

		/// <summary>
		/// IGPUtilities3 IsGPTableView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.IsGPTableView([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 MakeGPTableView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPTableView IGPUtilities3.MakeGPTableView([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType);

		/// <summary>
		/// IGPUtilities3 AddInternalTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AddInternalTable([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);

		/// <summary>
		/// IGPUtilities3 AddInternalTable2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AddInternalTable2([In, MarshalAs(UnmanagedType.IUnknown)] object pTable, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.DataSourcesFile.IGPTableView pGPTableView, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IDataset ppNewDataset);

		/// <summary>
		/// IGPUtilities3 MakeGPTableViewFromTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.DataSourcesFile.IGPTableView IGPUtilities3.MakeGPTableViewFromTable([In, MarshalAs(UnmanagedType.IUnknown)] object pTable);

		/// <summary>
		/// IGPUtilities3 GetFields.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IFields IGPUtilities3.GetFields([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 CanAddToMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.CanAddToMap();

		/// <summary>
		/// IGPUtilities3 GenerateSpRef, with its eight outs in the same order.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.GenerateSpRef([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.ITable pOverlayTable, [In] double growExtentBy, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.ISpatialReference ppSpRef, [Out, MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geometry.IEnvelope ppExtent, out bool pHasMs, out double pMMin, out double pMMax, out bool pHasZs, out double pZMin, out double pZMax);

		/// <summary>
		/// IGPUtilities3 SetGridIndex.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.SetGridIndex([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray pInputTables, [In] double spatialIndex1, [In] double spatialIndex2, [In] double spatialIndex3, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnk, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGeometryDef pGeometryDef);

		/// <summary>
		/// IGPUtilities3 IsDatasetType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.IsDatasetType([In, MarshalAs(UnmanagedType.IUnknown)] object pUnknown);

		/// <summary>
		/// IGPUtilities3 IsDerived.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.IsDerived([In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

		/// <summary>
		/// IGPUtilities3 RefreshView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RefreshView();

		/// <summary>
		/// IGPUtilities3 PackGPValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.PackGPValue([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In, MarshalAs(UnmanagedType.IUnknown)] object pInput);

		/// <summary>
		/// IGPUtilities3 CreateParameterValue.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities3.CreateParameterValue([In, MarshalAs(UnmanagedType.BStr)] string text, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In] esriGPParameterDirection Direction);

		/// <summary>
		/// IGPUtilities3 ValidateExists.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.ValidateExists([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In] bool checkDerived);

		/// <summary>
		/// IGPUtilities3 GetGxObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		extern object IGPUtilities3.GetGxObject([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataElement pDataElement);

		/// <summary>
		/// IGPUtilities3 GetGxObjects.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IArray IGPUtilities3.GetGxObjects([In, MarshalAs(UnmanagedType.BStr)] string catalogPath);

		/// <summary>
		/// IGPUtilities3 MakeDataElements.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IArray IGPUtilities3.MakeDataElements([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions pBrowseOptions);

		/// <summary>
		/// IGPUtilities3 GetGPMapData.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IEnumGPValue IGPUtilities3.GetGPMapData([In] bool mapOnly);

		/// <summary>
		/// IGPUtilities3 MakeGPValueFromObject.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IGPValue IGPUtilities3.MakeGPValueFromObject([In, MarshalAs(UnmanagedType.IUnknown)] object pUnk);

		/// <summary>
		/// IGPUtilities3 RemoveInternalValues.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveInternalValues();

		/// <summary>
		/// IGPUtilities3 RemoveInternalLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveInternalLayer([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// IGPUtilities3 RemoveInternalTable.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveInternalTable([In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// IGPUtilities3 DecodeRaster.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IRaster IGPUtilities3.DecodeRaster([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// IGPUtilities3 GetGPSpRefEnv.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geometry.ISpatialReference IGPUtilities3.GetGPSpRefEnv([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [In] double newMMin, [In] double newMMax, [In] double newZMin, [In] double newZMax, [In, MarshalAs(UnmanagedType.IUnknown)] object pWkspFDS);

		/// <summary>
		/// IGPUtilities3 RemoveInternalLayerEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveInternalLayerEx([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);

		/// <summary>
		/// IGPUtilities3 RemoveInternalTableEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveInternalTableEx([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pTable);

		/// <summary>
		/// IGPUtilities3 ValidateOutputTableName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.ValidateOutputTableName([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParameter, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessage pMessage, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);

		/// <summary>
		/// Explicit Open for IGPUtilities3; it has no IGPUtilities2 twin in this class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		extern object IGPUtilities3.Open([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue);

		/// <summary>
		/// Explicit SaveLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.SaveLayer([In, MarshalAs(UnmanagedType.BStr)] string catalogPath, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDataset pLayer);

		/// <summary>
		/// Explicit GetActiveView.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Carto.IActiveView IGPUtilities3.GetActiveView();

		/// <summary>
		/// Explicit GetMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Carto.IMap IGPUtilities3.GetMap();

		/// <summary>
		/// Explicit GetBasicMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Carto.IBasicMap IGPUtilities3.GetBasicMap();

		/// <summary>
		/// Explicit InApplication.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IGPUtilities3.InApplication();

		/// <summary>
		/// Explicit MakeLayer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IDataset IGPUtilities3.MakeLayer([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer);

		/// <summary>
		/// Explicit GetStatusBar.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.esriSystem.IStatusBar IGPUtilities3.GetStatusBar();

		/// <summary>
		/// Explicit StartEditOperation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.StartEditOperation([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace, [In] bool bHasPrivateEditSession, [In, MarshalAs(UnmanagedType.BStr)] string operationLabel);

		/// <summary>
		/// Explicit AbortEditOperation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AbortEditOperation([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);

		/// <summary>
		/// Explicit StopEditOperation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.StopEditOperation([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceEdit pWorkspace);

		/// <summary>
		/// VariableManager is declared only under IGPUtilities3, so it cannot be reached through
		/// IGPUtilities2 or a plain class reference.
		/// </summary>
		extern IGPVariableManager IGPUtilities3.VariableManager
		{
			// The getter returns an IGPVariableManager wrapper, or null for a null pointer.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
			// The setter sends the assigned manager as an in-only interface pointer.
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In, MarshalAs(UnmanagedType.Interface)]
			set;
		}

		/// <summary>
		/// Explicit GenerateGeographicTransformDomain.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.GenerateGeographicTransformDomain([In, MarshalAs(UnmanagedType.IUnknown)] object iUnk, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPCodedValueDomain pGTDomain, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pInSR, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages pMessages);

		/// <summary>
		/// Explicit GetGTOperationSet, keeping ppGTs by ref.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.GetGTOperationSet([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGTs, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pInSR, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pOutSR, [In, MarshalAs(UnmanagedType.Interface)] ref ESRI.ArcGIS.Geometry.ICompositeGeoTransformation ppGTs);

		/// <summary>
		/// Explicit GetExtent with its out enum.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geometry.IEnvelope IGPUtilities3.GetExtent([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, out esriGPExtentEnum envType);

		/// <summary>
		/// Explicit GetGPSpRefEnvEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geometry.ISpatialReference IGPUtilities3.GetGPSpRefEnvEx([In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pSrcSpRef, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.ISpatialReference pTgtSpRef, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geometry.IEnvelope pNewExtent, [In] double newMMin, [In] double newMMax, [In] double newZMin, [In] double newZMax, [In, MarshalAs(UnmanagedType.IUnknown)] object pWkspFDS);

		/// <summary>
		/// Explicit CreateToolboxFromFactory.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.CreateToolboxFromFactory([In, MarshalAs(UnmanagedType.BStr)] string Alias, [In, MarshalAs(UnmanagedType.BStr)] string location, [In, MarshalAs(UnmanagedType.BStr)] string ToolboxName);

		/// <summary>
		/// Explicit SetInternalMap.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.SetInternalMap([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Carto.IMap pMap);

		/// <summary>
		/// Explicit GetLayerName.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		extern string IGPUtilities3.GetLayerName([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pValue, [In, MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Explicit RemoveInternalData.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveInternalData();

		/// <summary>
		/// Explicit GetInMemoryWorkspace.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		extern ESRI.ArcGIS.Geodatabase.IWorkspace IGPUtilities3.GetInMemoryWorkspace();

		/// <summary>
		/// Explicit ClearInMemoryWorkspace.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.ClearInMemoryWorkspace();

		/// <summary>
		/// Explicit OpenFromString.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		extern object IGPUtilities3.OpenFromString([In, MarshalAs(UnmanagedType.BStr)] string NameString);

		/// <summary>
		/// Explicit SetupEditSession.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.SetupEditSession([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IClass pTable);

		/// <summary>
		/// Explicit CleanupEditSession.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.CleanupEditSession([In] bool abort);

		/// <summary>
		/// Explicit RemoveFromMapEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.RemoveFromMapEx([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);

		/// <summary>
		/// Explicit AddToMapEx.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.AddToMapEx([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue pGPValue, [In, MarshalAs(UnmanagedType.BStr)] string Name, [In] bool temporary, [In, MarshalAs(UnmanagedType.IUnknown)] object pUnkRenderer, [In] bool visible);

		/// <summary>
		/// Explicit SetInternalMap2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.SetInternalMap2([In, MarshalAs(UnmanagedType.BStr)] string map, [In, MarshalAs(UnmanagedType.BStr)] string Dataframe);

		/// <summary>
		/// Explicit SetInternalMapFromResult, the last IGPUtilities3 member.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IGPUtilities3.SetInternalMapFromResult([In, MarshalAs(UnmanagedType.BStr)] string result);


		/// <summary>
		/// Takes a BSTR path and returns an IDataset. Neither this member nor the next has an
		/// explicit interface counterpart in this class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenLayerFromLocation(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Standalone-table counterpart of OpenLayerFromLocation, with the same shape.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public extern virtual ESRI.ArcGIS.Geodatabase.IDataset OpenStandaloneTableFromLocation(
			[In, MarshalAs(UnmanagedType.BStr)]
			string catalogPath);
		

		/// <summary>
		/// Takes an int ID and returns a BSTR converted to a managed string. None of the message
		/// members from here to the end has an explicit copy in this class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GetMessage(
			[In]
			int ID);
		

		/// <summary>
		/// Puts an esriGPMessageType before the ID; the enum crosses as its underlying integer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public extern virtual string GenerateMessage(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID);
		

		/// <summary>
		/// Takes Type, ID, then the IGPMessages target last. Every AddMessage variant below keeps
		/// msgs as the final argument and puts its strings between ID and msgs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddMessage(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes one BSTR argument between ID and msgs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddMessage1Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes two BSTRs, arg1 then arg2; swapping them compiles without complaint.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddMessage2Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg2, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes three positional BSTRs, arg1 to arg3.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddMessage3Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg2, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg3, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes four positional BSTRs, the most of any AddMessage variant.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddMessage4Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg2, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg3, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg4, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes a single BSTR msg in place of numbered arguments, and still passes the ID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void AddMessageText(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string msg, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// In the SetMessage family, pos is an int placed just before msgs and after any string
		/// arguments.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMessage(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In]
			int pos, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Order is arg1, then pos, then msgs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMessage1Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In]
			int pos, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes two strings, then pos, then msgs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMessage2Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg2, 
			[In]
			int pos, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// Takes the msg text, then pos, then msgs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void SetMessageText(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string msg, 
			[In]
			int pos, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages msgs);
		

		/// <summary>
		/// The Chain family takes no IGPMessages argument; only the type, the ID and any strings
		/// are sent.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainMessage(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID);
		

		/// <summary>
		/// Takes one BSTR after Type and ID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainMessage1Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1);
		

		/// <summary>
		/// Takes two BSTRs, arg1 before arg2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainMessage2Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg2);
		

		/// <summary>
		/// Takes a single msg string after Type and ID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainMessageText(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In]
			int ID, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string msg);
		

		/// <summary>
		/// fdoError is an int marked UnmanagedType.Error, so it is sent as an HRESULT value.
		/// Passing a failure code here does not throw, because only the method's own returned
		/// HRESULT is turned into an exception. keepAllErrors crosses as a VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void CheckForErrors(
			[In, MarshalAs(UnmanagedType.Error)]
			int fdoError, 
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages Messages, 
			[In]
			bool keepAllErrors);
		

		/// <summary>
		/// Takes a single IGPMessages and returns void.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void LookForGPChainedErrors(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessages Messages);
		

		/// <summary>
		/// Takes one IGPMessage, not the IGPMessages collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainGPMessage(
			[In, MarshalAs(UnmanagedType.Interface)]
			ESRI.ArcGIS.Geodatabase.IGPMessage pMsg);
		

		/// <summary>
		/// Takes Type, then an int HRESULT marked UnmanagedType.Error, which is passed without
		/// raising an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainFdoMessage(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In, MarshalAs(UnmanagedType.Error)]
			int fdoHR);
		

		/// <summary>
		/// Same as ChainFdoMessage plus one BSTR.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainFdoMessage1Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In, MarshalAs(UnmanagedType.Error)]
			int fdoHR, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1);
		

		/// <summary>
		/// Adds two BSTRs after the HRESULT, arg1 before arg2.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainFdoMessage2Args(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In, MarshalAs(UnmanagedType.Error)]
			int fdoHR, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg1, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string arg2);
		

		/// <summary>
		/// Takes a single msg string after the HRESULT; this is the last member of the class.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public extern virtual void ChainFdoMessageText(
			[In]
			ESRI.ArcGIS.Geodatabase.esriGPMessageType Type, 
			[In, MarshalAs(UnmanagedType.Error)]
			int fdoHR, 
			[In, MarshalAs(UnmanagedType.BStr)]
			string msg);

		#endregion
	}
}
