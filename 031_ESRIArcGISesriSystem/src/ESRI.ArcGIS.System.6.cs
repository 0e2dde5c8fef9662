/*
 * Declares the COM interop value types of this namespace: enums whose integer values are fixed so
 * they cross the COM boundary unchanged, and structs whose sequential layout and packing fix the
 * byte offsets native code reads. No member holds logic, so every rule lives in the numbers and
 * attributes, and changing a value or reordering a struct field changes what native callers see.
 * Several enums share integers: every value of esriLicenseExtensionCode is also a value of
 * esriProductCode, and esriProductCode's 100, 200 and 300 equal those of esriLicenseServerEdition.
 * Casting any int to one of these enums succeeds even when no member has that value, so readers of
 * values from native code need a default branch.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System;
    
    
    /// <summary>
    /// Values start at 4 and skip 11, 16 to 30, 41, 42, 80 to 84 and 90 to 92, so
    /// default(esriLicenseExtensionCode), which is 0, and any skipped number cast in are not named
    /// members, and Enum.IsDefined returns false for them.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("85FD4280-5401-4984-8BF2-BB41859CA2BA")]
    public enum esriLicenseExtensionCode {
        
        esriLicenseExtensionCodeArcPress = 4,
        
        esriLicenseExtensionCodeTIFFLZW = 5,
        
        esriLicenseExtensionCodeGeoStats = 6,
        
        esriLicenseExtensionCodeMrSID = 7,
        
        esriLicenseExtensionCodeNetwork = 8,
        
        /// <summary>
        /// 3DAnalyst is 9, the same integer as esriProductCodeTIN, and SpatialAnalyst (10) matches
        /// esriProductCodeGrid, so a cast through int from this enum to esriProductCode lands on a
        /// member with a different name.
        /// </summary>
        esriLicenseExtensionCode3DAnalyst = 9,
        
        esriLicenseExtensionCodeSpatialAnalyst = 10,
        
        esriLicenseExtensionCodeStreetMap = 12,
        
        esriLicenseExtensionCodeCOGO = 13,
        
        esriLicenseExtensionCodeMLE = 14,
        
        esriLicenseExtensionCodePublisher = 15,
        
        esriLicenseExtensionCodeArcMapServer = 31,
        
        esriLicenseExtensionCodeTracking = 32,
        
        esriLicenseExtensionCodeBusinessStandard = 33,
        
        esriLicenseExtensionCodeArcScan = 34,
        
        esriLicenseExtensionCodeBusiness = 35,
        
        esriLicenseExtensionCodeSchematics = 36,
        
        esriLicenseExtensionCodeSchematicsSDK = 37,
        
        esriLicenseExtensionCodeVirtualEarthEng = 38,
        
        esriLicenseExtensionCodeVBAExtension = 39,
        
        esriLicenseExtensionCodeWorkflowManager = 40,
        
        /// <summary>
        /// JTX is an alias with the same value 40 as WorkflowManager, not a separate code: the two
        /// compare equal, a switch may label only one of them because a second case with the same
        /// constant does not compile, and ToString or Enum.GetName on 40 may return either name.
        /// </summary>
        esriLicenseExtensionCodeJTX = esriLicenseExtensionCodeWorkflowManager,
        
        /// <summary>
        /// Numbering resumes at 43 after the alias, so 41 and 42 have no member in this enum or in
        /// esriProductCode.
        /// </summary>
        esriLicenseExtensionCodeDesigner = 43,
        
        esriLicenseExtensionCodeVector = 44,
        
        esriLicenseExtensionCodeDataInteroperability = 45,
        
        esriLicenseExtensionCodeProductionMapping = 46,
        
        esriLicenseExtensionCodeDataReViewer = 47,
        
        esriLicenseExtensionCodeMPSAtlas = 48,
        
        esriLicenseExtensionCodeDefense = 49,
        
        esriLicenseExtensionCodeNautical = 50,
        
        esriLicenseExtensionCodeIntelAgency = 51,
        
        esriLicenseExtensionCodeMappingAgency = 52,
        
        esriLicenseExtensionCodeAeronautical = 53,
        
        esriLicenseExtensionCodeVirtualEarth = 54,
        
        esriLicenseExtensionCodeServerStandardEdition = 55,
        
        esriLicenseExtensionCodeServerAdvancedEdition = 56,
        
        esriLicenseExtensionCodeServerEnterprise = 57,
        
        esriLicenseExtensionCodeImageExt = 58,
        
        esriLicenseExtensionCodeBingMaps = 59,
        
        esriLicenseExtensionCodeBingMapsEng = 60,
        
        esriLicenseExtensionCodeDefenseUS = 61,
        
        esriLicenseExtensionCodeDefenseINTL = 62,
        
        esriLicenseExtensionCodeAGINSPIRE = 63,
        
        esriLicenseExtensionCodeRuntimeBasic = 64,
        
        esriLicenseExtensionCodeRuntimeStandard = 65,
        
        esriLicenseExtensionCodeRuntimeAdvanced = 66,
        
        esriLicenseExtensionCodeHighways = 67,
        
        esriLicenseExtensionCodeVideo = 68,
        
        esriLicenseExtensionCodeBathymetry = 69,
        
        esriLicenseExtensionCodeAirports = 70,
        
        esriLicenseExtensionCodeRoadwayReporter = 71,
        
        esriLicenseExtensionCodeSMPNorthAmerica = 72,
        
        esriLicenseExtensionCodeSMPEurope = 73,
        
        esriLicenseExtensionCodeSMPLatinAmerica = 74,
        
        esriLicenseExtensionCodeSMPAsiaPacific = 75,
        
        esriLicenseExtensionCodeSMPMiddleEastAfrica = 76,
        
        esriLicenseExtensionCodeSMPJapan = 77,
        
        esriLicenseExtensionCodeLocref = 78,
        
        esriLicenseExtensionCodeUtilityNetwork = 79,
        
        /// <summary>
        /// Values jump from 79 to 85 here and from 89 to 93 below; esriProductCode names 90 to 92
        /// but this enum does not, so those three cast into this type give unnamed values.
        /// </summary>
        esriLicenseExtensionCodeWorldGeocoder = 85,
        
        esriLicenseExtensionCodeImageAnalyst = 86,
        
        esriLicenseExtensionCodeLocateXT = 87,
        
        esriLicenseExtensionCodeNotebooksAdvanced = 88,
        
        esriLicenseExtensionCodeNotebooksStandard = 89,
        
        esriLicenseExtensionCodeIndoors = 93,
        
        esriLicenseExtensionCodeReality = 94,
    }
    
    /// <summary>
    /// Codes step by 10 from 10 to 60 with no member at 0, so an uninitialized field of this type
    /// holds a value with no name.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("06870014-A87E-48F0-81E4-41EB502E7470")]
    public enum esriLicenseProductCode {
        
        esriLicenseProductCodeEngine = 10,
        
        esriLicenseProductCodeEngineGeoDB = 20,
        
        esriLicenseProductCodeArcServer = 30,
        
        esriLicenseProductCodeBasic = 40,
        
        esriLicenseProductCodeStandard = 50,
        
        esriLicenseProductCodeAdvanced = 60,
    }
    
    /// <summary>
    /// These three values equal esriProductCodeBasic, esriProductCodeStandard and
    /// esriProductCodeAdvanced, so a cast through int between the two enums keeps the matching tier
    /// name, for example 200 in both.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("624514FE-2E84-4840-91FC-F7D28CD831E3")]
    public enum esriLicenseServerEdition {
        
        esriLicenseServerEditionBasic = 100,
        
        esriLicenseServerEditionStandard = 200,
        
        esriLicenseServerEditionAdvanced = 300,
    }
    
    /// <summary>
    /// Statuses step by 10 from 10 to 90 with no member at 0; a status read from native code may be
    /// zero or another unlisted integer and still converts to this type without error, so a switch
    /// over it needs a default branch.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A5C6D87F-15CE-4CCF-82A1-C9EBC599E3DC")]
    public enum esriLicenseStatus {
        
        esriLicenseAvailable = 10,
        
        esriLicenseNotLicensed = 20,
        
        esriLicenseUnavailable = 30,
        
        esriLicenseFailure = 40,
        
        esriLicenseAlreadyInitialized = 50,
        
        esriLicenseNotInitialized = 60,
        
        esriLicenseCheckedOut = 70,
        
        esriLicenseCheckedIn = 80,
        
        esriLicenseUntrusted = 90,
    }
    
    /// <summary>
    /// Values run without gaps from 0 to 5 and esriLockMgrNone is 0, so a default-initialized field
    /// of this type already reads as None.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("583257C3-207D-11D3-B7DC-0000F878098D")]
    public enum esriLockMgrType {
        
        esriLockMgrNone = 0,
        
        esriLockMgrRead = 1,
        
        esriLockMgrWrite = 2,
        
        esriLockMgrEdit = 3,
        
        esriLockMgrSchemaRead = 4,
        
        esriLockMgrSchemaWrite = 5,
    }
    
    /// <summary>
    /// Right is 0 and therefore the default of a new field or array element of this type, not Left.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("7E4F470F-8E54-11D2-AAD8-000000000000")]
    public enum esriNumericAlignmentEnum {
        
        esriAlignRight = 0,
        
        esriAlignLeft = 1,
    }

    
    /// <summary>
    /// With sequential layout and Pack=8 the native offsets are pointZ 0, pointM 8, pointID 16 and
    /// awarenessInfo 20, and the size rounds up from 21 to 24 bytes so the doubles stay 8-aligned
    /// in arrays; every field is a primitive, so the struct is blittable and Marshal.SizeOf returns
    /// 24.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted)]
    [System.Runtime.InteropServices.GuidAttribute("CB5540AF-F8A2-4579-BFA2-D3D79054340F")]
    public struct esriPointAttributes {
        
        /// <summary>
        /// Field order is the native order; moving any field shifts the offset of each field after
        /// it.
        /// </summary>
        public double pointZ;
        
        public double pointM;
        
        public int pointID;
        
        /// <summary>
        /// awarenessInfo is one signed byte at offset 20 followed by three padding bytes, unlike
        /// the four-byte int of the same name in esriPointAttributesEx.
        /// </summary>
        public sbyte awarenessInfo;
    }

    
    /// <summary>
    /// Pack=4 caps alignment at 4, so awarenessInfo sits at 0, arraySize at 4 and attributeArray at
    /// 8, giving 12 bytes in a 32-bit process and 16 in a 64-bit one, where the pointer widens to 8
    /// bytes.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.GuidAttribute("A5944E85-8900-4583-A96A-EF637B528043")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted)]
    [System.Runtime.InteropServices.ComConversionLoss()]
    public struct esriPointAttributesEx {
        
        public int awarenessInfo;
        
        public int arraySize;
        
        /// <summary>
        /// attributeArray is a raw pointer: marshaling copies only the address, not any memory
        /// behind it, so reading through it needs Marshal methods or unsafe code, and the struct
        /// does not own or free that memory.
        /// </summary>
        [System.Runtime.InteropServices.ComConversionLoss()]
        public System.IntPtr attributeArray;
    }
    
    /// <summary>
    /// Values occupy 300 to 304, apart from esriSpeedUnits at 100 to 105 and esriTemperatureUnits
    /// at 200 to 203, so an integer in one of these ranges belongs to only one of the three enums.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("DFEF758B-E184-4CA8-B883-CC576A1B44C7")]
    public enum esriPowerUnits {
        
        esriAmplitude = 300,
        
        esriIntensity = 301,
        
        esriAmplitudeDB = 302,
        
        esriIntensityDB = 303,
        
        /// <summary>
        /// esriPowerUnitsLast is one above the highest unit, so a loop from esriAmplitude while the
        /// value is below it visits exactly 300, 301, 302 and 303.
        /// </summary>
        esriPowerUnitsLast = 304,
    }
    
    /// <summary>
    /// Members are declared out of numeric order, with 90, 91, 100, 200 and 300 first and then 4
    /// upward; declaration order does not affect values, and Enum.GetValues returns them sorted by
    /// value, not in the order shown.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("ADDB746F-BF27-44CE-85AA-775D6E1B07F0")]
    public enum esriProductCode {
        
        /// <summary>
        /// esriProductCodeReader shares 90 with esriProductCodeWorkflowServer, and ReaderPro shares
        /// 91 with WorkflowServerAdvanced; each pair is indistinguishable at run time, so ToString
        /// on 90 or 91 may print either name and a switch can carry only one label per pair.
        /// </summary>
        esriProductCodeReader = 90,
        
        esriProductCodeReaderPro = 91,
        
        esriProductCodeBasic = 100,
        
        esriProductCodeStandard = 200,
        
        esriProductCodeAdvanced = 300,
        
        esriProductCodeArcPress = 4,
        
        esriProductCodeTIFFLZW = 5,
        
        esriProductCodeGeoStats = 6,
        
        esriProductCodeMrSID = 7,
        
        esriProductCodeNetwork = 8,
        
        esriProductCodeTIN = 9,
        
        esriProductCodeGrid = 10,
        
        esriProductCodeStreetMap = 12,
        
        esriProductCodeCOGO = 13,
        
        esriProductCodeMLE = 14,
        
        esriProductCodePublisher = 15,
        
        /// <summary>
        /// Values 16 to 30 have no counterpart in esriLicenseExtensionCode, so casting one of them
        /// to that enum gives an unnamed value.
        /// </summary>
        esriProductCodeAllEurope = 16,
        
        esriProductCodeAustria = 17,
        
        esriProductCodeBelgium = 18,
        
        esriProductCodeDenmark = 19,
        
        esriProductCodeFrance = 20,
        
        esriProductCodeGermany = 21,
        
        esriProductCodeItaly = 22,
        
        esriProductCodeLuxembourg = 23,
        
        esriProductCodeNetherlands = 24,
        
        esriProductCodePortugal = 25,
        
        esriProductCodeSpain = 26,
        
        esriProductCodeSweden = 27,
        
        esriProductCodeSwitzerland = 28,
        
        esriProductCodeUnitedKingdom = 29,
        
        esriProductPostCodesMajorRoads = 30,
        
        esriProductCodeArcMapServer = 31,
        
        esriProductCodeTracking = 32,
        
        esriProductCodeBusinessStandard = 33,
        
        esriProductCodeArcScan = 34,
        
        esriProductCodeBusiness = 35,
        
        esriProductCodeSchematics = 36,
        
        esriProductCodeSchematicsSDK = 37,
        
        esriProductCodeVirtualEarthEng = 38,
        
        esriProductCodeVBAExtension = 39,
        
        /// <summary>
        /// 40 here matches both esriLicenseExtensionCodeWorkflowManager and its JTX alias.
        /// </summary>
        esriProductCodeWorkflowManager = 40,
        
        esriProductCodeDesigner = 43,
        
        esriProductCodeVector = 44,
        
        esriProductCodeDataInteroperability = 45,
        
        esriProductCodeProductionMapping = 46,
        
        esriProductCodeDataReViewer = 47,
        
        esriProductCodeMPSAtlas = 48,
        
        esriProductCodeDefense = 49,
        
        esriProductCodeNautical = 50,
        
        esriProductCodeIntelAgency = 51,
        
        esriProductCodeMappingAgency = 52,
        
        esriProductCodeAeronautical = 53,
        
        esriProductCodeVirtualEarth = 54,
        
        esriProductCodeServerStandardEdition = 55,
        
        esriProductCodeServerAdvancedEdition = 56,
        
        esriProductCodeServerEnterprise = 57,
        
        esriProductCodeImageExt = 58,
        
        esriProductCodeBingMaps = 59,
        
        esriProductCodeBingMapsEng = 60,
        
        esriProductCodeDefenseUS = 61,
        
        esriProductCodeDefenseINTL = 62,
        
        esriProductCodeAGINSPIRE = 63,
        
        esriProductCodeRuntimeBasic = 64,
        
        esriProductCodeRuntimeStandard = 65,
        
        esriProductCodeRuntimeAdvanced = 66,
        
        esriProductCodeHighways = 67,
        
        esriProductCodeVideo = 68,
        
        esriProductCodeBathymetry = 69,
        
        esriProductCodeAirports = 70,
        
        esriProductCodeRoadwayReporter = 71,
        
        esriProductCodeSMPNorthAmerica = 72,
        
        esriProductCodeSMPEurope = 73,
        
        esriProductCodeSMPLatinAmerica = 74,
        
        esriProductCodeSMPAsiaPacific = 75,
        
        esriProductCodeSMPMiddleEastAfrica = 76,
        
        esriProductCodeSMPJapan = 77,
        
        esriLProductCodeLocref = 78,
        
        esriProductCodeUtilityNetwork = 79,
        
        esriProductCodeWorldGeocoder = 85,
        
        esriProductCodeImageAnalyst = 86,
        
        esriProductCodeLocateXT = 87,
        
        esriProductCodeNotebooksAdvanced = 88,
        
        esriProductCodeNotebooksStandard = 89,
        
        /// <summary>
        /// From here the sequence reuses 90 and 91, already taken by the Reader members at the top;
        /// 92 is the only value in this stretch that esriLicenseExtensionCode lacks besides those
        /// two.
        /// </summary>
        esriProductCodeWorkflowServer = 90,
        
        esriProductCodeWorkflowServerAdvanced = 91,
        
        esriProductCodeKnowledgeServer = 92,
        
        esriProductCodeIndoors = 93,
        
        esriProductCodeReality = 94,
    }
    
    /// <summary>
    /// Values step by 10 from 10 to 50 with no zero member, so a default value matches no installed
    /// product.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("A15A388C-0841-479A-99D9-B7B8A653A9F2")]
    public enum esriProductInstalled {
        
        esriProductsInstalledDesktop = 10,
        
        esriProductsInstalledEngineRuntime = 20,
        
        esriProductsInstalledReader = 30,
        
        esriProductsInstalledServerNET = 40,
        
        esriProductsInstalledServerJAVA = 50,
    }
    
    /// <summary>
    /// Values run without gaps from 0 to 9, with esriRFRandDistNone at 0 as the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("B63373E6-307A-423E-8569-676D85E39BE8")]
    public enum esriRandomFunctionDistributionType {
        
        esriRFRandDistNone = 0,
        
        esriRFRandDistUniform = 1,
        
        esriRFRandDistUniformInteger = 2,
        
        esriRFRandDistNormal = 3,
        
        esriRFRandDistExponential = 4,
        
        esriRFRandDistPoisson = 5,
        
        esriRFRandDistGamma = 6,
        
        esriRFRandDistBinomial = 7,
        
        esriRFRandDistGeometric = 8,
        
        esriRFRandDistNegativeBinomial = 9,
    }
    
    /// <summary>
    /// Three contiguous values, 0 to 2; default(esriRandomFunctionGeneratorType) is
    /// esriRFRNGStandardCRand.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("1B411982-9E6F-4204-BBDA-C3C71DED8605")]
    public enum esriRandomFunctionGeneratorType {
        
        esriRFRNGStandardCRand = 0,
        
        esriRFRNGAlgorithmACM599 = 1,
        
        esriRFRNGMersenneTwister = 2,
    }
    
    /// <summary>
    /// esriRoundNumberOfDecimals is 0 and so the default of a new field of this type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("7E4F470E-8E54-11D2-AAD8-000000000000")]
    public enum esriRoundingOptionEnum {
        
        esriRoundNumberOfDecimals = 0,
        
        esriRoundNumberOfSignificantDigits = 1,
    }
    
    /// <summary>
    /// esriAbsoluteScale is 0 and so the default; the three values run 0 to 2 without gaps.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F5A4D1F0-87A7-47D6-B75A-B7BD15A43929")]
    public enum esriScaleFormat {
        
        esriAbsoluteScale = 0,
        
        esriImperialScale = 1,
        
        esriCustomScale = 2,
    }
    
    /// <summary>
    /// Pack=4 places FromPoint at 0, SegmentType at 4 and the single byte of SegmentInfo at 8, so
    /// the native size is 9 rounded up to 12. The managed array field makes the struct
    /// non-blittable, so interop copies it field by field rather than pinning it.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.GuidAttribute("22A5665C-AD8D-43E5-9EBD-24FF2BF834E7")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public struct esriSegmentModifier {
        
        public int FromPoint;
        
        public int SegmentType;
        
        /// <summary>
        /// ByValArray with SizeConst=1 embeds exactly one byte inline instead of a pointer; a
        /// struct created with new has SegmentInfo null until an array is assigned.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=1)]
        public byte[] SegmentInfo;
    }

    
    /// <summary>
    /// Codes run without gaps from 100000 to 100013, and esriSystemMessageCodeEnum continues at
    /// 100100, so the two ranges never collide even though both use the esriSystemMessageCode_
    /// prefix.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F0C4087A-2CD3-4EBA-9E8C-CD48B85FA22A")]
    public enum esriServerMessageCodeEnum {
        
        esriSystemMessageCode_Debug = 100000,
        
        esriSystemMessageCode_StringRequestReceived = 100001,
        
        esriSystemMessageCode_StringResponseSent = 100002,
        
        esriSystemMessageCode_BinaryRequestReceived = 100003,
        
        esriSystemMessageCode_BinaryResponseSent = 100004,
        
        esriSystemMessageCode_RequestFailed = 100005,
        
        esriSystemMessageCode_ErrorLoadFromString = 100006,
        
        esriSystemMessageCode_ErrorReadXml = 100007,
        
        esriSystemMessageCode_ErrorWriteXml = 100008,
        
        esriSystemMessageCode_ErrorSaveToString = 100009,
        
        esriSystemMessageCode_ErrorImportFromMem = 100010,
        
        esriSystemMessageCode_ErrorLoadBinaryStream = 100011,
        
        esriSystemMessageCode_SetResponseStreamVersion = 100012,
        
        esriSystemMessageCode_ErrorWriteBinaryResponse = 100013,
    }
    
    [System.Runtime.InteropServices.GuidAttribute("696A5361-8FB7-44AD-A3C6-1684AD55844D")]
    public enum esriSpeedUnits {
        
        esriMetersPerSecond = 100,
        
        esriKilometersPerHour = 101,
        
        esriKnots = 102,
        
        esriFeetPerSecond = 103,
        
        esriMilesPerHour = 104,
        
        /// <summary>
        /// esriSpeedUnitsLast is 105, one more than esriMilesPerHour, so the five units are 100 to
        /// 104.
        /// </summary>
        esriSpeedUnitsLast = 105,
    }
    
    /// <summary>
    /// Five contiguous codes from 100100 to 100104, starting 100 above the base of
    /// esriServerMessageCodeEnum.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("670B6A21-2933-4735-ADFB-F52B1D36A397")]
    public enum esriSystemMessageCodeEnum {
        
        esriSystemMessageCode_XMLTypeMappingFailed = 100100,
        
        esriSystemMessageCode_HTTPConnectionFailed = 100101,
        
        esriSystemMessageCode_CertFailed = 100102,
        
        esriSystemMessageCode_AuthFailed = 100103,
        
        esriSystemMessageCode_TokenRenewalFailed = 100104,
    }
    
    /// <summary>
    /// Values 0 to 15 run without gaps, then the set resumes at 50 and runs to 63; 16 to 49 are
    /// unnamed, so a range test such as value &lt;= esriSystemMouseCursorSizeAll covers the first
    /// block only.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("542C0FB5-AE30-431A-946B-D59B57D828FF")]
    public enum esriSystemMouseCursor {
        
        esriSystemMouseCursorDefault = 0,
        
        esriSystemMouseCursorArrow = 1,
        
        esriSystemMouseCursorCrosshair = 2,
        
        esriSystemMouseCursorIBeam = 3,
        
        esriSystemMouseCursorIcon = 4,
        
        esriSystemMouseCursorSize = 5,
        
        esriSystemMouseCursorSizeNESW = 6,
        
        esriSystemMouseCursorSizeNS = 7,
        
        esriSystemMouseCursorSizeNWSE = 8,
        
        esriSystemMouseCursorSizeWE = 9,
        
        esriSystemMouseCursorUpArrow = 10,
        
        esriSystemMouseCursorHourglass = 11,
        
        esriSystemMouseCursorNoDrop = 12,
        
        esriSystemMouseCursorArrowHourglass = 13,
        
        esriSystemMouseCursorArrowQuestion = 14,
        
        esriSystemMouseCursorSizeAll = 15,
        
        /// <summary>
        /// The second block starts here at 50.
        /// </summary>
        esriSystemMouseCursorZoom = 50,
        
        esriSystemMouseCursorZoomIn = 51,
        
        esriSystemMouseCursorZoomOut = 52,
        
        esriSystemMouseCursorPan = 53,
        
        esriSystemMouseCursorPanning = 54,
        
        esriSystemMouseCursorIdentify = 55,
        
        esriSystemMouseCursorLabel = 56,
        
        esriSystemMouseCursorHotLink = 57,
        
        esriSystemMouseCursorPencil = 58,
        
        esriSystemMouseCursorHand = 59,
        
        esriSystemMouseCursorPageZoomIn = 60,
        
        esriSystemMouseCursorPageZoomOut = 61,
        
        esriSystemMouseCursorPagePan = 62,
        
        esriSystemMouseCursorPagePanning = 63,
    }
    
    /// <summary>
    /// Three units from 200 to 202; esriTemperatureUnitsLast, 203, is one past the last unit, as in
    /// the power and speed enums.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("58B7167A-F02E-40F7-8FA7-46A7E5B1FF5D")]
    public enum esriTemperatureUnits {
        
        esriCelsius = 200,
        
        esriFahrenheit = 201,
        
        esriKelvin = 202,
        
        esriTemperatureUnitsLast = 203,
    }
    
    /// <summary>
    /// Values start at 1, so 0, the default of a new field, matches neither Never nor None.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("3697DB32-1BC5-4968-A80D-AD15B9F5F7D1")]
    public enum esriTextureCompressionType {
        
        esriTextureCompressionNever = 1,
        
        esriTextureCompressionNone = 2,
        
        esriTextureCompressionJPEG = 3,
        
        esriTextureCompressionJPEGPlus = 4,
    }
    
    /// <summary>
    /// esriTLFDefaultDateTime is 0 and so the default; the five values run 0 to 4.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("B455848E-735D-479E-9434-9F3768D8D5B5")]
    public enum esriTimeLocaleFormat {
        
        esriTLFDefaultDateTime = 0,
        
        esriTLFLongDate = 1,
        
        esriTLFShortDate = 2,
        
        esriTLFLongTime = 3,
        
        esriTLFShortTime = 4,
    }
    
    /// <summary>
    /// Four contiguous values, 0 to 3, with esriTimeRelationOverlaps as the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("AFD6F889-8336-4BA6-ACDC-D3CCA5A63F95")]
    public enum esriTimeRelation {
        
        esriTimeRelationOverlaps = 0,
        
        esriTimeRelationOverlapsStartWithinEnd = 1,
        
        esriTimeRelationAfterStartOverlapsEnd = 2,
        
        esriTimeRelationWithin = 3,
    }
    
    /// <summary>
    /// The first 18 members form three groups of six in the same precision order, SubSecond through
    /// Month: 0 to 5 with slashes, 6 to 11 with dashes and 12 to 17 without a separator. For those,
    /// value / 6 gives the group and value % 6 the precision, e.g. 9 / 6 = 1 (dash) and 9 % 6 = 3
    /// (Hour), which is esriTSFYearThruHourWithDash; 18 to 21 fall outside the pattern.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("85F977F2-1AF5-4A2E-BFEA-F27FB793F2DF")]
    public enum esriTimeStringFormat {
        
        esriTSFYearThruSubSecondWithSlash = 0,
        
        esriTSFYearThruSecondWithSlash = 1,
        
        esriTSFYearThruMinuteWithSlash = 2,
        
        esriTSFYearThruHourWithSlash = 3,
        
        esriTSFYearThruDayWithSlash = 4,
        
        esriTSFYearThruMonthWithSlash = 5,
        
        esriTSFYearThruSubSecondWithDash = 6,
        
        esriTSFYearThruSecondWithDash = 7,
        
        esriTSFYearThruMinuteWithDash = 8,
        
        esriTSFYearThruHourWithDash = 9,
        
        esriTSFYearThruDayWithDash = 10,
        
        esriTSFYearThruMonthWithDash = 11,
        
        esriTSFYearThruSubSecond = 12,
        
        esriTSFYearThruSecond = 13,
        
        esriTSFYearThruMinute = 14,
        
        esriTSFYearThruHour = 15,
        
        esriTSFYearThruDay = 16,
        
        esriTSFYearThruMonth = 17,
        
        esriTSFYearOnly = 18,
        
        esriTSF_ISOThruSubSecondZ = 19,
        
        esriTSF_ISOThruSubSecond = 20,
        
        esriTSF_ISOThruSecond = 21,
    }
    
    /// <summary>
    /// Values run 0 to 13 in declaration order with esriTimeUnitsUnknown at 0; Quarters, Dekads and
    /// Pentads are appended at 11 to 13 after Centuries, so comparing two values does not compare
    /// unit lengths.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("93E5D6F9-568B-4C30-AE70-037503447808")]
    public enum esriTimeUnits {
        
        esriTimeUnitsUnknown = 0,
        
        esriTimeUnitsMilliseconds = 1,
        
        esriTimeUnitsSeconds = 2,
        
        esriTimeUnitsMinutes = 3,
        
        esriTimeUnitsHours = 4,
        
        esriTimeUnitsDays = 5,
        
        esriTimeUnitsWeeks = 6,
        
        esriTimeUnitsMonths = 7,
        
        esriTimeUnitsYears = 8,
        
        esriTimeUnitsDecades = 9,
        
        esriTimeUnitsCenturies = 10,
        
        esriTimeUnitsQuarters = 11,
        
        esriTimeUnitsDekads = 12,
        
        esriTimeUnitsPentads = 13,
    }
    
    /// <summary>
    /// esriTipStyleSolid is 0 and so the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("E0BBF1A0-4F59-4258-8808-CE0FD0A0EFD3")]
    public enum esriTipStyle {
        
        esriTipStyleSolid = 0,
        
        esriTipStyleTransparent = 1,
    }
    
    /// <summary>
    /// Values start at 1, so a zero value matches neither transport type.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("F4D567B4-5477-4098-AD11-F77B02258FB4")]
    public enum esriTransportType {
        
        esriTransportTypeEmbedded = 1,
        
        esriTransportTypeUrl = 2,
    }
    
    /// <summary>
    /// Values run without gaps from 0 to 18, with esriUnknownUnits at 0 and esriUnitsLast at 18,
    /// one past esriIntNauticalMiles; the Int-prefixed units sit together at 13 to 17 after
    /// esriDecimeters.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("76AB764F-913C-11D1-88E1-00805F1525F4")]
    public enum esriUnits {
        
        esriUnknownUnits = 0,
        
        esriInches = 1,
        
        esriPoints = 2,
        
        esriFeet = 3,
        
        esriYards = 4,
        
        esriMiles = 5,
        
        esriNauticalMiles = 6,
        
        esriMillimeters = 7,
        
        esriCentimeters = 8,
        
        esriMeters = 9,
        
        esriKilometers = 10,
        
        esriDecimalDegrees = 11,
        
        esriDecimeters = 12,
        
        esriIntInches = 13,
        
        esriIntFeet = 14,
        
        esriIntYards = 15,
        
        esriIntMiles = 16,
        
        esriIntNauticalMiles = 17,
        
        esriUnitsLast = 18,
    }
    
    /// <summary>
    /// Three contiguous values, 0 to 2, with esriWRDTPayload as the default.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("40C6D9A1-8700-469A-A0B5-0C63ACFD58AE")]
    public enum esriWebResponseDataType {
        
        esriWRDTPayload = 0,
        
        esriWRDTFileToReturn = 1,
        
        esriWRDTStream = 2,
    }
    
    /// <summary>
    /// Thirty-three consecutive codes from -2147200255 up to -2147200223, each one greater than the
    /// last. They are negative Int32 values, with the high bit set as in COM failure codes, so they
    /// compare directly with an int such as Exception.HResult without an unchecked cast.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("2116EDB7-6FA8-4D0B-800F-3050B5245654")]
    public enum messageSupportError {
        
        MESSAGESUPPORT_E_BAD_REQUEST = -2147200255,
        
        MESSAGESUPPORT_E_UNAUTHORIZED = -2147200254,
        
        MESSAGESUPPORT_E_FORBIDDEN = -2147200253,
        
        MESSAGESUPPORT_E_NOT_FOUND = -2147200252,
        
        MESSAGESUPPORT_E_METHOD_NOT_ALLOWED = -2147200251,
        
        MESSAGESUPPORT_E_PROXY_AUTHENTICATION_REQUIRED = -2147200250,
        
        MESSAGESUPPORT_E_REQUEST_TIMEOUT = -2147200249,
        
        MESSAGESUPPORT_E_INTERNAL_SERVER_ERROR = -2147200248,
        
        MESSAGESUPPORT_E_NOT_IMPLEMENTED = -2147200247,
        
        MESSAGESUPPORT_E_BAD_GATEWAY = -2147200246,
        
        MESSAGESUPPORT_E_SERVICE_NOT_AVAILABLE = -2147200245,
        
        MESSAGESUPPORT_E_UNSUPPORTED_PROTOCOL = -2147200244,
        
        MESSAGESUPPORT_E_URL_MALFORMAT = -2147200243,
        
        MESSAGESUPPORT_E_COULDNT_RESOLVE_PROXY = -2147200242,
        
        MESSAGESUPPORT_E_COULDNT_RESOLVE_HOST = -2147200241,
        
        MESSAGESUPPORT_E_COULDNT_CONNECT = -2147200240,
        
        MESSAGESUPPORT_E_REQUEST_TOLARGE = -2147200239,
        
        MESSAGESUPPORT_E_NO_CONTENT = -2147200238,
        
        MESSAGESUPPORT_E_SSL_CACERT = -2147200237,
        
        MESSAGESUPPORT_E_SSL_CONNECT_ERROR = -2147200236,
        
        MESSAGESUPPORT_E_SSL_PEER_CERTIFICATE = -2147200235,
        
        MESSAGESUPPORT_E_INVALID_GET_FILE = -2147200234,
        
        MESSAGESUPPORT_E_OPERATION_TIMEDOUT = -2147200233,
        
        MESSAGESUPPORT_E_MEM_ALLOC_FAILED = -2147200232,
        
        MESSAGESUPPORT_E_AUTH_TOKEN_FAILURE = -2147200231,
        
        MESSAGESUPPORT_E_AUTH_TOKEN_REQUIRED = -2147200230,
        
        MESSAGESUPPORT_E_GET_TOKEN_FAILED = -2147200229,
        
        MESSAGESUPPORT_E_PROXY_GATEWAY_ERROR = -2147200228,
        
        MESSAGESUPPORT_E_NOT_ACCEPTABLE = -2147200227,
        
        MESSAGESUPPORT_E_NOTFEDERATEDWITHACTIVEPORTAL = -2147200226,
        
        MESSAGESUPPORT_E_CONNECTION_CANCELLED = -2147200225,
        
        MESSAGESUPPORT_E_SLOW_DOWN = -2147200224,
        
        MESSAGESUPPORT_E_UNPROCESSABLE_ENTITY = -2147200223,
    }
    
    /// <summary>
    /// Two consecutive negative codes, -2147219711 and -2147219710, in a range apart from
    /// messageSupportError and xmlSerializeError.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("2E66CB37-79FA-4599-A4DC-842BF50557E5")]
    public enum scriptEngineError {
        
        SCRIPTENGINE_E_CANNOT_COCREATE_VBSCRIPT_CONTROL = -2147219711,
        
        SCRIPTENGINE_E_CANNOT_COCREATE_JSCRIPT_CONTROL = -2147219710,
    }
    
    /// <summary>
    /// Four ints at offsets 0, 4, 8 and 12 make a blittable 16-byte struct in the Win32 RECT field
    /// order; width and height come from subtraction, e.g. left 10 and right 50 give 40. Unlike the
    /// enums and structs above, it carries no GUID attribute.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    public struct tagRECT {
        
        public int left;
        
        public int top;
        
        public int right;
        
        public int bottom;
    }
    
    /// <summary>
    /// Sequential with Pack=8 in the COM STATSTG field order; moving a field changes the offset of
    /// each one after it. The string field makes the struct non-blittable, so the marshaller copies
    /// it instead of pinning it.
    /// </summary>
    [System.Runtime.InteropServices.StructLayout(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct tagSTATSTG {
        
        /// <summary>
        /// LPWStr makes pwcsName cross the boundary as a pointer to a null-terminated UTF-16 string
        /// rather than as inline characters.
        /// </summary>
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.LPWStr)]
        public string pwcsName;
        
        public uint type;
        
        public _ULARGE_INTEGER cbSize;
        
        public _FILETIME mtime;
        
        public _FILETIME ctime;
        
        public _FILETIME atime;
        
        public uint grfMode;
        
        public uint grfLocksSupported;
        
        public System.Guid clsid;
        
        public uint grfStateBits;
        
        public uint reserved;
    }
    
    /// <summary>
    /// Four consecutive negative codes from -2147209115 to -2147209112, apart from the other error
    /// enums in this namespace.
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("744A77F7-4FC8-432A-BA26-581ADA4EAF5A")]
    public enum xmlSerializeError {
        
        XML_SERIALIZE_E_UNKNOWN = -2147209115,
        
        XML_SERIALIZE_E_INVALIDENUMVALUE = -2147209114,
        
        XML_SERIALIZE_E_CONVFAILED = -2147209113,
        
        XML_SERIALIZE_E_CANT_MAP_XMLTYPE_TO_CLASS = -2147209112,
    }
}
