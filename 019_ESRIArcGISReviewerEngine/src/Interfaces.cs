/*
 * Declares the enumerations whose members name fixed integer codes: error kinds, execution
 * contexts, resource kinds, life-cycle statuses, sampling methods and option choices. Every member
 * gets an explicit value, so a member's number does not depend on where it is declared, and
 * reordering lines changes nothing. Every enum except reviewerTableSelection carries a
 * GuidAttribute, which gives the type a pinned identity for COM interop. Some enums use
 * power-of-two values that can be combined bitwise, some count in plain sequences, and one defines
 * alias names that share values with other members.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.ReviewerEngine
{
	#region Reviewer v2 Enums
	/// <summary>
	/// The GUID pins this type's COM identity, so changing it breaks any interop consumer that
	/// matches the type by GUID. Members are grouped in numeric blocks, but the variants of one
	/// measure are not always contiguous. For example, the vertex-count checks sit at 215–220, with
	/// InRange at 252/253 and OutRange at 369/370. A range test such as value &gt;= 215 &amp;&amp;
	/// value &lt;= 220 therefore misses some vertex-count members. The default value of a field of
	/// this type is 0, which is reviewerETPointIntersectsPoint.
	/// </summary>
	[Guid("22FCE6B8-4E14-4A4A-AC60-4C590D22F18C")]
	public enum reviewerErrorType 
	{
		/// <summary>
		/// Relational members 0–75 step through source geometry (Point, Multipoint, Polyline,
		/// Polygon) against target geometry in that order, four targets per source where all four
		/// exist. The N-prefixed block at 288–362 repeats these names in the same order.
		/// </summary>
		reviewerETPointIntersectsPoint = 0,
		reviewerETPointIntersectsMultipoint = 1,
		reviewerETPointIntersectsPolyline = 2,
		reviewerETPointIntersectsPolygon = 3,
		reviewerETMultipointIntersectsPoint = 4,
		reviewerETMultipointIntersectsMultipoint = 5,
		reviewerETMultipointIntersectsPolyline = 6,
		reviewerETMultipointIntersectsPolygon = 7,
		reviewerETPolylineIntersectsPoint = 8,
		reviewerETPolylineIntersectsMultipoint = 9,
		reviewerETPolylineIntersectsPolyline = 10,
		reviewerETPolylineIntersectsPolygon = 11,
		reviewerETPolygonIntersectsPoint = 12,
		reviewerETPolygonIntersectsMultipoint = 13,
		/// <summary>
		/// No member is assigned 14, so this entry jumps from 13 to 15. Casting 14 to the type
		/// gives an unnamed value, for which Enum.IsDefined returns false and ToString prints "14".
		/// Because of this jump, the matching N-prefixed member is 302, not 303. The distance
		/// between a name and its N twin is 288 below this point and 287 from here on.
		/// </summary>
		reviewerETPolygonIntersectsPolyline = 15,
		reviewerETPolygonIntersectsPolygon = 16,
		reviewerETPointEnvelopeIntersectsPoint = 17,
		reviewerETPointEnvelopeIntersectsMultipoint = 18,
		reviewerETPointEnvelopeIntersectsPolyline = 19,
		reviewerETPointEnvelopeIntersectsPolygon = 20,
		reviewerETMultipointEnvelopeIntersectsPoint = 21,
		reviewerETMultipointEnvelopeIntersectsMultipoint = 22,
		reviewerETMultipointEnvelopeIntersectsPolyline = 23,
		reviewerETMultipointEnvelopeIntersectsPolygon = 24,
		reviewerETPolylineEnvelopeIntersectsPoint = 25,
		reviewerETPolylineEnvelopeIntersectsMultipoint = 26,
		reviewerETPolylineEnvelopeIntersectsPolyline = 27,
		reviewerETPolylineEnvelopeIntersectsPolygon = 28,
		reviewerETPolygonEnvelopeIntersectsPoint = 29,
		reviewerETPolygonEnvelopeIntersectsMultipoint = 30,
		reviewerETPolygonEnvelopeIntersectsPolyline = 31,
		reviewerETPolygonEnvelopeIntersectsPolygon = 32,
		reviewerETPointTouchesPolyline = 33,
		reviewerETPointTouchesPolygon = 34,
		reviewerETMultipointTouchesPolyline = 35,
		reviewerETMultipointTouchesPolygon = 36,
		reviewerETPolylineTouchesPoint = 37,
		reviewerETPolylineTouchesMultipoint = 38,
		reviewerETPolylineTouchesPolyline = 39,
		reviewerETPolylineTouchesPolygon = 40,
		reviewerETPolygonTouchesPoint = 41,
		reviewerETPolygonTouchesMultipoint = 42,
		reviewerETPolygonTouchesPolyline = 43,
		reviewerETPolygonTouchesPolygon = 44,
		reviewerETMultipointOverlapsMultipoint = 45,
		reviewerETPolylineOverlapsPolyline = 46,
		reviewerETPolygonOverlapsPolygon = 47,
		reviewerETMultipointCrossesPolyline = 48,
		reviewerETMultipointCrossesPolygon = 49,
		reviewerETPolylineCrossesMultipoint = 50,
		reviewerETPolylineCrossesPolyline = 51,
		reviewerETPolylineCrossesPolygon = 52,
		reviewerETPolygonCrossesMultipoint = 53,
		reviewerETPolygonCrossesPolyline = 54,
		reviewerETPointWithinPoint = 55,
		reviewerETPointWithinMultipoint = 56,
		reviewerETPointWithinPolyline = 57,
		reviewerETPointWithinPolygon = 58,
		reviewerETMultipointWithinPoint = 59,
		reviewerETMultipointWithinMultipoint = 60,
		reviewerETMultipointWithinPolyline = 61,
		reviewerETMultipointWithinPolygon = 62,
		reviewerETPolylineWithinPolyline = 63,
		reviewerETPolylineWithinPolygon = 64,
		reviewerETPolygonWithinPolygon = 65,
		reviewerETPointContainsPoint = 66,
		reviewerETMultipointContainsPoint = 67,
		reviewerETMultipointContainsMultipoint = 68,
		reviewerETPolylineContainsPoint = 69,
		reviewerETPolylineContainsMultipoint = 70,
		reviewerETPolylineContainsPolyline = 71,
		reviewerETPolygonContainsPoint = 72,
		reviewerETPolygonContainsMultipoint = 73,
		reviewerETPolygonContainsPolyline = 74,
		reviewerETPolygonContainsPolygon = 75,
		reviewerETPointUserDefRelPoint = 76,
		reviewerETPointUserDefRelMultipoint = 77,
		reviewerETPointUserDefRelPolyline = 78,
		reviewerETPointUserDefRelPolygon = 79,
		reviewerETMultipointUserDefRelPoint = 80,
		reviewerETMultipointUserDefRelMultipoint = 81,
		reviewerETMultipointUserDefRelPolyline = 82,
		reviewerETMultipointUserDefRelPolygon = 83,
		reviewerETPolylineUserDefRelPoint = 84,
		reviewerETPolylineUserDefRelMultipoint = 85,
		reviewerETPolylineUserDefRelPolyline = 86,
		reviewerETPolylineUserDefRelPolygon = 87,
		reviewerETPolygonUserDefRelPoint = 88,
		reviewerETPolygonUserDefRelMultipoint = 89,
		reviewerETPolygonUserDefRelPolyline = 90,
		reviewerETPolygonUserDefRelPolygon = 91,
		/// <summary>
		/// From here through 161, seven measures each take a block of ten: PolygonArea 92,
		/// RingsArea 102, PartArea 112, PolygonPer 122, RingsPer 132, PartPer 142 and SegPer 152.
		/// Each block uses the same suffix order: Min, MinEq, Max, MaxEq, InRange, InRangeEq,
		/// OutRange, OutRangeEq, NotEqual, Equal. A member's offset in its block gives the suffix;
		/// for example, 116 − 112 = 4 is InRange in the PartArea block.
		/// </summary>
		reviewerETPolygonAreaMin = 92,
		reviewerETPolygonAreaMinEq = 93,
		reviewerETPolygonAreaMax = 94,
		reviewerETPolygonAreaMaxEq = 95,
		reviewerETPolygonAreaInRange = 96,
		reviewerETPolygonAreaInRangeEq = 97,
		reviewerETPolygonAreaOutRange = 98,
		reviewerETPolygonAreaOutRangeEq = 99,
		reviewerETPolygonAreaNotEqual = 100,
		reviewerETPolygonAreaEqual = 101,
		reviewerETRingsAreaMin = 102,
		reviewerETRingsAreaMinEq = 103,
		reviewerETRingsAreaMax = 104,
		reviewerETRingsAreaMaxEq = 105,
		reviewerETRingsAreaInRange = 106,
		reviewerETRingsAreaInRangeEq = 107,
		reviewerETRingsAreaOutRange = 108,
		reviewerETRingsAreaOutRangeEq = 109,
		reviewerETRingsAreaNotEqual = 110,
		reviewerETRingsAreaEqual = 111,
		reviewerETPartAreaMin = 112,
		reviewerETPartAreaMinEq = 113,
		reviewerETPartAreaMax = 114,
		reviewerETPartAreaMaxEq = 115,
		reviewerETPartAreaInRange = 116,
		reviewerETPartAreaInRangeEq = 117,
		reviewerETPartAreaOutRange = 118,
		reviewerETPartAreaOutRangeEq = 119,
		reviewerETPartAreaNotEqual = 120,
		reviewerETPartAreaEqual = 121,
		reviewerETPolygonPerMin = 122,
		reviewerETPolygonPerMinEq = 123,
		reviewerETPolygonPerMax = 124,
		reviewerETPolygonPerMaxEq = 125,
		reviewerETPolygonPerInRange = 126,
		reviewerETPolygonPerInRangeEq = 127,
		reviewerETPolygonPerOutRange = 128,
		reviewerETPolygonPerOutRangeEq = 129,
		reviewerETPolygonPerNotEqual = 130,
		reviewerETPolygonPerEqual = 131,
		reviewerETRingsPerMin = 132,
		reviewerETRingsPerMinEq = 133,
		reviewerETRingsPerMax = 134,
		reviewerETRingsPerMaxEq = 135,
		reviewerETRingsPerInRange = 136,
		reviewerETRingsPerInRangeEq = 137,
		reviewerETRingsPerOutRange = 138,
		reviewerETRingsPerOutRangeEq = 139,
		reviewerETRingsPerNotEqual = 140,
		reviewerETRingsPerEqual = 141,
		reviewerETPartPerMin = 142,
		reviewerETPartPerMinEq = 143,
		reviewerETPartPerMax = 144,
		reviewerETPartPerMaxEq = 145,
		reviewerETPartPerInRange = 146,
		reviewerETPartPerInRangeEq = 147,
		reviewerETPartPerOutRange = 148,
		reviewerETPartPerOutRangeEq = 149,
		reviewerETPartPerNotEqual = 150,
		reviewerETPartPerEqual = 151,
		reviewerETSegPerMin = 152,
		reviewerETSegPerMinEq = 153,
		reviewerETSegPerMax = 154,
		reviewerETSegPerMaxEq = 155,
		reviewerETSegPerInRange = 156,
		reviewerETSegPerInRangeEq = 157,
		reviewerETSegPerOutRange = 158,
		reviewerETSegPerOutRangeEq = 159,
		reviewerETSegPerNotEqual = 160,
		reviewerETSegPerEqual = 161,
		/// <summary>
		/// The invalid-geometry members fill 162–165. The line, part and segment length checks
		/// follow in three blocks of five (166, 171, 176), each in the order OverMax, UnderMin,
		/// EqualExcluded, NotEqual, InRange.
		/// </summary>
		reviewerETInvalidGeometryEmpty = 162,
		reviewerETInvalidGeometryNothing = 163,
		reviewerETInvalidGeometryEnvelopeEmpty = 164,
		reviewerETInvalidGeometryNotSimple = 165,
		reviewerETLineLengthOverMax = 166,
		reviewerETLineLengthUnderMin = 167,
		reviewerETLineLengthEqualExcluded = 168,
		reviewerETLineLengthNotEqual = 169,
		reviewerETLineLengthInRange = 170,
		reviewerETLinePartLengthOverMax = 171,
		reviewerETLinePartLengthUnderMin = 172,
		reviewerETLinePartLengthEqualExcluded = 173,
		reviewerETLinePartLengthNotEqual = 174,
		reviewerETLinePartLengthInRange = 175,
		reviewerETLineSegmentLengthOverMax = 176,
		reviewerETLineSegmentLengthUnderMin = 177,
		reviewerETLineSegmentLengthEqualExcluded = 178,
		reviewerETLineSegmentLengthNotEqual = 179,
		reviewerETLineSegmentLengthInRange = 180,
		reviewerETDuplicateVertex = 181,
		reviewerETSliverPolygon = 182,
		reviewerETValidVertexCount = 183,
		reviewerETMultipartPolyline = 184,
		reviewerETLinePolylineClosesSelf = 185,
		reviewerETSegmentNonLinear = 186,
		reviewerETPolygonRingNotClosed = 187,
		reviewerETMultipartPolygon = 188,
		/// <summary>
		/// The extent, Z, vertex-count and part-count checks use six-member blocks in the order
		/// UnderMin, UnderMinEq, OverMax, OverMaxEq, Equal, NotEqual: ExtentX 189, ExtentY 195, Z
		/// 208, VertexCount 215, PartCount 221. Their InRange pairs start at 240 and step by four.
		/// Their OutRange pairs appear later, at 369–378.
		/// </summary>
		reviewerETExtentXUnderMin = 189,
		reviewerETExtentXUnderMinEq = 190,
		reviewerETExtentXOverMax = 191,
		reviewerETExtentXOverMaxEq = 192,
		reviewerETExtentXEqual = 193,
		reviewerETExtentXNotEqual = 194,
		reviewerETExtentYUnderMin = 195,
		reviewerETExtentYUnderMinEq = 196,
		reviewerETExtentYOverMax = 197,
		reviewerETExtentYOverMaxEq = 198,
		reviewerETExtentYEqual = 199,
		reviewerETExtentYNotEqual = 200,
		reviewerETRelationshipInvalid = 201,
		reviewerETDomainInvalid = 202,
		reviewerETConnectionsInvalid = 203,
		reviewerETSubtypeInvalid = 204,
		reviewerETCNTSQLError = 205,
		reviewerETCNTSQLWarning = 206,
		reviewerETCutback = 207,
		reviewerETZUnderMin = 208,
		reviewerETZUnderMinEq = 209,
		reviewerETZOverMax = 210,
		reviewerETZOverMaxEq = 211,
		reviewerETZEqual = 212,
		reviewerETZNotEqual = 213,
		reviewerETAdjacentVertexZChange = 214,
		reviewerETVertexCountUnderMin = 215,
		reviewerETVertexCountUnderMinEq = 216,
		reviewerETVertexCountOverMax = 217,
		reviewerETVertexCountOverMaxEq = 218,
		reviewerETVertexCountEqual = 219,
		reviewerETVertexCountNotEqual = 220,
		reviewerETPartCountUnderMin = 221,
		reviewerETPartCountUnderMinEq = 222,
		reviewerETPartCountOverMax = 223,
		reviewerETPartCountOverMaxEq = 224,
		reviewerETPartCountEqual = 225,
		reviewerETPartCountNotEqual = 226,
		reviewerETUnnecessaryPolygonBoundaries = 227,
		reviewerETExecuteSQL = 228,
		reviewerETChangeSlopeDirection = 229,
		reviewerETDifferentZatIntersect = 230,
		reviewerETInvalidHoleFeature = 231,
		reviewerETUnnecessaryNodes = 232,
		reviewerETDangle = 233,
		reviewerETInvalidSlopeDirection = 234,
		reviewerETDuplicateGeometry = 235,
		reviewerETDuplicateGeometryAndAttribution = 236,
		/// <summary>
		/// These InRange pairs sit four apart (240, 244, 248, 252, 256). The values in between,
		/// such as 242–243 and 246–247, belong to no member, so those integers never map to a name.
		/// </summary>
		reviewerETExtentXInRange = 240,
		reviewerETExtentXInRangeEq = 241,
		reviewerETExtentYInRange = 244,
		reviewerETExtentYInRangeEq = 245,
		reviewerETZInRange = 248,
		reviewerETZInRangeEq = 249,
		reviewerETVertexCountInRange = 252,
		reviewerETVertexCountInRangeEq = 253,
		reviewerETPartCountInRange = 256,
		reviewerETPartCountInRangeEq = 257,
		reviewerETSliverBetweenPolylines = 260,
		reviewerETSliverBetweenPolylineAndPolygon = 261,
		reviewerETSliverBetweenPolygons = 262,
		reviewerETGapBetweenPolylineAndPolygon = 263,
		reviewerETGapBetweenPolygons = 264,
		reviewerIntersectOnGeo = 265,
		reviewerETOrphan = 266,
		reviewerETIntersectionCountUnderMin = 267,
		reviewerETIntersectionCountUnderMinEq = 268,
		reviewerETIntersectionCountOverMax = 269,
		reviewerETIntersectionCountOverMaxEq = 270,
		reviewerETIntersectionCountEqual = 271,
		reviewerETIntersectionCountNotEqual = 272,
		reviewerETIntersectionCountInRange = 273,
		reviewerETIntersectionCountInRangeEq = 274,
		reviewerETAttributesCompare = 275,
		reviewerETAttributesCompareAndAreSame = 276,
		reviewerETIDFieldValueNotUnique = 277,
		reviewerETDatabaseTopologyError = 278,
		reviewerETRelNullOriginKey = 279,
		reviewerETRelNullDestKey = 280,
		reviewerETRelOrphanOriginKey = 281,
		reviewerETRelOrphanDestKey = 282,
		reviewerETRelCardNoDest = 283,
		reviewerETRelCardTooManyDest = 284,
		reviewerETRelCardTooManyOrigin = 285,
		reviewerETRelCardNoOrigin = 286,
		reviewerETExtentBothXYInError = 287,
		/// <summary>
		/// The N-prefixed relational block pairs with the 0–75 block by name, not by a fixed
		/// offset. NPointIntersectsPoint is 288 against 0, while NPolygonIntersectsPolygon is 303
		/// against 16. Look up the twin by name rather than adding a constant.
		/// </summary>
		reviewerETNPointIntersectsPoint = 288,
		reviewerETNPointIntersectsMultipoint = 289,
		reviewerETNPointIntersectsPolyline = 290,
		reviewerETNPointIntersectsPolygon = 291,
		reviewerETNMultipointIntersectsPoint = 292,
		reviewerETNMultipointIntersectsMultipoint = 293,
		reviewerETNMultipointIntersectsPolyline = 294,
		reviewerETNMultipointIntersectsPolygon = 295,
		reviewerETNPolylineIntersectsPoint = 296,
		reviewerETNPolylineIntersectsMultipoint = 297,
		reviewerETNPolylineIntersectsPolyline = 298,
		reviewerETNPolylineIntersectsPolygon = 299,
		reviewerETNPolygonIntersectsPoint = 300,
		reviewerETNPolygonIntersectsMultipoint = 301,
		reviewerETNPolygonIntersectsPolyline = 302,
		reviewerETNPolygonIntersectsPolygon = 303,
		reviewerETNPointEnvelopeIntersectsPoint = 304,
		reviewerETNPointEnvelopeIntersectsMultipoint = 305,
		reviewerETNPointEnvelopeIntersectsPolyline = 306,
		reviewerETNPointEnvelopeIntersectsPolygon = 307,
		reviewerETNMultipointEnvelopeIntersectsPoint = 308,
		reviewerETNMultipointEnvelopeIntersectsMultipoint = 309,
		reviewerETNMultipointEnvelopeIntersectsPolyline = 310,
		reviewerETNMultipointEnvelopeIntersectsPolygon = 311,
		reviewerETNPolylineEnvelopeIntersectsPoint = 312,
		reviewerETNPolylineEnvelopeIntersectsMultipoint = 313,
		reviewerETNPolylineEnvelopeIntersectsPolyline = 314,
		reviewerETNPolylineEnvelopeIntersectsPolygon = 315,
		reviewerETNPolygonEnvelopeIntersectsPoint = 316,
		reviewerETNPolygonEnvelopeIntersectsMultipoint = 317,
		reviewerETNPolygonEnvelopeIntersectsPolyline = 318,
		reviewerETNPolygonEnvelopeIntersectsPolygon = 319,
		reviewerETNPointTouchesPolyline = 320,
		reviewerETNPointTouchesPolygon = 321,
		reviewerETNMultipointTouchesPolyline = 322,
		reviewerETNMultipointTouchesPolygon = 323,
		reviewerETNPolylineTouchesPoint = 324,
		reviewerETNPolylineTouchesMultipoint = 325,
		reviewerETNPolylineTouchesPolyline = 326,
		reviewerETNPolylineTouchesPolygon = 327,
		reviewerETNPolygonTouchesPoint = 328,
		reviewerETNPolygonTouchesMultipoint = 329,
		reviewerETNPolygonTouchesPolyline = 330,
		reviewerETNPolygonTouchesPolygon = 331,
		reviewerETNMultipointOverlapsMultipoint = 332,
		reviewerETNPolylineOverlapsPolyline = 333,
		reviewerETNPolygonOverlapsPolygon = 334,
		reviewerETNMultipointCrossesPolyline = 335,
		reviewerETNMultipointCrossesPolygon = 336,
		reviewerETNPolylineCrossesMultipoint = 337,
		reviewerETNPolylineCrossesPolyline = 338,
		reviewerETNPolylineCrossesPolygon = 339,
		reviewerETNPolygonCrossesMultipoint = 340,
		reviewerETNPolygonCrossesPolyline = 341,
		reviewerETNPointWithinPoint = 342,
		reviewerETNPointWithinMultipoint = 343,
		reviewerETNPointWithinPolyline = 344,
		reviewerETNPointWithinPolygon = 345,
		reviewerETNMultipointWithinPoint = 346,
		reviewerETNMultipointWithinMultipoint = 347,
		reviewerETNMultipointWithinPolyline = 348,
		reviewerETNMultipointWithinPolygon = 349,
		reviewerETNPolylineWithinPolyline = 350,
		reviewerETNPolylineWithinPolygon = 351,
		reviewerETNPolygonWithinPolygon = 352,
		reviewerETNPointContainsPoint = 353,
		reviewerETNMultipointContainsPoint = 354,
		reviewerETNMultipointContainsMultipoint = 355,
		reviewerETNPolylineContainsPoint = 356,
		reviewerETNPolylineContainsMultipoint = 357,
		reviewerETNPolylineContainsPolyline = 358,
		reviewerETNPolygonContainsPoint = 359,
		reviewerETNPolygonContainsMultipoint = 360,
		reviewerETNPolygonContainsPolyline = 361,
		reviewerETNPolygonContainsPolygon = 362,
		// unused 363
		reviewerETPolygonHasHole = 364,
		reviewerETLineLengthOutsideRange = 365,
		reviewerETPathLengthOutsideRange = 366,
		reviewerETSegmentLengthOutsideRange = 367,
		reviewerETRegularExpressionError = 368,
		/// <summary>
		/// These two members are declared here but take 237 and 238, which fill the gap between 236
		/// and 240 near the other intersection-count members at 267–274. Because each value is
		/// explicit, their position in the source has no effect on their numbers. Iterating
		/// Enum.GetValues returns members sorted by value, not in declaration order, so these two
		/// come before 240.
		/// </summary>
		reviewerETIntersectionCountOutRange = 237,
		reviewerETIntersectionCountOutRangeEq = 238,
		/// <summary>
		/// The OutRange variants for vertex count, Z, part count, ExtentX and ExtentY run in pairs
		/// from 369 to 378. The relationship-rule members then take 379–383.
		/// </summary>
		reviewerETVertexCountOutRange = 369,
		reviewerETVertexCountOutRangeEq = 370,
		reviewerETZOutRange = 371,
		reviewerETZOutRangeEq = 372,
		reviewerETPartCountOutRange = 373,
		reviewerETPartCountOutRangeEq = 374,
		reviewerETExtentXOutRange = 375,
		reviewerETExtentXOutRangeEq = 376,
		reviewerETExtentYOutRange = 377,
		reviewerETExtentYOutRangeEq = 378,
		reviewerETRelRuleMayNotRelate = 379,
		reviewerETRelRuleTooManyOrigin = 380,
		reviewerETRelRuleTooManyDest = 381,
		reviewerETRelRuleTooFewOrigin = 382,
		reviewerETRelRuleTooFewDest = 383,
		/// <summary>
		/// From 500 upward, members are grouped by hundreds and tens. Change records use 501–505,
		/// network connectivity 701–706, sampling 750–753, valency 760–762, metadata 770–777, the
		/// trend checks 800–805, route events 899–907, and notepad and user-defined codes 994–999.
		/// </summary>
		reviewerETGenericAero = 500,
		reviewerETChangeAdd = 501,
		reviewerETChangeDelete = 502,
		reviewerETChangeGeoMod = 503,
		reviewerETChangeAttMod = 504,
		reviewerETChangeGeoAndAttMod = 505,
		reviewerETUnionedFeatureNotRectangular = 600,
		reviewerETLineworkDoesNotSupport = 601,
		reviewerETDepthContourIntersects = 602,
		reviewerETEdgeJuncConnectivity = 701,
		reviewerETEdgeEdgeConnectivity = 702,
		reviewerETSimpleEdgeJuncCardinality = 703,
		reviewerETJuncEdgeCardinality = 704,
		reviewerETComplexEdgeJuncCardinality = 705,
		reviewerETJuncEdgeConnectivity = 706,
		reviewerETSampleRecordNumber = 750,
		reviewerETSampleRecordPercent = 751,
		reviewerETSampleRecordCalculate = 752,
		reviewerETSampleRecordGrid = 753,
		reviewerETValencyPointLineError = 760,
		reviewerETValencyLineLineError = 761,
		reviewerETValencyMissingPointError = 762,
		reviewerETWriteGPResultsError = 766,
		reviewerETMetadataIsNull = 770,
		reviewerETMetadataInvalidDate = 771,
		reviewerETMetadataInvalidUSZipCode = 772,
		reviewerETMetadataInvalidEmail = 773,
		reviewerETMetadataInvalidUSPhone = 774,
		reviewerETMetadataMissing = 775,
		reviewerETMetadataInvalidSchema = 776,
		reviewerETMetadataCustom = 777,
		reviewerETNaNValue = 800,
		reviewerETIllegalSlopeTrends = 801,
		reviewerETNonMonotonicFeature = 802,
		reviewerETLevel = 803,
		reviewerETIncreasing = 804,
		reviewerETDecreasing = 805,
		reviewerETEventHasNoAssociatedRoute = 899,
		reviewerETEventFromLessThanRouteMinMeasure = 900,
		reviewerETEventFromGreaterThanRouteMaxMeasure = 901,
		reviewerETEventToLessThanRouteMinMeasure = 902,
		reviewerETEventToGreaterThanRouteMaxMeasure = 903,
		reviewerETEventHasNoAssociatedTemporaryRoute = 904,
		reviewerETEventsHaveOverlap = 905,
		reviewerETEventsHaveGap = 906,
		reviewerETEventOnEvent = 907,
		reviewerETUserDefinedNoDupes = 994,
		reviewerETMultipointNotepad = 995,
		reviewerETPolylineNotepad = 996,
		reviewerETPolygonNotepad = 997,
		reviewerETUserDefined = 998,
		/// <summary>
		/// 999 is the largest value in the type, so any code above it, and any unlisted code below
		/// it, casts to an unnamed value.
		/// </summary>
		reviewerETUnspecified = 999
	}

	/// <summary>
	/// Values start at 1, so default(reviewerEventCheckType), for example in an uninitialized
	/// field, is 0 and matches no member.
	/// </summary>
	[Guid("8B01EF0A-2E8C-4E9B-B7EC-2A5CBB9ED78F")]
	public enum reviewerEventCheckType 
	{
		reviewerCETPoint = 1,
		reviewerCETLine = 2,
		reviewerCETObject = 3
	}

	/// <summary>
	/// Values 0–3 are sequential. The zero member reviewerECDesktop is what an uninitialized field
	/// of this type holds. The trailing comma after the last member is allowed by C# and has no
	/// effect.
	/// </summary>
	[Guid("A00F6890-B45F-43ED-B17B-0B352ED6379C")]
	public enum reviewerExecutionContext 
	{
		reviewerECDesktop = 0,
		reviewerECEngine = 1,
		reviewerECServer = 2,
		reviewerECDesktopPro = 3,
	}

	/// <summary>
	/// Apart from reviewerFSNone = 0, each value is a distinct power of two, so members can be
	/// OR-ed together and tested with a bitwise AND. For example, 1 | 8 = 9 keeps
	/// reviewerFSSelectionSets and reviewerFSFullDatabase recoverable as separate bits. The type
	/// has no [Flags] attribute, so ToString on a combination like 9 prints the number rather than
	/// the member names.
	/// </summary>
	[Guid("BA40EF72-E39D-4017-BF4B-508F41F7329F")]
	public enum reviewerFeaturesSelection 
	{
		reviewerFSNone = 0,
		reviewerFSSelectionSets = 1,
		reviewerFSCurrentExtent = 2,
		reviewerFSDefinitionQuery = 4,
		reviewerFSFullDatabase = 8
	}

	/// <summary>
	/// Every value is a power of two from 1 to 64, so any combination fits in seven bits, and each
	/// bit tests independently. For example, 2 | 16 = 18 sets reviewerITEShape and
	/// reviewerITETopoPoint. No member is 0, so the default of this type is an empty combination
	/// with no name. Without [Flags], ToString on 18 prints "18".
	/// </summary>
	[Guid("E69DDE0D-59D8-409F-A140-8832B9FFDE4F")]
	public enum reviewerImportTopoErrors 
	{
		reviewerITEUnknown = 1,
		reviewerITEShape = 2,
		reviewerITETopoRule = 4,
		reviewerITETopoRuleType = 8,
		reviewerITETopoPoint = 16,
		reviewerITETopoPolyLine = 32,
		reviewerITETopoPolygon = 64
	}

	/// <summary>
	/// Values run 0 through 12 with no gaps. reviewerLCSUnknown is 0 and is therefore the default.
	/// Renumbering a member changes what its integer means to any code that exchanges these values
	/// as numbers, such as COM callers.
	/// </summary>
	[Guid("D2CC70DE-C309-4AA6-9FE0-5EBDD2B3BB50")]
	public enum reviewerLifeCycleStatus 
	{
		reviewerLCSUnknown = 0,
		reviewerLCSReviewed = 1,
		reviewerLCSResolved = 2,
		reviewerLCSMarkAsException = 3,
		reviewerLCSResolvedAcceptable = 4,
		reviewerLCSUnresolvedException = 5,
		reviewerLCSResolvedUnacceptable = 6,
		reviewerLCSUnresolvedUnacceptable = 7,
		reviewerLCSUnresolvedAcceptable = 8,
		reviewerLCSResolvedException = 9,
		reviewerLCSNew = 10,
		reviewerLCSPass = 11,
		reviewerLCSFail = 12,
	}

	/// <summary>
	/// The three values start at 1, so the default value 0 names no progressor type.
	/// </summary>
	[Guid("7A661A25-6467-48D3-8302-8133825ED940")]
	public enum reviewerProgressorType 
	{
		reviewerPTNoProgression = 1,
		reviewerPTContinuousProgression = 2,
		reviewerPTStepProgression = 3
	}

	/// <summary>
	/// reviewerPGCannotProject is 0, so a field of this type that is never assigned reads as
	/// "cannot project".
	/// </summary>
	[Guid("2148CAAA-8A2D-4C50-95BA-FF19E16A48F3")]
	public enum reviewerProjectGeometry 
	{
		reviewerPGCannotProject = 0,
		reviewerPGProjectionRequired = 1,
		reviewerPGProjectionNotRequired = 2
	}

	/// <summary>
	/// Values 0–13 run in sequence; 14–16 continue after the alias block.
	/// </summary>
	[Guid("3C02E4B7-5742-4CCC-BC52-966CE55A30D6")]
	public enum reviewerResourceType 
	{
		reviewerRTWorkspace = 0,
		reviewerRTTopoFeatureClass = 1,
		reviewerRTTable = 2,
		reviewerRTFeatureClass = 3,
		reviewerRTRow = 4,
		reviewerRTFeature = 5,
		reviewerRTTopoFeature = 6,
		reviewerRTGeometricNetwork = 7,
		reviewerRTRelationshipClass = 8,
		reviewerRTListOfResources = 9,
		reviewerRTTopology = 10,
		reviewerRTFolder = 11,
		reviewerRTJSON = 12,
		reviewerRTFeatureService = 13,
		/// <summary>
		/// These four names reuse the values of existing members, so reviewerResourceTable ==
		/// reviewerRTTable is true and either name works in comparisons or a switch. A switch
		/// cannot list both names of one pair, because they are the same constant. When ToString or
		/// Enum.GetName is called for a shared value, which of the two names is returned is not
		/// specified.
		/// </summary>
		reviewerResourceWorkspace = reviewerRTWorkspace,
		reviewerResourceTable = reviewerRTTable,
		reviewerResourceFeatureClass = reviewerRTFeatureClass,
		reviewerResourceNetwork = reviewerRTGeometricNetwork,
		/// <summary>
		/// These three members take new values after reviewerRTFeatureService (13) and have no
		/// RT-prefixed counterpart.
		/// </summary>
		reviewerResourceRaster = 14,
		reviewerResourceTin = 15,
		reviewerResourceImageWorkspace = 16
	}

	/// <summary>
	/// Values step by two from 2 to 8, so 0 is not a member and is the default. These are not bit
	/// flags: 6 equals 2 | 4, so reviewerRPVerification cannot be told apart from reviewerRPReview
	/// combined with reviewerRPCorrection bitwise.
	/// </summary>
	[Guid("66671BE5-4152-4085-9457-D81AA57FBA4A")]
	public enum reviewerResultPhase 
	{
		reviewerRPReview = 2,
		reviewerRPCorrection = 4,
		reviewerRPVerification = 6,
		reviewerRPUnknown = 8
	}

	/// <summary>
	/// Values 0–3 are sequential; reviewerIndividualCheck is 0 and is the default.
	/// </summary>
	[Guid("7AFED91D-8AF3-42F2-9657-CFFAFD24A246")]
	public enum reviewerResultsContext 
	{
		reviewerIndividualCheck = 0,
		reviewerBatchJobCheck = 1,
		reviewerManualCheck = 2,
		reviewerRules = 3
	}

	/// <summary>
	/// Two-choice setting; reviewerRFVisibleLayers is 0, so it is what an unset field of this type
	/// holds.
	/// </summary>
	[Guid("51D6E588-A7BA-44BC-9F26-A60F107B21D8")]
	public enum reviewerReviewFeatures 
	{
		reviewerRFVisibleLayers = 0,
		reviewerRFAllDatasets = 1
	}

	/// <summary>
	/// Two-choice setting whose zero member, reviewerRMSelection, is the default.
	/// </summary>
	[Guid("8BEE0D12-FE1D-4871-88B8-E2D77BCD6823")]
	public enum reviewerReviewMethod 
	{
		reviewerRMSelection = 0,
		reviewerRMReviewerTable = 1
	}

	/// <summary>
	/// reviewerRCJONone takes 2, after the two real join operators, so the default 0 is
	/// reviewerRCJOAnd, not None.
	/// </summary>
	[Guid("33D88083-AFB2-4A36-B401-64EE84EADBDA")]
	public enum reviewerRowComparisonJoinOperator 
	{
		reviewerRCJOAnd = 0,
		reviewerRCJOOr = 1,
		reviewerRCJONone = 2
	}

	/// <summary>
	/// Six comparison operators numbered 0–5, with reviewerRCOEquals as the zero default.
	/// </summary>
	[Guid("6351622F-110D-4423-B718-4B84FE986012")]
	public enum reviewerRowComparisonOperator 
	{
		reviewerRCOEquals = 0,
		reviewerRCONotEqual = 1,
		reviewerRCOGtrThanOrEqual = 2,
		reviewerRCOGtrThan = 3,
		reviewerRCOLessThanOrEqual = 4,
		reviewerRCOLessThan = 5
	}

	/// <summary>
	/// These members have no prefix, unlike the other enums here. UnknownCheck is 0, so an unset
	/// field reads as unknown.
	/// </summary>
	[Guid("14844EB6-F159-4946-B955-1BEFC3CE5E95")]
	public enum reviewerRuleType 
	{
		UnknownCheck = 0,
		CutbacksCheck = 1,
		DomainCheck = 2,
		DuplicateGeometryCheck = 3,
		QueryAttributesCheck = 4,
		GeometryOnGeometryCheck = 5,
		InvalidEventsCheck = 6,
		MonotonicityCheck = 7,
		SubtypeCheck = 8
	}

	/// <summary>
	/// The first four members list Number, Percentage, Calculate and Grid in the same order as the
	/// reviewerErrorType members 750–753. reviewerSMUnknown takes 4, after them, so the default 0
	/// is reviewerSMNumber.
	/// </summary>
	[Guid("6D14C44B-1503-431B-8D60-A1F7F756B815")]
	public enum reviewerSamplingMethod 
	{
		reviewerSMNumber = 0,
		reviewerSMPercentage = 1,
		reviewerSMCalculate = 2,
		reviewerSMGrid = 3,
		reviewerSMUnknown = 4
	}

	/// <summary>
	/// Values 0–2 are sequential, with reviewerTFTRegular as the default.
	/// </summary>
	[Guid("E29B7686-7C92-4FD1-AFBB-1612A3E17CE0")]
	public enum reviewerTableFieldType 
	{
		reviewerTFTRegular = 0,
		reviewerTFTHidden = 1,
		reviewerTFTCoded = 2
	}
	// Not v2 enum but has been added for consistency with userdefinedtypes.
	public enum reviewerTableSelection 
	{
		/// <summary>
		/// Without a GuidAttribute, this type has no explicitly pinned COM identifier, unlike its
		/// neighbours. Values 0–2 are sequential, so the default is reviewerTSAdd.
		/// </summary>
		reviewerTSAdd = 0,
		reviewerTSRemove = 1,
		reviewerTSClear = 2
	}

	/// <summary>
	/// reviewerTFTMAll is 0 and therefore the default. Nodes and edges take 1 and 2, which are
	/// separate values, not bits to combine with All.
	/// </summary>
	[Guid("5EEE083E-9B0E-4FF9-B759-D8004D4FEDFF")]
	public enum reviewerTopologyFilterTypeMode 
	{
		reviewerTFTMAll = 0,
		reviewerTFTMNodes = 1,
		reviewerTFTMEdges = 2
	}

	/// <summary>
	/// Values 0–2 are sequential, so an unset field of this type holds reviewerWDONoDuplicates.
	/// </summary>
	[Guid("B83C60BE-D1CE-4E69-AC99-BE292715DC5E")]
	public enum reviewerWriteDuplicatesOptions 
	{
		reviewerWDONoDuplicates = 0,
		reviewerWDONoSessionDuplicates = 1,
		reviewerWDOAllowDuplicates = 2
	}
	#endregion
}
