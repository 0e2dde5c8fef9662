/*
 * Declares a COM-creatable class that gives managed code access to a native object. Every method
 * is an extern, runtime-implemented call that the interop layer forwards to the native object
 * registered under the class's Guid, so the managed side holds no logic and no state. Every method
 * returns void. Outputs come back only through ref or out parameters, and because no method
 * carries PreserveSig, a failure HRESULT reaches the caller as an exception. Arguments are
 * converted as their MarshalAs attributes direct: strings travel as BSTRs, flags as VARIANT_BOOLs,
 * untyped objects as IUnknown pointers or VARIANTs, and interface-typed arguments as COM interface
 * pointers. Nothing in the class links one call to another, so any required order or shared state
 * belongs to the native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.GeoAnalyst;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Server;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.Geoprocessing
{
  /// <summary>
  /// ComImport together with the Guid makes `new GPStaticLibsWrapperClass()` ask COM to create the
  /// object registered under that class id, so construction throws if no such class is registered.
  /// FCanCreate marks the type as creatable, and ClassInterfaceType.None means no class interface
  /// is exposed, so clients work through the implemented interface. ComConversionLoss flags that
  /// some signatures could not be fully expressed, which is why several parameters are raw IntPtr
  /// values rather than marshaled objects.
  /// </summary>
  [TypeLibType(TypeLibTypeFlags.FCanCreate)]
  [ComImport]
  [Guid("73EBDFE7-AC33-4CCF-B0BC-FB0F00628D7B")]
  [ComConversionLoss]
  [ClassInterface(ClassInterfaceType.None)]
  public class GPStaticLibsWrapperClass : GPStaticLibsWrapper, IGPStaticLibsWrapper
  {
    /// <summary>
    /// The iid is passed by reference, so native code receives a pointer to the caller's 16-byte
    /// GUID. ppService comes back as a raw IntPtr rather than a marshaled object, so the caller
    /// must wrap it, for example with Marshal.GetObjectForIUnknown, and under COM ownership rules
    /// release the reference it received. Because the parameter is In as well as Out, the IntPtr's
    /// value before the call is also sent, so start it at IntPtr.Zero.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void DADFCore_FindService(ref Guid iid, [In] [Out] ref IntPtr ppService);

    /// <summary>
    /// The ref interface parameter is marked In and Out, so whatever reference the caller holds is
    /// sent to native code and the returned pointer replaces it. Passing null sends a null pointer.
    /// The same two-way rule applies to every [In, Out] ref parameter in this class.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ServiceUtilities_ReadJSONFile([MarshalAs(UnmanagedType.BStr), In] string bsJSONFileName, [MarshalAs(UnmanagedType.Interface), In, Out] ref IJSONObject iJSONObject);

    /// <summary>
    /// pnTileCountCap is a C# long, so it crosses as a 64-bit integer. A cap of 5,000,000,000,
    /// which would overflow an int, is still representable here and in the nTileCountCap argument
    /// below.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ServiceUtilities_GetTileCountCapFromRegistry([In, Out] ref long pnTileCountCap);

    /// <summary>
    /// pSVCManifest is typed only as object and marshaled as a bare IUnknown, so the compiler
    /// accepts any COM-visible object and checks nothing about its real type. The trailing bool has
    /// no MarshalAs and so gets the default COM boolean marshaling.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ServiceUtilities_CapTileCount([MarshalAs(UnmanagedType.IUnknown), In] object pSVCManifest, [MarshalAs(UnmanagedType.Interface), In] IServerObjectConfiguration pServerObjectConfiguration, long nTileCountCap, [In] bool bDecreaseScaleLevelsIfNecessary);

    /// <summary>
    /// Every input is In-only. The last argument is an IUnknown marshaled both ways, so the caller
    /// receives a plain object and must cast it or query it for the interface it needs.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AnalyzeResults([MarshalAs(UnmanagedType.Interface), In] IMapDocument pMapDoc, [MarshalAs(UnmanagedType.IUnknown), In] object pSVCManifest, [MarshalAs(UnmanagedType.Interface), In] IAGSServerConnectionName pConnection, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppArrayOfIPrepareResult);

    /// <summary>
    /// Has the same parameter list and marshaling as AnalyzeResults, so the two are interchangeable
    /// at call sites, and the output again arrives as an untyped object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ConvertAndAnalyzeResults([MarshalAs(UnmanagedType.Interface), In] IMapDocument pMapDoc, [MarshalAs(UnmanagedType.IUnknown), In] object pSVCManifest, [MarshalAs(UnmanagedType.Interface), In] IAGSServerConnectionName pConnection, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppArrayOfIPrepareResult);

    /// <summary>
    /// All four arguments are In-only and nothing is returned, so the caller observes only whether
    /// the call completes or throws. Any effect must land on the objects passed in, or in native
    /// state.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void UpdateCache([MarshalAs(UnmanagedType.IUnknown), In] object pSVCManifest, [MarshalAs(UnmanagedType.Interface), In] IMap pMap, [MarshalAs(UnmanagedType.Interface), In] ITileCacheInfo pTCI, [MarshalAs(UnmanagedType.Interface), In] IEnvelope pEnv);

    /// <summary>
    /// The returned data connection is an untyped IUnknown, so callers must cast it to the
    /// interface they expect. A cast that does not match fails on the managed side with an
    /// InvalidCastException.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetDataConnectionFromDataset([MarshalAs(UnmanagedType.Interface), In] IDataset pDataset, [MarshalAs(UnmanagedType.Interface), In] IArray pArray, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppCIMDataConnection);

    /// <summary>
    /// Both objects are In-only, but they travel as interface pointers to the caller's own objects.
    /// Changes that native code makes through those pointers are therefore visible afterwards, even
    /// though nothing is marshaled back.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_PutDataConnectionInDataElement([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDefinition, [MarshalAs(UnmanagedType.IUnknown), In] object pCIMDataConnection);

    /// <summary>
    /// This method returns nothing and has no output parameter, so the only result a caller can
    /// observe is whether it completes or throws. Any yes-or-no outcome must be read from the
    /// presence of an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_IsLayerValid([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDefinition);

    /// <summary>
    /// Like the previous method, this one yields no value. A caller learns its outcome only by the
    /// call returning normally or raising an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_IsDataConnectionValid([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDataConnection);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetDataConnectionFromDataElement([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDefinition, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppCIMDataConnection);

    /// <summary>
    /// pCIMStandardDataConnection is In-only, so whatever the call produces must be written through
    /// that interface pointer into the caller's existing object. No new object comes back.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_PopulateDataConnectionFromIName([MarshalAs(UnmanagedType.Interface), In] IName pName, [MarshalAs(UnmanagedType.IUnknown), In] object pCIMStandardDataConnection);

    /// <summary>
    /// ppDataset is a typed ref interface, so the runtime queries the returned pointer for
    /// IDataset. A pointer that does not support that interface causes an exception rather than a
    /// null.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetDatasetFromDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDataConnection, [MarshalAs(UnmanagedType.Interface), In, Out] ref IDataset ppDataset);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetWorkspaceFromDataConn([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDataConnection, [MarshalAs(UnmanagedType.Interface), In, Out] ref IWorkspace ppWorkspace);

    /// <summary>
    /// The string result crosses as a BSTR and is converted to a managed string when the call
    /// returns. Because the parameter is also In, the caller's initial string is sent as well.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetDatasetNameFromDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDataConnection, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pBstr);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetDisplayTableFromLayer([MarshalAs(UnmanagedType.IUnknown), In] object pCIMDefinition, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppCIMDisplayTableDefinition);

    /// <summary>
    /// nRepositoryID is a plain 32-bit int passed by value. The file name and property set are
    /// In-only, so the call hands back nothing and its effect is only what native code writes.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_CreateLayersJSONFile(int nRepositoryID, [MarshalAs(UnmanagedType.Interface), In] IArray pArray, [MarshalAs(UnmanagedType.BStr), In] string bstrFilename, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pPropertySet);

    /// <summary>
    /// The VariantBool result is a 16-bit COM boolean, with -1 for true and 0 for false, converted
    /// to a C# bool after the call. Its starting value is also sent because the parameter is In as
    /// well.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_Is12OrNewerJSONDocument([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pvbNewer);

    /// <summary>
    /// Uses the same VariantBool output shape as the previous method: a 16-bit flag written back
    /// into the caller's bool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_IsSDOrPackageFile([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pvbSDOrPackage);

    /// <summary>
    /// The leading bool is In-only with default COM boolean marshaling. pPortalItemUrl is In and
    /// Out, so pass null when there is nothing to send; the returned BSTR replaces it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetPortalItemUrl([In] bool vbUriIsGuid, [MarshalAs(UnmanagedType.BStr), In] string inputUri, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pPortalItemUrl);

    /// <summary>
    /// A single call fills two ref strings. vbTransform goes in by value, and both outputs also
    /// send their initial values in, so callers usually start both as null.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetPortalItemMetadata([MarshalAs(UnmanagedType.Interface), In] IServerObjectAdmin pSOAdmin, [MarshalAs(UnmanagedType.Interface), In] IItemInfo pItemInfo, [In] bool vbTransform, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pUntransformedMDXML, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pTransformedMDXML);

    /// <summary>
    /// Reads into a ref IPropertySet and is paired by shape with the setter below, which passes the
    /// set In-only. This class enforces no order between the two.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetJSONDocMetadata([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.Interface), In, Out] ref IPropertySet ppMD);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_SetJSONDocMetadata([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD);

    /// <summary>
    /// Has the same shape as MapX_GetJSONDocMetadata: a path in, and a property set returned
    /// through a two-way ref interface parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ReadMetadataFromFile([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.Interface), In, Out] ref IPropertySet ppMD);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_SaveMetadataToFile([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD);

    /// <summary>
    /// inputUri is a BSTR. The data connection comes back as an untyped IUnknown, so the caller
    /// must cast it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_CreateDataConnectionFromURL([MarshalAs(UnmanagedType.BStr), In] string inputUri, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppDataConn);

    /// <summary>
    /// The JSON object and source string are In-only. The item info comes back through a typed ref
    /// parameter, so the runtime checks the returned pointer for IItemInfo.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_JSON2ItemInfoValue([MarshalAs(UnmanagedType.Interface), In] IJSONObject pJO, [MarshalAs(UnmanagedType.BStr), In] string sourceUri, [MarshalAs(UnmanagedType.Interface), In, Out] ref IItemInfo ppItemInfo);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetPropertyValue([MarshalAs(UnmanagedType.Interface), In] IItemInfo pItemInfo, [MarshalAs(UnmanagedType.BStr), In] string propName, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pPropVal);

    /// <summary>
    /// Three inputs are untyped or string, so only native code checks their kinds. The resulting
    /// server connection name is returned as an untyped object that the caller must cast.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_CIMConnectionToServerConnection([MarshalAs(UnmanagedType.IUnknown), In] object pInternetConn, [MarshalAs(UnmanagedType.IUnknown), In] object pCIMProjConn, [MarshalAs(UnmanagedType.BStr), In] string cimPath, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppSCN);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetMetadataFromDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object pDataConnection, [MarshalAs(UnmanagedType.BStr), In] string sourceUri, [MarshalAs(UnmanagedType.Interface), In, Out] ref IPropertySet ppMD);

    /// <summary>
    /// Uses the same two-string output pattern as MapX_GetPortalItemMetadata, but starts from a
    /// property set the caller already holds instead of a server item.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetMetadataString([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, [In] bool vbTransformed, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pUntransformedMDXML, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pTransformedMDXML);

    /// <summary>
    /// UnmanagedType.Struct on an object parameter marshals it as a COM VARIANT. The runtime picks
    /// the VARIANT type from the managed value, so a string becomes VT_BSTR and an int becomes
    /// VT_I4 before native code sees it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_RetrieveMetadataStringData([MarshalAs(UnmanagedType.Struct), In] object v, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pOutString);

    /// <summary>
    /// v is again sent as a VARIANT. The result comes back as a typed IStringArray reference rather
    /// than a string.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_RetrieveMetadataSafeArrayData([MarshalAs(UnmanagedType.Struct), In] object v, [MarshalAs(UnmanagedType.Interface), In, Out] ref IStringArray ppStrArr);

    /// <summary>
    /// pStrArr and pProps are In-only interface pointers. Any change is made through them on the
    /// caller's objects, and xPath is passed as a BSTR.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_SaveMetadataStringArrayData([MarshalAs(UnmanagedType.Interface), In] IPropertySet pProps, [MarshalAs(UnmanagedType.BStr), In] string xPath, [MarshalAs(UnmanagedType.Interface), In] IStringArray pStrArr);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_SaveThumbnailToMetadata([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, [MarshalAs(UnmanagedType.Interface), In] IThumbnailInfo pThumbInfo);

    /// <summary>
    /// option is a plain 32-bit int whose accepted values are defined by native code. pMergedResult
    /// receives the output string and also sends its initial value in.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ImportMetadata([MarshalAs(UnmanagedType.Interface), In] IPropertySet pOrginalMD, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pNewMD, int option, [MarshalAs(UnmanagedType.BStr), In] string styleSheetPath, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pMergedResult);

    /// <summary>
    /// exportType and removalOption are plain ints passed by value. Every argument is In-only, so
    /// the call produces no managed output and its effect is limited to what native code does.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ExportMetadata([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, [MarshalAs(UnmanagedType.BStr), In] string outputFilePath, int exportType, int removalOption, [MarshalAs(UnmanagedType.BStr), In] string styleSheetPath);

    /// <summary>
    /// outputType is a plain int, and the call returns nothing to the caller beyond completing or
    /// throwing.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_SaveMetadataAsXML([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, [MarshalAs(UnmanagedType.BStr), In] string outputFilePath, int outputType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_SaveMetadataAsUsingCustomXSLT([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, [MarshalAs(UnmanagedType.BStr), In] string outputFilePath, [MarshalAs(UnmanagedType.BStr), In] string customXSLTFilePath);

    /// <summary>
    /// upgradeOption is a plain int. The result string comes back through a two-way BSTR.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_UpgradeMetadata([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, int upgradeOption, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pUpdatedResult);

    /// <summary>
    /// Follows the same int-option and ref-string pattern as MapX_UpgradeMetadata.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_DeleteMetadataContent([MarshalAs(UnmanagedType.Interface), In] IPropertySet pMD, int deleteOption, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pModifiedResult);

    /// <summary>
    /// pValue is a two-way VARIANT, so after the call it holds whatever managed type the runtime
    /// maps the returned VARIANT to. Callers must test its type before use. pvbIsLocked is a
    /// separate VariantBool output filled in the same call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetAdminSettings([MarshalAs(UnmanagedType.BStr), In] string xPath, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pvbIsLocked, [MarshalAs(UnmanagedType.Struct), In, Out] ref object pValue);

    /// <summary>
    /// The dataset is In-only. The fields collection comes back through a typed ref interface
    /// parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetFields([MarshalAs(UnmanagedType.Interface), In] IDataset pDataset, [MarshalAs(UnmanagedType.Interface), In, Out] ref IFields ppFields);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetTableFromNetCDFStandardDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object pNetCDFStdDataConn, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppTable);

    /// <summary>
    /// pSizeInches is a WKSPoint struct passed by reference, so native code writes into the
    /// caller's struct. ComAliasName only records the type-library name of that struct. dataURL is
    /// returned as a BSTR in the same call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapXURLResourceConverter_GetDataURLFromFile([MarshalAs(UnmanagedType.BStr), In] string imageFile, [MarshalAs(UnmanagedType.BStr), In, Out] ref string dataURL, [In, Out, ComAliasName("esriSystem.WKSPoint")] ref WKSPoint pSizeInches);

    /// <summary>
    /// Takes no inputs. The only output is an untyped IUnknown that the caller must cast.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ServiceUtilities_GetHostedServerObjectAdmin([MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppSOAdmin);

    /// <summary>
    /// RepositoryID is a 32-bit int passed by value, and the repository object is returned untyped.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositorySync_GetRepository(int RepositoryID, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppCIMRepository);

    /// <summary>
    /// Returns nothing and has no output, so the caller can observe only whether the call completes
    /// or throws.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositorySync_IsMainThread();

    /// <summary>
    /// ID is a 32-bit unsigned integer written back by reference. Its initial value is also sent
    /// because the parameter is In as well as Out.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositorySync_GetMainCIMThreadID([In, Out] ref uint ID);

    /// <summary>
    /// Path is marshaled as LPWStr, a null-terminated UTF-16 pointer with no length prefix, unlike
    /// the BSTRs used elsewhere. A string with an embedded null character is therefore cut short at
    /// that point as native code sees it. folder remains a BSTR.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositoryUtil_GetArchiveFolderFromRepositoryPath([MarshalAs(UnmanagedType.LPWStr), In] string Path, [MarshalAs(UnmanagedType.BStr), In, Out] ref string folder);

    /// <summary>
    /// The repository is untyped and the definitions array is In-only. The referenced paths come
    /// back through a ref IStringArray.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositoryUtil_CollectBinaryReferenceCIMPaths([MarshalAs(UnmanagedType.IUnknown), In] object pRepository, [MarshalAs(UnmanagedType.Interface), In] IArray pCIMDefs, [MarshalAs(UnmanagedType.Interface), In, Out] ref IStringArray ppReferencedCIMPaths);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositoryUtil_RunTranslators([MarshalAs(UnmanagedType.Interface), In] IJSONObject pJSONObject, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pProps);

    /// <summary>
    /// esriUnits is an enum passed by reference, so it crosses as its underlying integer and any
    /// integer the callee writes back lands in the enum, even a value with no named member.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LookupUnitCode([MarshalAs(UnmanagedType.Interface), In] ISpatialReference ipSR, [In, Out] ref esriUnits Units);

    /// <summary>
    /// Marked Out only, unlike the ref parameters elsewhere: nothing is sent in, C# needs no
    /// initial value, and the variable is assigned after the call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CreateDescribeData([MarshalAs(UnmanagedType.IUnknown), In] object pUnknown, [MarshalAs(UnmanagedType.IUnknown), Out] out object ppGpDescribeData);

    /// <summary>
    /// Uses the same Out-only object pattern as CreateDescribeData, taking a string enumerator as
    /// input.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CreateEnumList([MarshalAs(UnmanagedType.Interface), In] IEnumBSTR pEnum, [MarshalAs(UnmanagedType.IUnknown), Out] out object ppEnumList);

    /// <summary>
    /// Takes no input. The new object is delivered through an Out-only IUnknown.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CreateEnumObject([MarshalAs(UnmanagedType.IUnknown), Out] out object ppEnumObject);

    /// <summary>
    /// location is In-only, so the caller observes only completion or an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_CreateDirectory([MarshalAs(UnmanagedType.BStr), In] string location);

    /// <summary>
    /// hasMs and hasZs are plain bools and defaultZ is a double, all passed by value. pDispObj is
    /// untyped. The geometry comes back through a typed ref IGeometry.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_CreateGeometryFromDispatch(esriGeometryType gType, bool hasMs, bool hasZs, [MarshalAs(UnmanagedType.Interface), In] ISpatialReference pSR, double defaultZ, [MarshalAs(UnmanagedType.IUnknown), In] object pDispObj, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGeometry ppOutGeom);

    /// <summary>
    /// Each of the following path getters takes no input and returns one string through a two-way
    /// BSTR, so a null start value is enough.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_GetDefaultMyToolboxesPath([MarshalAs(UnmanagedType.BStr), In, Out] ref string retval);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_GetGeoprocessingScriptsPath([MarshalAs(UnmanagedType.BStr), In, Out] ref string retval);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_GetMyToolboxesPathFromRegistry([MarshalAs(UnmanagedType.BStr), In, Out] ref string retval);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_GetSystemToolboxesPath([MarshalAs(UnmanagedType.BStr), In, Out] ref string retval);

    /// <summary>
    /// The forceBackslash argument follows the output parameter. Because arguments map to native
    /// slots by position, the parameter order here must stay exactly as declared.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_StandardizeCatalogPath([MarshalAs(UnmanagedType.BStr), In] string inPath, [MarshalAs(UnmanagedType.BStr), In, Out] ref string outPath, bool forceBackslash);

    /// <summary>
    /// A single call fills five BSTR outputs and one VariantBool. Each output also sends its
    /// starting value in, so callers typically initialise all six before the call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_GetWorkspaceConnectionInfo([MarshalAs(UnmanagedType.Interface), In] IWorkspace pWorkspace, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), In, Out] ref string instance, [MarshalAs(UnmanagedType.BStr), In, Out] ref string database, [MarshalAs(UnmanagedType.BStr), In, Out] ref string user, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Password, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pOsa);

    /// <summary>
    /// Has the same six outputs as GeoprocessingUtil_GetWorkspaceConnectionInfo, but takes
    /// connection properties instead of an open workspace.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_GetWorkspaceConnectionInfoEx([MarshalAs(UnmanagedType.Interface), In] IPropertySet pConnectionProperties, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Server, [MarshalAs(UnmanagedType.BStr), In, Out] ref string instance, [MarshalAs(UnmanagedType.BStr), In, Out] ref string database, [MarshalAs(UnmanagedType.BStr), In, Out] ref string user, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Password, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pOsa);

    /// <summary>
    /// Returns nothing and has no output, so the caller sees only completion or an exception. The
    /// same is true of the next method.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_IsExpressionDataType([MarshalAs(UnmanagedType.Interface), In] IGPDataType pDataType);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_IsFieldDataType([MarshalAs(UnmanagedType.Interface), In] IGPDataType pDataType);

    /// <summary>
    /// Two coded-value domains go in by reference to the caller's objects. A general domain
    /// interface comes back through the ref parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_LocalizeDomain([MarshalAs(UnmanagedType.Interface), In] IGPCodedValueDomain pFromDomain, [MarshalAs(UnmanagedType.Interface), In] IGPCodedValueDomain pToDomain, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGPDomain ppDomain);

    /// <summary>
    /// pGeoprocessor is untyped, so the compiler does not check its kind. The tool is returned as
    /// an untyped object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_OpenTool([MarshalAs(UnmanagedType.IUnknown), In] object pGeoprocessor, [MarshalAs(UnmanagedType.Interface), In] IArray pToolboxes, [MarshalAs(UnmanagedType.BStr), In] string inName, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppTool);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_SaveMetadataFile([MarshalAs(UnmanagedType.BStr), In] string File, [MarshalAs(UnmanagedType.Interface), In] IPropertySet ppPropertySet);

    /// <summary>
    /// One call fills three separate IArray outputs. Each is two-way, so the caller's initial
    /// references are sent as well.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_UnpackGeoprocessingResult([MarshalAs(UnmanagedType.BStr), In] string resultPath, [MarshalAs(UnmanagedType.Interface), In, Out] ref IArray ppProcesses, [MarshalAs(UnmanagedType.Interface), In, Out] ref IArray ppLayers, [MarshalAs(UnmanagedType.Interface), In, Out] ref IArray ppTables);

    /// <summary>
    /// Yields no value, so the caller can read only completion or an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeoprocessingUtil_IsVisibleTool([MarshalAs(UnmanagedType.IUnknown), In] object pUnknown);

    /// <summary>
    /// Two typed outputs, a feature class and field info, are filled in the same call from a single
    /// GP value.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPCoreUtils_DecodeFeatureLayer([MarshalAs(UnmanagedType.Interface), In] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.Interface), In] IGPValue pValue, [MarshalAs(UnmanagedType.Interface), In, Out] ref IFeatureClass ppFC, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGPFieldInfo ppFM);

    /// <summary>
    /// Takes IGPUtilities4 rather than the IGPUtilities used by its neighbours, so a caller needs
    /// an object supporting that interface. recycling is a plain bool. With nine positional
    /// arguments, the order must match the native signature exactly.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPCoreUtils_GetSearchCursor([MarshalAs(UnmanagedType.Interface), In] IGPUtilities4 pGPUtilities, [MarshalAs(UnmanagedType.Interface), In] IGPValue pValue, [MarshalAs(UnmanagedType.Interface), In] IFeatureClass pFeatureClass, [MarshalAs(UnmanagedType.BStr), In] string subFields, bool recycling, [MarshalAs(UnmanagedType.Interface), In] ISpatialReference pOutputSpatialReference, [MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.Interface), In] IEnvelope pExtentOfInterest, [MarshalAs(UnmanagedType.Interface), In, Out] ref IFeatureCursor ppFeatureCursor);

    /// <summary>
    /// OverwriteOutput is a plain bool. Every argument is In-only, so any messages must be written
    /// through the pMessages object the caller supplies.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_DeleteOutput([MarshalAs(UnmanagedType.Interface), In] IDataElement pOutputDE, bool OverwriteOutput, [MarshalAs(UnmanagedType.Interface), In] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.Interface), In] IGPMessages pMessages);

    /// <summary>
    /// pUseDomains is a VariantBool marked In and Out, so the caller's value is sent in and may be
    /// replaced. retval carries the spatial reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetOutputSpatialRef([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pUseDomains, [MarshalAs(UnmanagedType.Interface), In, Out] ref ISpatialReference retval);

    /// <summary>
    /// Yields no value, so any judgement about the geometry can only surface as normal completion
    /// or as an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_IsGeometryValid([MarshalAs(UnmanagedType.Interface), In] IGeometry pGeom);

    /// <summary>
    /// Both arguments are In-only interface pointers, so whatever this call produces must be
    /// written through them. It is the counterpart by shape of GPFunctionBase_UnpackGPValue.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_PackGPValue([MarshalAs(UnmanagedType.Interface), In] IGPValue pValue, [MarshalAs(UnmanagedType.IUnknown), In] object pInput);

    /// <summary>
    /// Returns a GP value together with a VariantBool flag. Both are two-way, so their starting
    /// values are also sent.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_UnpackGPValue([MarshalAs(UnmanagedType.IUnknown), In] object pInput, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGPValue ppValue, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pDerived);

    /// <summary>
    /// Three BSTRs are involved, two in and one out. The result is written into Path.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_GetAbsolutePath([MarshalAs(UnmanagedType.BStr), In] string pRelativeFilePath, [MarshalAs(UnmanagedType.BStr), In] string pBaseFolderPath, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Path);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_GetRasterFunctionsHome([MarshalAs(UnmanagedType.BStr), In, Out] ref string Path);

    /// <summary>
    /// xmlDeclaration is explicitly a VariantBool passed by value. The stream is In-only, so output
    /// goes through the caller's IStream object.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void SerializeXform([MarshalAs(UnmanagedType.Interface), In] IStream pXML, [MarshalAs(UnmanagedType.BStr), In] string Name, [MarshalAs(UnmanagedType.Interface), In] IGeodataXform pXform, [MarshalAs(UnmanagedType.VariantBool), In] bool xmlDeclaration, [MarshalAs(UnmanagedType.BStr), In] string namespaceURI);

    /// <summary>
    /// Reads from the caller's stream and returns the transform through a typed ref parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void DeserializeXform([MarshalAs(UnmanagedType.Interface), In] IStream pXML, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGeodataXform ppXform);

    /// <summary>
    /// COM interop marshals DateTime as an OLE Automation DATE, a double counting days. Precision
    /// finer than a millisecond therefore does not survive the round trip in pTimeStamp.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetTimeStamp([MarshalAs(UnmanagedType.BStr), In] string filePath, [MarshalAs(UnmanagedType.VariantBool), In] bool bAlsoUseCreationTime, [In, Out] ref DateTime pTimeStamp);

    /// <summary>
    /// Both arguments are In-only interface pointers, so any change lands on the spatial reference
    /// object the caller passed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void InitializeSpatialDomain([MarshalAs(UnmanagedType.Interface), In] ISpatialReference pSpatialReference, [MarshalAs(UnmanagedType.Interface), In] IEnvelope pExtent);

    /// <summary>
    /// UnmanagedType.Error marks hr as an HRESULT value passed as data. Passing a failure code here
    /// does not itself throw; only the method's own returned HRESULT can.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_LoadErrorString([MarshalAs(UnmanagedType.Error), In] int hr, [MarshalAs(UnmanagedType.BStr), In, Out] ref string error);

    /// <summary>
    /// resID is an unsigned 32-bit int. The text comes back in a two-way BSTR.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_LoadString(uint resID, [MarshalAs(UnmanagedType.BStr), In, Out] ref string bstr);

    /// <summary>
    /// Has no arguments and no outputs, so the caller observes only completion or an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_LInitLicenseForOtherESRIExecutables();

    /// <summary>
    /// UnmanagedType.I4 fixes the ref int as a 32-bit signed value written back by native code.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_LGetAppType([MarshalAs(UnmanagedType.I4), In, Out] ref int Type);

    /// <summary>
    /// The value and both unit enums go in by copy, and result is written back as a double. Callers
    /// must keep fromUnits and toUnits in that order, because swapping them gives the inverse
    /// conversion request.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ConvertUnits(double Value, esriUnits fromUnits, esriUnits toUnits, [In, Out] ref double result);

    /// <summary>
    /// Has the same shape as AfCore_ConvertUnits, but uses area-unit enums.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ConvertArea(double areaValue, esriAreaUnits fromUnits, esriAreaUnits toUnits, [In, Out] ref double result);

    /// <summary>
    /// Yields no value, so the outcome is visible only as completion or an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_FileExists([MarshalAs(UnmanagedType.BStr), In] string Path);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ESRISxS_GetCurrentInstallDir([MarshalAs(UnmanagedType.BStr), In, Out] ref string pBstr);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ESRISxS_GetCurrentInstallation([MarshalAs(UnmanagedType.BStr), In, Out] ref string productName, [MarshalAs(UnmanagedType.BStr), In, Out] ref string version, [MarshalAs(UnmanagedType.BStr), In, Out] ref string Path);

    /// <summary>
    /// Returns two ints and a BSTR together. All three are two-way.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ESRISxS_GetSPBuildInformation([In, Out] ref int build, [In, Out] ref int sp, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pBstr);

    /// <summary>
    /// minor comes back as a float while major and build are ints, so each caller's variables must
    /// use exactly those types for the ref arguments to compile.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ESRISxS_GetCurrentBuildInformation([In, Out] ref int major, [In, Out] ref float minor, [In, Out] ref int build);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ESRISxS_GetCurrentInstallResourcesDir([MarshalAs(UnmanagedType.BStr), In, Out] ref string pBstr);

    /// <summary>
    /// The table is In-only. The required field names come back through a ref IStringArray.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GdbCore_GetRequiredFieldsForAttributeRules([MarshalAs(UnmanagedType.Interface), In] ITable pTable, [MarshalAs(UnmanagedType.Interface), In, Out] ref IStringArray ppStringArray);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PythonConfig_GetPythonActiveEnvironmentPath([MarshalAs(UnmanagedType.BStr), In, Out] ref string env);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PythonConfig_GetPythonActiveEnvironment([MarshalAs(UnmanagedType.BStr), In, Out] ref string env);

    /// <summary>
    /// Takes no input and returns a string array through a typed ref interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PythonConfig_GetPythonSitePackageESRIPaths([MarshalAs(UnmanagedType.Interface), In, Out] ref IStringArray ppPathArray);

    /// <summary>
    /// The admin URL goes in as a BSTR. A typed connection name is returned.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPServerUtil_GetAGSServerConnectionName([MarshalAs(UnmanagedType.BStr), In] string bstrAdminURL, [MarshalAs(UnmanagedType.Interface), In, Out] ref IAGSServerConnectionName ppAGSServerConnectionName);

    /// <summary>
    /// exec and func are single bytes passed by reference, so native code gets pointers to the
    /// caller's two byte variables and can update them. The next method has the same shape.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositorySync_ExecuteAll([In, Out] ref byte exec, [In, Out] ref byte func);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RepositorySync_ExecuteMain([In, Out] ref byte exec, [In, Out] ref byte func);

    /// <summary>
    /// outline and addLayer are plain bools. pSymbol and pColor are untyped IUnknowns, so only
    /// native code checks what they are.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ApplySymbolColor([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, [MarshalAs(UnmanagedType.IUnknown), In] object pColor, [In] bool outline, [In] bool addLayer);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ApplySymbolRotation([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, double rotation);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ApplySymbolSize([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, double size, [In] bool addLayer);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ApplyStrokeSize([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, double size);

    /// <summary>
    /// ppColorOut is a raw IntPtr passed by value. The runtime neither allocates, converts nor
    /// frees anything at that address; the caller supplies valid memory and reads it back itself.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_ConvertCIMColor2ColorSpaceType(int dstColorSpaceType, [MarshalAs(UnmanagedType.IUnknown), In] object pColorIn, [In] IntPtr ppColorOut);

    /// <summary>
    /// The four channel values go in as doubles. ppVoid is again a caller-owned raw address that
    /// the runtime does not manage.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_CreateRGBColor(double r, double g, double b, double a, [In] IntPtr ppVoid);

    /// <summary>
    /// The three flags are plain bools. result is a raw address, so the caller must interpret
    /// whatever native code writes there.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetSymbolColor([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, [In] bool outline, [In] bool useDefault, [In] bool ignoreColorLocked, [In] IntPtr result);

    /// <summary>
    /// The following getters each return a single double by reference into the caller's variable.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetSymbolSize([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, [In, Out] ref double result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetSymbolRotation([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, [In, Out] ref double result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetStrokeSize([MarshalAs(UnmanagedType.IUnknown), In] object pSymbol, [In, Out] ref double result);

    /// <summary>
    /// addDelimiter comes after the output string. Because of positional mapping, keep the
    /// parameter order unchanged.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_BuildWorkspaceConnectionForDisplay([MarshalAs(UnmanagedType.IUnknown), In] object pDataConnection, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pWorkspaceConnectionForDisplay, bool addDelimiter);

    /// <summary>
    /// Two BSTR outputs are filled in one call from one data connection.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetWorkspaceFactoryTypeFromDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object pDataConnection, [MarshalAs(UnmanagedType.BStr), In, Out] ref string workspaceFactoryType, [MarshalAs(UnmanagedType.BStr), In, Out] ref string customCLSID);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetParentDatasetNameFromDataConnection([MarshalAs(UnmanagedType.IUnknown), In] object pDataConnection, [MarshalAs(UnmanagedType.BStr), In, Out] ref string DatasetName);

    /// <summary>
    /// The CIM number format is untyped on input. The internal format comes back typed as
    /// INumberFormat.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetInternalNumberFormat([MarshalAs(UnmanagedType.IUnknown), In] object pCIMNumberFormat, [MarshalAs(UnmanagedType.Interface), In, Out] ref INumberFormat ppInternalFormat);

    /// <summary>
    /// Has no arguments or outputs, so only completion or an exception is observable.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PrintServiceUtil_CleanupMemoryWorkspaces();

    /// <summary>
    /// The property set is In-only. Nothing is returned.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PrintServiceUtil_SetupThreadLocalServerEnvironment([MarshalAs(UnmanagedType.Interface), In] IPropertySet pServerProps);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PrintServiceUtil_GetPrintServiceTempPath([MarshalAs(UnmanagedType.BStr), In, Out] ref string tempPath);

    /// <summary>
    /// result is a 32-bit int written back by reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ESRI_LInitServerLicensing([In, Out] ref int result);

    /// <summary>
    /// The layer definition is untyped. Sublayer names come back in a ref IStringArray.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LayerUtil_GetByReferenceSublayers([MarshalAs(UnmanagedType.IUnknown), In] object pLayerDef, [MarshalAs(UnmanagedType.Interface), In, Out] ref IStringArray result);

    /// <summary>
    /// pArray is In-only, so any items this call adds must go into the caller's array through its
    /// interface. The next method follows the same rule.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LayerUtil_Flatten([MarshalAs(UnmanagedType.IUnknown), In] object pSublayers, [MarshalAs(UnmanagedType.Interface), In] IArray pArray);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LayerUtil_Flatten_MELayer([MarshalAs(UnmanagedType.IUnknown), In] object pLayers, [MarshalAs(UnmanagedType.Interface), In] IArray pArray);

    /// <summary>
    /// ppMapDef is a raw IntPtr passed by value, so the caller owns the memory it points to and
    /// must read the result from it.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LayerUtil_FindOwningMap([MarshalAs(UnmanagedType.BStr), In] string mapMemberPath, [MarshalAs(UnmanagedType.IUnknown), In] object pRepository, [In] IntPtr ppMapDef);

    /// <summary>
    /// wrapper and action are IntPtr values passed by value. Although marked In and Out, the callee
    /// cannot change the caller's IntPtr variables; only memory they point to can change. The next
    /// method has the same parameters.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LayerUtil_ForEachStandaloneTable([MarshalAs(UnmanagedType.IUnknown), In] object pTableContainer, [In, Out] IntPtr wrapper, [In, Out] IntPtr action);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void LayerUtil_ForEachStandaloneTableME([MarshalAs(UnmanagedType.IUnknown), In] object pTableContainer, [In, Out] IntPtr wrapper, [In, Out] IntPtr action);

    /// <summary>
    /// Ten positional arguments mix interfaces, untyped objects, bools, ints and a double, ending
    /// in a raw result address. The argument order must match the native signature exactly.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void FeatureLayerUtil_CreateFeatureRenderer([MarshalAs(UnmanagedType.Interface), In] IFeatureClass pFC, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pRendererOptions, [MarshalAs(UnmanagedType.IUnknown), In] object pMap, [MarshalAs(UnmanagedType.IUnknown), In] object pLayerDefinition, [In] bool vbUseRealWorldSymbolSizes, int basemapType, int MapType, int sceneLayerType, double Scale, [In] IntPtr result);

    /// <summary>
    /// Passes only a raw address. The caller owns and interprets whatever native code writes there.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPServerUtil_GetServerEnvironment([In] IntPtr ppSrvEnv);

    /// <summary>
    /// The record set is In-only. The spatial reference comes back typed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPServerUtil_GetSRFromRecordSet([MarshalAs(UnmanagedType.Interface), In] IRecordSet RecordSet, [MarshalAs(UnmanagedType.Interface), In, Out] ref ISpatialReference ppSR);

    /// <summary>
    /// Each of the following environment getters takes an IGPEnvironmentManager and writes a single
    /// typed result back by reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetAOI([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.Interface), In] ISpatialReference pOutSR, [MarshalAs(UnmanagedType.Interface), In, Out] ref IEnvelope ppEnvelope);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetAOIType([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [In, Out] ref esriGPExtentEnum pGPExtentEnum);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetParallelProcessingFactor([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [In, Out] ref double pOutput);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetStringEnv([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.BStr), In] string envName, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pOutput);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetCONFIGKeyword([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pOutput);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBase_GetOverwriteOutputs([MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pOutput);

    /// <summary>
    /// recycling is explicitly a VariantBool passed by value. The query filter and FID set are
    /// In-only, and the cursor is returned.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetTableSearchCursor([MarshalAs(UnmanagedType.Interface), In] ITable pTable, [MarshalAs(UnmanagedType.Interface), In] IQueryFilter pQF, [MarshalAs(UnmanagedType.Interface), In] IFIDSet pFS, [MarshalAs(UnmanagedType.VariantBool), In] bool recycling, [MarshalAs(UnmanagedType.Interface), In, Out] ref ICursor ppCursor);

    /// <summary>
    /// numberOfSteps is a plain 32-bit int. The progressor comes back through a typed ref
    /// interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GetStepProgressor([MarshalAs(UnmanagedType.Interface), In] ITrackCancel pTrackCancel, int numberOfSteps, [MarshalAs(UnmanagedType.Interface), In, Out] ref IStepProgressor ppProgressor);

    /// <summary>
    /// hWnd is declared as a 32-bit int, so a handle value must fit in 32 bits. The status is one
    /// byte written back by reference, and the connection name arrives through a raw caller-owned
    /// address.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GISClientLibXI_GetHostedServer([MarshalAs(UnmanagedType.BStr), In] string szPortalURL, [MarshalAs(UnmanagedType.BStr), In] string szUserName, int hWnd, [In, Out] ref byte pePortalConnectionStatus, [In] IntPtr ppPortalServerConnectionName);

    /// <summary>
    /// error is marshaled as an HRESULT value passed as data, so supplying a failure code does not
    /// trigger an exception by itself.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterErrorMessage([MarshalAs(UnmanagedType.Error), In] int error, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pMessage);

    /// <summary>
    /// bsValue goes in as a BSTR. The answer returns as a VariantBool.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GDBCore_get_IsLatLong([MarshalAs(UnmanagedType.BStr), In] string bsValue, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pvbIsLatLong);

    /// <summary>
    /// The field names are In-only. The aliases come back as a separate string array.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ChartsUtil_GetFieldAliases([MarshalAs(UnmanagedType.Interface), In] IDataset pDataset, [MarshalAs(UnmanagedType.Interface), In] IStringArray pFields, [MarshalAs(UnmanagedType.Interface), In, Out] ref IStringArray ppAliases);

    /// <summary>
    /// The original query filter is In-only. A new filter reference is returned through ppNewQF.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPFunctionBaseUtils_UpdateQueryFilterByAOI([MarshalAs(UnmanagedType.Interface), In] IFeatureClass pFC, [MarshalAs(UnmanagedType.Interface), In] IQueryFilter pQF, [MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.Interface), In, Out] ref IQueryFilter ppNewQF);

    /// <summary>
    /// Two clauses go in as BSTRs and one combined string comes out.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_CombineWhereClause([MarshalAs(UnmanagedType.BStr), In] string currentWhereClause, [MarshalAs(UnmanagedType.BStr), In] string newWhereClause, [MarshalAs(UnmanagedType.BStr), In, Out] ref string combination);

    /// <summary>
    /// Yields no value, so the outcome is visible only as completion or an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_IsNetCDF([MarshalAs(UnmanagedType.BStr), In] string Path);

    /// <summary>
    /// The time-unit enum is written back by reference as its underlying integer.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_StringToTimeUnits([MarshalAs(UnmanagedType.BStr), In] string timeString, [In, Out] ref esriTimeUnits timeUnits);

    /// <summary>
    /// Two typed outputs, a function and its arguments, are filled in one call from one string.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_LoadRasterFunction([MarshalAs(UnmanagedType.BStr), In] string Function, [MarshalAs(UnmanagedType.Interface), In, Out] ref IRasterFunction ppRasterFunction, [MarshalAs(UnmanagedType.Interface), In, Out] ref IRasterFunctionArguments ppRFA);

    /// <summary>
    /// uri is a BSTR, and the variables and configuration are In-only. The dataset comes back
    /// typed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CreateMultidimensionalDataset([MarshalAs(UnmanagedType.BStr), In] string uri, [MarshalAs(UnmanagedType.Interface), In] IStringArray pVariables, [MarshalAs(UnmanagedType.Interface), In] IPropertySet pConfig, [MarshalAs(UnmanagedType.Interface), In, Out] ref IFunctionRasterDataset ppDataset);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void StringToDimensionValue([MarshalAs(UnmanagedType.BStr), In] string dimensionName, [MarshalAs(UnmanagedType.BStr), In] string dimensionStringValue, [In, Out] ref double pDimensionValue);

    /// <summary>
    /// dt is a double passed by value. The text returns as a BSTR.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void TimeToString(double dt, [MarshalAs(UnmanagedType.BStr), In, Out] ref string timeString);

    /// <summary>
    /// Twelve positional arguments include one output in the middle, ppOutRasterDataset. Every
    /// argument after it must stay in place, and rt is a plain int.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPCoreUtils_ConvertRasterDatasetToRasterDataset([MarshalAs(UnmanagedType.Interface), In] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.BStr), In] string NameString, [MarshalAs(UnmanagedType.Interface), In] IRaster pRaster, [MarshalAs(UnmanagedType.Interface), In] IGPEnvironmentManager pEnvMgr, [MarshalAs(UnmanagedType.BStr), In] string configKeyword, [MarshalAs(UnmanagedType.Interface), In, Out] ref IRasterDataset ppOutRasterDataset, int rt, [MarshalAs(UnmanagedType.BStr), In] string fmt, [MarshalAs(UnmanagedType.BStr), In] string layout, [MarshalAs(UnmanagedType.IUnknown), In] object pGenerateRaster0, [MarshalAs(UnmanagedType.Interface), In] IGPMessages pMessages, [MarshalAs(UnmanagedType.Interface), In] ITrackCancel pTrackCancel);

    /// <summary>
    /// ITime is written with its full namespace so the name resolves to that type and not to any
    /// same-named type from the other imported namespaces.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void StringToTime([MarshalAs(UnmanagedType.BStr), In] string timeString, [MarshalAs(UnmanagedType.Interface), In, Out] ref ESRI.ArcGIS.esriSystem.ITime ppTime);

    /// <summary>
    /// Two strings go in and a double factor comes back by reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_GetTimeConversionFactor([MarshalAs(UnmanagedType.BStr), In] string timeUnit, [MarshalAs(UnmanagedType.BStr), In] string calendar, [In, Out] ref double pTimeConversionFactor);

    /// <summary>
    /// Yields no value, so only completion or an exception is observable.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_IsImageServiceURL([MarshalAs(UnmanagedType.BStr), In] string serviceURL);

    /// <summary>
    /// Three doubles and three VariantBool flags are written back in one call. All six are two-way.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CameraUtil_QueryGPSLocation([MarshalAs(UnmanagedType.Interface), In] IDataset pDataset, [In, Out] ref double lon, [In, Out] ref double lat, [In, Out] ref double alt, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pLonRefMissing, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pLatRefMissing, [MarshalAs(UnmanagedType.VariantBool), In, Out] ref bool pAltRefMissing);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void CameraUtil_QueryEXIFMetadata([MarshalAs(UnmanagedType.Interface), In] IRasterDataset pDataset, [MarshalAs(UnmanagedType.Interface), In, Out] ref IPropertySet ppMetadata);

    /// <summary>
    /// Neither bracket method takes arguments or returns anything, and this class does not pair
    /// them. Any matching of open and close calls is left to the caller.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ViewerSync_FullResumeOpenBracket();

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void ViewerSync_FullResumeCloseBracket();

    /// <summary>
    /// result is a ConvertWebMapResultHelper struct passed by reference, so native code updates the
    /// caller's struct directly. The four strings go in as BSTRs.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PrintServiceUtil_ConvertWebMapToArcGISProject([MarshalAs(UnmanagedType.BStr), In] string printWebmapJSON, [MarshalAs(UnmanagedType.BStr), In] string templatePagX, [MarshalAs(UnmanagedType.BStr), In] string mapframeName, [MarshalAs(UnmanagedType.BStr), In] string notesWorkspace, [In, Out] ref ConvertWebMapResultHelper result);

    /// <summary>
    /// Shares the struct result with the previous method and adds a two-way BSTR for the updated
    /// location.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PrintServiceUtil_DownloadPortalItemIfNecessary([MarshalAs(UnmanagedType.BStr), In] string templatePagX, [MarshalAs(UnmanagedType.BStr), In, Out] ref string updatedTemplatePagXLocation, [In, Out] ref ConvertWebMapResultHelper result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPServerUtil2_GetRecordSetFromURLJSON([MarshalAs(UnmanagedType.Interface), In] IJSONObject ipURLJSon, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object ppGPRecordSet2);

    /// <summary>
    /// pEnvMgr_Extent is untyped, so the compiler does not check its kind. The selection set is
    /// returned typed.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPCoreUtils_GetSelectionSet([MarshalAs(UnmanagedType.Interface), In] IGPUtilities pGPUtilities, [MarshalAs(UnmanagedType.Interface), In] IGPValue pValue, [MarshalAs(UnmanagedType.IUnknown), In] object pEnvMgr_Extent, [MarshalAs(UnmanagedType.Interface), In, Out] ref ISelectionSet ppSelSet);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_IsCRF([MarshalAs(UnmanagedType.BStr), In] string Path);

    /// <summary>
    /// catalogPath goes in as a BSTR. The format comes back as a BSTR.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GPCoreUtils_DeriveRasterFormat([MarshalAs(UnmanagedType.BStr), In] string catalogPath, [MarshalAs(UnmanagedType.BStr), In, Out] ref string pFormat);

    /// <summary>
    /// Both outputs are raw caller-owned addresses that the runtime does not manage.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void MapX_GetReportDataSourceInfo([MarshalAs(UnmanagedType.IUnknown), In] object pRepository, [MarshalAs(UnmanagedType.IUnknown), In] object pReportDataSource, [In] IntPtr ppDataset, [In] IntPtr ppTable);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_ConstructRecordSetFromJSON([MarshalAs(UnmanagedType.BStr), In] string recordSetJSON, [MarshalAs(UnmanagedType.Interface), In, Out] ref IRecordSet ppRecordSet);

    /// <summary>
    /// The following licensing calls pass plain ints by value and return an int result by
    /// reference.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LIsCheckedOut(int product, [In, Out] ref int result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LGetLicenseType([In, Out] ref int result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LAvailEx(int product, [In, Out] ref int result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LAvailEx2(int product, int Type, [In, Out] ref int result);

    /// <summary>
    /// product and version are single sbytes passed by reference, so native code receives pointers
    /// to the caller's variables.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LUserIsCheckedOut([In, Out] ref sbyte product, [In, Out] ref sbyte version, [In, Out] ref int result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LUserCheckout([In, Out] ref sbyte product, [In, Out] ref sbyte version, [In, Out] ref int result);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void AfCore_ESRI_LInitializedProduct([In, Out] ref int result);

    /// <summary>
    /// pNames is In-only, so any names produced must be written into the caller's array through its
    /// interface. pathOptions is a plain int.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_QueryDatasetPaths([MarshalAs(UnmanagedType.IUnknown), In] object pObject, [MarshalAs(UnmanagedType.Interface), In] IStringArray pNames, int pathOptions);

    /// <summary>
    /// The raster is In-only. The transform reference comes back through a typed ref parameter.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void RasterUtil_RemoveGeodataXform([MarshalAs(UnmanagedType.Interface), In] IRaster pRaster, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGeodataXform ppXf);

    /// <summary>
    /// The JSON object is In-only. The created object returns untyped and must be cast.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void JSONDeserializerCartoX_CreateCIMObjectFromJSON([MarshalAs(UnmanagedType.Interface), In] IJSONObject pCIMjson, [MarshalAs(UnmanagedType.IUnknown), In, Out] ref object result);

    /// <summary>
    /// pParam is untyped. Two BSTR outputs are filled in one call.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PortalHelper_GetServerToken([MarshalAs(UnmanagedType.IUnknown), In] object pParam, [MarshalAs(UnmanagedType.BStr), In, Out] ref string bstr1, [MarshalAs(UnmanagedType.BStr), In, Out] ref string bstr2);

    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void PortalHelper_GetPrivateOwningSystemUrl([MarshalAs(UnmanagedType.BStr), In, Out] ref string bstr);

    /// <summary>
    /// Yields no value, so the outcome is visible only as completion or an exception.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void DatumTransformUtil_Needs3DTransformAndNoneCompatible([MarshalAs(UnmanagedType.Interface), In] ISpatialReference pSource, [MarshalAs(UnmanagedType.Interface), In] ISpatialReference pTarget, [MarshalAs(UnmanagedType.IUnknown), In] object pTransforms);

    /// <summary>
    /// Direction is a two-way int, so its starting value is sent in and may be replaced. The
    /// transformation comes back through a typed ref interface.
    /// </summary>
    [MethodImpl(MethodImplOptions.InternalCall)]
    public virtual extern void GeodesyUtil_FindGeoTransform([MarshalAs(UnmanagedType.IUnknown), In] object pDTsInMap, [MarshalAs(UnmanagedType.Interface), In] ISpatialReference pFrom, [MarshalAs(UnmanagedType.Interface), In] ISpatialReference pTo, [In, Out] ref int Direction, [MarshalAs(UnmanagedType.Interface), In, Out] ref IGeoTransformation result);
  }
}
