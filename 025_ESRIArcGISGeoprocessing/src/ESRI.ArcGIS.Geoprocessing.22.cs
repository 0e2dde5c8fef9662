/*
 * Declares COM-visible enumerations for geoprocessing server message codes, time intervals, tool
 * kinds, model elements and connections, model diagram layout and drawing options, random number
 * distributions and generators, and web processing server requests and messages. Each enum carries
 * a fixed GuidAttribute, from the System.Runtime.InteropServices import inside the namespace, so
 * COM interop sees the same type identity whatever assembly loads it. The types hold no state and
 * call nothing; their int values are passed through interop as plain integers.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// Server message codes run from 20002 to 20038, but a code's number alone does not say whether
	/// it is an error: success, failure, timing, debug and initialization entries are mixed across
	/// the range.
	/// </summary>
	[Guid("DA2599E5-E2C2-4A90-B0BD-74C29D007AFD")]
	public enum esriGPServerMessageCodeEnum
	{
		esriGPServerMessageCode_InitSucceeded = 20002,
		esriGPServerMessageCode_InitFailed = 20003,
		esriGPServerMessageCode_JobCatalogInitSucceeded = 20004,
		esriGPServerMessageCode_JobCatalogInitFailed = 20005,
		esriGPServerMessageCode_ConstructSucceeded = 20006,
		esriGPServerMessageCode_ConstructFailed = 20007,
		esriGPServerMessageCode_SubmitJobSucceeded = 20008,
		esriGPServerMessageCode_SubmitJobFailed = 20009,
		esriGPServerMessageCode_ExecuteFailed = 20010,
		/// <summary>
		/// The values jump from 20010 to 20013, so 20011 and 20012 cast to this type give unnamed
		/// values, and code must not step through the codes by adding one.
		/// </summary>
		esriGPServerMessageCode_AddCfgFailed = 20013,
		esriGPServerMessageCode_StartCfgFailed = 20014,
		esriGPServerMessageCode_StopCfgFailed = 20015,
		esriGPServerMessageCode_DeleteCfgFailed = 20016,
		esriGPServerMessageCode_JobsDirNotFound = 20017,
		esriGPServerMessageCode_NotLicensed = 20018,
		esriGPServerMessageCode_OutputDirNotFound = 20019,
		esriGPServerMessageCode_CreateDirFailed = 20020,
		esriGPServerMessageCode_TransferDirFailed = 20021,
		/// <summary>
		/// These three timing codes sit between failure codes, so a range check such as "above
		/// 20013 means failure" would misclassify them.
		/// </summary>
		esriGPServerMessageCode_ExecuteTime = 20022,
		esriGPServerMessageCode_LoadTime = 20023,
		esriGPServerMessageCode_SaveTime = 20024,
		esriGPServerMessageCode_Debug = 20025,
		esriGPServerMessageCode_OutputDirNotExist = 20026,
		esriGPServerMessageCode_OutputDirCreateFailed = 20027,
		esriGPServerMessageCode_JobsDirNotExist = 20028,
		esriGPServerMessageCode_JobsDirRenameFailed = 20029,
		esriGPServerMessageCode_OpenGeoprocessingResultFailed = 20030,
		esriGPServerMessageCode_InvalidLayer = 20031,
		esriGPServerMessageCode_CreateMSDFailed = 20032,
		esriGPServerMessageCode_JobsStoreQueueNotFound = 20033,
		esriGPServerMessageCode_InitializedJob = 20034,
		esriGPServerMessageCode_InitializedJobStore = 20035,
		esriGPServerMessageCode_InitializedJobTable = 20036,
		esriGPServerMessageCode_InitializedOutputStore = 20037,
		esriGPServerMessageCode_ServiceIdNotFound = 20038
	}

	/// <summary>
	/// Members from 2 to 12 grow with the length of the interval, but 0 means unlimited and 1 means
	/// none, so ordering intervals by comparing their int values must treat those two first.
	/// </summary>
	[Guid("4B1EB4F3-6473-47AA-9875-AC07A7119136")]
	public enum esriGPTimeIntervalType
	{
		/// <summary>
		/// As the zero member, this is what default(esriGPTimeIntervalType) and an unset field of
		/// this type read as.
		/// </summary>
		esriGPTimeIntervalUnlimited = 0,
		esriGPTimeIntervalNone = 1,
		esriGPTimeInterval1Day = 2,
		esriGPTimeInterval2Days = 3,
		esriGPTimeInterval3Days = 4,
		esriGPTimeInterval4Days = 5,
		esriGPTimeInterval5Days = 6,
		esriGPTimeInterval1Week = 7,
		esriGPTimeInterval2Weeks = 8,
		esriGPTimeInterval3Weeks = 9,
		esriGPTimeInterval1Month = 10,
		esriGPTimeInterval2Months = 11,
		esriGPTimeInterval3Months = 12
	}

	/// <summary>
	/// No member has the value 0, so default(esriGPToolType) or an uninitialized field holds an
	/// unnamed value that matches no case below.
	/// </summary>
	[Guid("5ED445EC-EABE-4C0B-9AD3-87592D896728")]
	public enum esriGPToolType
	{
		esriGPFunctionTool = 1,
		esriGPModelTool = 2,
		esriGPScriptTool = 3,
		esriGPCustomTool = 4,
		esriGPServerTool = 5,
		esriGPPythonScriptTool = 6,
		esriGPTaskTool = 7,
		/// <summary>
		/// These three aliases share the values 1, 2 and 3 with the first three members, so
		/// Enum.ToString and Enum.GetName on those values may return either name, and a switch
		/// cannot list both an alias and its original as separate cases.
		/// </summary>
		esriGPToolTypeFunction = esriGPFunctionTool,
		esriGPToolTypeModel = esriGPModelTool,
		esriGPToolTypeScript = esriGPScriptTool
	}

	/// <summary>
	/// Apart from Any at 0, the connection kinds are numbered 101 to 104, so integer casts from a
	/// zero-based index do not land on them.
	/// </summary>
	[Guid("B320A645-D873-4B1D-92C1-36A40A52CD16")]
	public enum esriMdConnectionType
	{
		esriMdConnectionTypeAny = 0,
		esriMdConnectionTypeParameter = 101,
		esriMdConnectionTypeEnvironment = 102,
		esriMdConnectionTypePrecondition = 103,
		esriMdConnectionTypeFeedback = 104
	}

	[Guid("BED6B71D-443D-4B16-817D-271AE8389A20")]
	public enum esriMdDirection
	{
		esriMdDirectionInput = 0,
		esriMdDirectionOutput = 1
	}

	[Guid("9A3538A1-9F96-4289-A759-A111B2E08FFE")]
	public enum esriMdElementState
	{
		esriMdElementNotValid = 0,
		esriMdElementReadyToRun = 1,
		esriMdElementHasRun = 2
	}

	[Guid("EFB6D64B-3189-4696-BF69-7F5A72D1AAF4")]
	public enum esriMdElementType
	{
		/// <summary>
		/// Element types are grouped by tens: 10 and 11 for the two process kinds, 20 and 21 for
		/// variable and parameter, so a check such as value / 10 == 1 separates the process kinds
		/// from the others.
		/// </summary>
		esriMdReadOnlyProcess = 10,
		esriMdProcess = 11,
		esriMdVariable = 20,
		esriMdParameter = 21
	}

	[Guid("9F65FE76-BDA1-4526-8B6D-2C2F85B8B988")]
	public enum esriMdIterationType
	{
		esriMdIterationTypeFixed = 0,
		esriMdIterationTypeConditional = 1
	}

	[Guid("82858A36-36CA-4E4A-A3E2-E934FE5A003A")]
	public enum esriMdListType
	{
		esriMdListTypeSingle = 0,
		esriMdListTypeList = 1,
		esriMdListTypeSeries = 2
	}

	[Guid("9AEA5C6F-8DF5-47BA-AF66-10C78C31C9BC")]
	public enum esriModelDiagramEdgeStyle
	{
		esriModelDiagramEdgeStyleSolid = 0,
		esriModelDiagramEdgeStyleDash = 1,
		esriModelDiagramEdgeStyleDot = 2,
		esriModelDiagramEdgeStyleDashDot = 3,
		esriModelDiagramEdgeStyleDashDotDash = 4
	}

	/// <summary>
	/// The grid types start at 1, so the zero default of this enum is not a named member.
	/// </summary>
	[Guid("D2AD1C1A-0A7F-45AF-915B-F02E40F9BF50")]
	public enum esriModelDiagramGridType
	{
		esriModelDiagramGridTypeLines = 1,
		esriModelDiagramGridTypePoints = 2
	}

	[Guid("AB9993DB-8321-48A1-8E10-580406CD2451")]
	public enum esriModelDiagramLayoutQuality
	{
		esriModelDiagramLayoutQualityDraft = 0,
		esriModelDiagramLayoutQualityDefault = 1,
		esriModelDiagramLayoutQualityProof = 2
	}

	/// <summary>
	/// Horizontal and vertical alignment share values: Left and Top are both 1, Right and Bottom
	/// both 2, and Center is 0 for either axis.
	/// </summary>
	[Guid("D37AFC41-1538-4819-9136-2655CB2A2EE5")]
	public enum esriModelDiagramLevelAlignment
	{
		esriModelDiagramLevelAlignmentCenter = 0,
		esriModelDiagramLevelAlignmentLeft = 1,
		esriModelDiagramLevelAlignmentRight = 2,
		/// <summary>
		/// Because Top equals Left and Bottom equals Right, a switch with both labels fails to
		/// compile with a duplicate case, and ToString on 1 or 2 may print either name; which axis
		/// is meant has to come from elsewhere.
		/// </summary>
		esriModelDiagramLevelAlignmentTop = 1,
		esriModelDiagramLevelAlignmentBottom = 2
	}

	[Guid("B0FF92CA-44F3-4550-A62E-38856AC1120B")]
	public enum esriModelDiagramLevelConstraint
	{
		esriModelDiagramLevelConstraintNone = 0,
		esriModelDiagramLevelConstraintTowardsInput = 1,
		esriModelDiagramLevelConstraintTowardsOutput = 2
	}

	[Guid("EF9B173D-C30A-43DD-B149-C8CBD7BE71C0")]
	public enum esriModelDiagramLevelOrientation
	{
		esriModelDiagramLevelOrientationLeftToRight = 0,
		esriModelDiagramLevelOrientationBottomToTop = 1,
		esriModelDiagramLevelOrientationRightToLeft = 2,
		esriModelDiagramLevelOrientationTopToBottom = 3
	}

	[Guid("36155BE3-395D-48B0-80F4-05CA3500ED90")]
	public enum esriModelDiagramNodeShape
	{
		esriModelDiagramNodeShapeRectangle = 0,
		esriModelDiagramNodeShapeRoundedRectangle = 1,
		esriModelDiagramNodeShapeEllipse = 2,
		esriModelDiagramNodeShapePentagon = 3,
		esriModelDiagramNodeShapeHexagon1 = 4,
		esriModelDiagramNodeShapeHexagon2 = 5,
		esriModelDiagramNodeShapeOctagon = 6,
		esriModelDiagramNodeShapeTriangle = 7,
		esriModelDiagramNodeShapeTriangleDown = 8,
		esriModelDiagramNodeShapeTriangleLeft = 9,
		esriModelDiagramNodeShapeTriangleRight = 10,
		esriModelDiagramNodeShapeDiamond = 11,
		esriModelDiagramNodeShapeParallelogram = 12,
		esriModelDiagramNodeShapeStar = 13,
		esriModelDiagramNodeShapeCross = 14
	}

	[Guid("0F8A8625-4B1B-485D-8077-57232A83D38D")]
	public enum esriModelDiagramNodeType
	{
		esriModelDiagramNodeTypeDataset = 0,
		esriModelDiagramNodeTypeConstant = 1,
		esriModelDiagramNodeTypeDerivedDataset = 2,
		esriModelDiagramNodeTypeDerivedConstant = 3,
		esriModelDiagramNodeTypeTool = 4,
		esriModelDiagramNodeTypeLabel = 5,
		esriModelDiagramNodeTypeIterator = 6,
		esriModelDiagramNodeTypeStop = 7,
		esriModelDiagramNodeTypeLogical = 8,
		esriModelDiagramNodeTypeUtility = 9,
		esriModelDiagramNodeTypeList = 10
	}

	/// <summary>
	/// Holds a single member at 0, so every default value of this type equals
	/// esriDataStoreCatalogLayer.
	/// </summary>
	[Guid("08552B48-669C-4109-88A4-022412C29585")]
	public enum esriPortalItemType
	{
		esriDataStoreCatalogLayer = 0
	}

	[Guid("2EF71D1F-18FE-46C9-BDAF-EDD8536CB687")]
	public enum esriRandomDistributionType
	{
		/// <summary>
		/// None takes 0, so an unset distribution field reads as no distribution rather than as a
		/// real distribution kind.
		/// </summary>
		esriRandDistributionNone = 0,
		esriRandDistributionUniform = 1,
		esriRandDistributionUniformInteger = 2,
		esriRandDistributionNormal = 3,
		esriRandDistributionExponential = 4,
		esriRandDistributionPoisson = 5,
		esriRandDistributionGamma = 6,
		esriRandDistributionBinomial = 7,
		esriRandDistributionGeometric = 8,
		esriRandDistributionNegativeBinomial = 9
	}

	[Guid("2C16A4EB-2F34-42E9-99DC-555ECBA9998F")]
	public enum esriRandomNumberGeneratorType
	{
		/// <summary>
		/// The three generator kinds are numbered 0 to 2, with the standard C runtime generator as
		/// the zero default.
		/// </summary>
		esriRNGStandardCRand = 0,
		esriRNGAlgorithmACM599 = 1,
		esriRNGMersenneTwister = 2
	}

	[Guid("7E63DED4-253B-427C-A041-A5F06F141466")]
	public enum esriRasterDistributionEnum
	{
		/// <summary>
		/// The invalid member takes 0, so a zeroed or unset raster distribution value reads as
		/// invalid instead of as one of the four kinds at 1 to 4.
		/// </summary>
		esriRasterInvalidDistribution = 0,
		esriRasterIntegerConstant = 1,
		esriRasterFloatConstant = 2,
		esriRasterNormalDistribution = 3,
		esriRasterRandomDistribution = 4
	}

	[Guid("06FF9E47-10DD-4AD3-80AB-95FAC7219589")]
	public enum esriWPSHttpVerb
	{
		/// <summary>
		/// Get is 0, so an unset verb field of this type reads as Get.
		/// </summary>
		esriWPSGet = 0,
		esriWPSPost = 1
	}

	/// <summary>
	/// Web processing server message codes run without gaps from 92000 to 92026, so any int in that
	/// range casts to a named member and a range check covers the whole set.
	/// </summary>
	[Guid("83FFBF57-C094-4DC1-AE8A-43A86F2985F2")]
	public enum esriWPSServerMessageCodeEnum
	{
		esriWPSServerMessageCode_SkippedDataset = 92000,
		esriWPSServerMessageCode_FailedToGenerateTransactionResponse = 92001,
		esriWPSServerMessageCode_FailedToDeleteLock = 92002,
		esriWPSServerMessageCode_FailedToDeleteOutstandingTransactionVersions = 92003,
		esriWPSServerMessageCode_NotLicensed = 92004,
		esriWPSServerMessageCode_GetRequest = 92005,
		esriWPSServerMessageCode_PostRequest = 92006,
		esriWPSServerMessageCode_WPSExceptionReport = 92007,
		esriWPSServerMessageCode_Debug = 92008,
		esriWPSServerMessageCode_FailedToReleaseLocks = 92009,
		esriWPSServerMessageCode_ConstructStart = 92010,
		esriWPSServerMessageCode_ErrorInvalidAppSchemaNamespace = 92011,
		esriWPSServerMessageCode_ErrorInvalidAppSchemaPrefix = 92012,
		esriWPSServerMessageCode_ErrorInvalidDefaultLockExpiration = 92013,
		esriWPSServerMessageCode_ErrorPublishedWorkspaceIsntVersioned = 92014,
		esriWPSServerMessageCode_ConstructEnded = 92015,
		esriWPSServerMessageCode_ErrorInvalid10AxisOrder = 92016,
		esriWPSServerMessageCode_ErrorInvalid11AxisOrder = 92017,
		esriWPSServerMessageCode_ErrorInvalidUseSRSNameFormat = 92018,
		esriWPSServerMessageCode_FailedToReconcileAgainstSelf = 92019,
		esriWPSServerMessageCode_FailedToStopEditing = 92020,
		esriWPSServerMessageCode_ServerTooBusyToProcessTransaction = 92021,
		esriWPSServerMessageCode_FailedToImportTransactionChanges = 92022,
		esriWPSServerMessageCode_FailedCreatingTransactionResponse = 92023,
		esriWPSServerMessageCode_TransactionFailedStoppingEditOperation = 92024,
		esriWPSServerMessageCode_FailedToStartEditing = 92025,
		esriWPSServerMessageCode_ConflictDetected = 92026
	}
}
