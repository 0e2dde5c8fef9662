/*
 * Declares a COM-imported control class whose every method is an extern stub, with no managed
 * body. Each call is forwarded through the runtime to a native control object that is created from
 * the class's registered identifier. The methods cover redrawing, switching between device and
 * logical coordinates, scrolling and zooming, tooltip settings, image export and printing, quick
 * keys, licensing, version strings and dialogs. Events from the native object reach .NET code
 * through the separate event interface listed on the class. The only state is held inside the
 * native object, so the order of calls matters only as that object enforces it.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

/// <summary>
/// Because of ComImport with this Guid, using new on the class asks COM to create the registered
/// object, and the runtime wraps it in a callable wrapper. ClassInterfaceType.None means no class
/// interface is generated, so callers reach members through the implemented interfaces. The
/// source-interface string is a null-separated list naming the event interface. DefaultMember marks
/// hWnd as the default member for late-bound callers. The TypeLibType flags mark the class as
/// creatable and as a control.
/// </summary>
[ComImport]
[Guid("09EE2E38-C68D-4323-815A-024D5590B8AA")]
[TypeLibType(TypeLibTypeFlags.FCanCreate | TypeLibTypeFlags.FControl)]
[ComSourceInterfaces("ESRI.ArcGIS.JTX.SoldeTro.ITSVisualizationEvents\0\0")]
[ClassInterface(ClassInterfaceType.None)]
[DefaultMember("hWnd")]
public class TSVisualizationControlClass : ITSVisualizationControl, TSVisualizationControl, ITSVisualizationEvents_Event
{
/// <summary>
/// InternalCall together with extern means the runtime routes this call to the native object
/// through the interface map. These methods are virtual so that mapping can bind to them. A C#
/// default such as false is copied into each call site when the caller is compiled, so changing a
/// default here has no effect on callers until they are rebuilt.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743821)]
public virtual extern void invalidateWindow([In] bool immediateUpdate = false);

/// <summary>
/// This variant takes its rectangle in device coordinates, and the next method takes one in logical
/// coordinates. MarshalAs Interface passes the rectangle as a COM interface pointer rather than as
/// a copied structure.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743822)]
public virtual extern void invalidateDeviceRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect, [In] bool immediateUpdate = false);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743823)]
public virtual extern void invalidateLogicalRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalRect, [In] bool immediateUpdate = false);

/// <summary>
/// Returns an interface pointer to a point object. The paired logicalPoint method returns the
/// logical-coordinate counterpart.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743824)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern ITSPoint devicePoint();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743825)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern ITSPoint logicalPoint();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743826)]
public virtual extern int logicalHitTolerance();

/// <summary>
/// The x and y values are passed by value as doubles. getPageCenter below returns a pair of the
/// same kind through ref parameters.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743827)]
public virtual extern void centerPageAt([In] double x, [In] double y);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743828)]
public virtual extern void fitInWindow();

/// <summary>
/// Both parameters are in/out, so C# requires the caller to assign them before the call. The native
/// side overwrites them with the result.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743829)]
public virtual extern void getPageCenter([In, Out] ref double x, [In, Out] ref double y);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743830)]
public virtual extern void scrollBy([In] double dx, [In] double dy);

/// <summary>
/// fitRangeToGraph is true unless the caller passes false.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743831)]
public virtual extern void updateScrollRanges([In] bool fitRangeToGraph = true);

/// <summary>
/// zoomLevel reads the current level as a double, and zoom sets it. zoomToRect takes an
/// interface-pointer rectangle instead of a number.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743832)]
public virtual extern double zoomLevel();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743833)]
public virtual extern void zoom([In] double zoomLevel);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743834)]
public virtual extern void zoomToRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743836)]
public virtual extern void blinkSelectedObjects();

/// <summary>
/// The tooltip settings come as get/set pairs on separate DispIds. The delay is an int in
/// milliseconds.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743838)]
public virtual extern int getToolTipInitialDelayTime();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743839)]
public virtual extern void setToolTipInitialDelayTime([In] int milliseconds);

/// <summary>
/// The margins are read back as a rectangle interface but are set through four separate int values,
/// in the order left, top, right, bottom.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743840)]
[return: MarshalAs(UnmanagedType.Interface)]
public virtual extern ITSRect getToolTipMargins();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743841)]
public virtual extern void setToolTipMargins([In] int left, [In] int top, [In] int right, [In] int bottom);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743842)]
public virtual extern int getToolTipMaxWidth();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743843)]
public virtual extern void setToolTipMaxWidth([In] int maxWidth);

/// <summary>
/// Colors in this class are passed as plain ints with no color type. isTransparent, makeOpaque and
/// makeTransparent below take the same int form.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743844)]
public virtual extern int getToolTipBkColor();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743845)]
public virtual extern void setToolTipBkColor([In] int backgroundColor);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743846)]
public virtual extern int getToolTipTextColor();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743847)]
public virtual extern void setToolTipTextColor([In] int textColor);

/// <summary>
/// Takes both a graph object and a logical point as interface pointers.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743848)]
public virtual extern void inPlaceTextEdit([In, MarshalAs(UnmanagedType.Interface)] ITSGraphObject graphObject, [In, MarshalAs(UnmanagedType.Interface)] ITSPoint logicalPoint);

/// <summary>
/// The image methods return an ITSESaveImageErrorCode value for the caller to check. imageWidth and
/// imageHeight default to 0, and biBits and biCompression default to 0 unless they are given.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743849)]
public virtual extern ITSESaveImageErrorCode saveAsBMP([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short biBits = 0, [In] short biCompression = 0);

/// <summary>
/// qualityPercent defaults to 100 here, while saveAsPDF and printToPDF default it to 70.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743850)]
public virtual extern ITSESaveImageErrorCode saveAsJPG([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short qualityPercent = 100);

/// <summary>
/// Unlike the other save methods, this one returns a string marshaled as a BSTR instead of an error
/// code. Its attribute strings are passed through unchanged, with defaults of border=0, an empty
/// map attribute and target=_blank, and addHTTP defaults to true.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743851)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string saveAsJPGWithHTML([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short qualityPercent = 100, [In, MarshalAs(UnmanagedType.BStr)] string imageAttributes = "border=0", [In, MarshalAs(UnmanagedType.BStr)] string mapAttributes = "", [In, MarshalAs(UnmanagedType.BStr)] string areaAttributes = "target=_blank", [In] bool addHTTP = true);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743852)]
public virtual extern ITSESaveImageErrorCode saveAsPNG([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false);

/// <summary>
/// transparent defaults to true, and emfDescription defaults to an empty string.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743853)]
public virtual extern ITSESaveImageErrorCode saveAsEMF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] bool transparent = true, [In, MarshalAs(UnmanagedType.BStr)] string emfDescription = "");

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743854)]
public virtual extern ITSESaveImageErrorCode saveAsPDF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short qualityPercent = 70);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743855)]
public virtual extern ITSESaveImageErrorCode saveAsGIF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false);

/// <summary>
/// selectedObjectsOnly defaults to true here but to false in the save methods. A call that leaves
/// it out therefore copies only the selection. The method returns a bool rather than an error code.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743856)]
public virtual extern bool copyToClipboard([In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = true, [In] bool enhancedMetafile = false, [In] bool transparent = true);

/// <summary>
/// The event type is an ITSEMouseEventType enum value passed by value.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743859)]
public virtual extern void sendMouseEvent([In] ITSEMouseEventType eventType);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743860)]
public virtual extern bool isTransparent([In] int color);

/// <summary>
/// The color is passed by ref and changed in place. The caller's variable holds the converted value
/// after the call.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743861)]
public virtual extern void makeOpaque([In, Out] ref int color);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743862)]
public virtual extern void makeTransparent([In, Out] ref int color);

/// <summary>
/// Both parameters have defaults: ITSE_SCROLLBAR_BOTH and true. A call with no arguments therefore
/// enables both scroll bars.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743863)]
public virtual extern void enableScrollBars([In] ITSEScrollBarType scrollBarType = ITSEScrollBarType.ITSE_SCROLLBAR_BOTH, [In] bool bEnable = true);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743864)]
public virtual extern bool isScrollBarEnabled([In] ITSEScrollBarType scrollBarType = ITSEScrollBarType.ITSE_SCROLLBAR_BOTH);

/// <summary>
/// The print defaults are an empty title and both dialogs shown.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743865)]
public virtual extern void printGraph([In, MarshalAs(UnmanagedType.BStr)] string documentTitle = "", [In] bool showPrintDialog = true, [In] bool showProgressDialog = true);

/// <summary>
/// windowTitle has no default, so callers must always supply it.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743866)]
public virtual extern void printPreview([In, MarshalAs(UnmanagedType.BStr)] string windowTitle, [In, MarshalAs(UnmanagedType.BStr)] string documentTitle = "", [In] bool canMoveParent = true, [In] bool showImages = true);

/// <summary>
/// Returns a bool instead of an ITSESaveImageErrorCode.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743867)]
public virtual extern bool printToPDF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] short qualityPercent = 70);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743873)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getAppName();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743874)]
public virtual extern void setAppName([In, MarshalAs(UnmanagedType.BStr)] string appName);

/// <summary>
/// Takes a bool that turns redraw on or off.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743876)]
public virtual extern void setRedraw([In] bool redraw);

/// <summary>
/// DispId -552 is the standard OLE control dispatch id for AboutBox, so late-bound hosts can find
/// it by that id.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(-552)]
public virtual extern void AboutBox();

/// <summary>
/// key and modKeys are in/out refs. The caller must initialize them, and the call overwrites them
/// with the binding for the given action.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743878)]
public virtual extern void getQuickKey([In] ITSEQuickKeyAction action, [In, Out] ref int key, [In, Out] ref ITSEModKey modKeys);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743879)]
public virtual extern void setQuickKey([In] ITSEQuickKeyAction action, [In] int key, [In] ITSEModKey modKeys);

/// <summary>
/// Same signature as setQuickKey, but it sets a second binding for the action.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743880)]
public virtual extern void setAlternateQuickKey([In] ITSEQuickKeyAction action, [In] int key, [In] ITSEModKey modKeys);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743887)]
public virtual extern void resetServiceInputData();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743888)]
public virtual extern void deleteSelected();

/// <summary>
/// Takes an ITSLicenseFeature enum value and returns a bool.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743895)]
public virtual extern bool checkLicense([In] ITSLicenseFeature featureName);

/// <summary>
/// The key is sent as a BSTR.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743896)]
public virtual extern void addLicense([In, MarshalAs(UnmanagedType.BStr)] string keyString);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743897)]
public virtual extern void clearLicenses();

/// <summary>
/// The version-information getters each return a separate BSTR string and take no arguments.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743900)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getVersionString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743901)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getBuildString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743902)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getTierString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743903)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getTrackString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743904)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getReleaseString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743905)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getAvailabilityString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743906)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string getCertificationString();

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743919)]
public virtual extern bool loadPrintSetupDialog([In] bool showHelpButton = true, [In, MarshalAs(UnmanagedType.BStr)] string helpFileName = "tsedialog.chm");

/// <summary>
/// Most parameters here use the Optional and DefaultParameterValue attributes instead of C# default
/// syntax, and the last nine use ordinary C# defaults. C# callers can leave out either kind.
/// defaultCaptionLogFont is Optional but declares no default value.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743920)]
public virtual extern bool loadPrintSetupDialogWithDefaults([In, Optional, DefaultParameterValue(true)] bool showHelpButton, [In, Optional, DefaultParameterValue("tsedialog.chm"), MarshalAs(UnmanagedType.BStr)] string helpFileName, [In, Optional, DefaultParameterValue(ITSEPrintArea.ITSE_PRINT_ENTIRE_GRAPH)] ITSEPrintArea defaultPrintArea, [In, Optional, DefaultParameterValue(ITSEPrintScaleBy.ITSE_SCALE_BY_PAGES)] ITSEPrintScaleBy defaultScaleBy, [In, Optional, DefaultParameterValue(1)] int defaultNumberOfPageColumns, [In, Optional, DefaultParameterValue(1)] int defaultNumberOfPageRows, [In, Optional, DefaultParameterValue(true)] bool defaultPrintCaption, [In, Optional, DefaultParameterValue("Untitled"), MarshalAs(UnmanagedType.BStr)] string defaultCaption, [In, Optional, DefaultParameterValue(0)] int defaultCaptionColor, [In, Optional, MarshalAs(UnmanagedType.Interface)] stdole.StdFont defaultCaptionLogFont, [In] ITSEPrintCaptionPosition defaultCaptionPosition = ITSEPrintCaptionPosition.ITSE_CAPTION_POSITION_BOTTOMRIGHT, [In] bool defaultPrintBorder = true, [In] double defaultMarginSize = 0.5, [In] double defaultBorderWidth = 1, [In] int defaultBorderColor = 0, [In] bool defaultPrintCropMarks = true, [In] bool defaultPrintPageNumbers = true, [In] bool defaultPrintBackground = false, [In] bool defaultPrintGrid = false);

[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743921)]
public virtual extern bool loadSystemPrintDialog();

/// <summary>
/// Returns the result as a BSTR string. The initial filename defaults to empty, and the help file
/// defaults to tsedialog.chm.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743922)]
[return: MarshalAs(UnmanagedType.BStr)]
public virtual extern string loadSaveAsImageDialog([In, MarshalAs(UnmanagedType.BStr)] string initialFilename = "", [In] bool showHelpButton = true, [In, MarshalAs(UnmanagedType.BStr)] string helpFileName = "tsedialog.chm");

/// <summary>
/// buffer is an in/out BSTR. The caller's string goes in, and the same variable holds the returned
/// text after the call. The minimum and maximum bounds default to -999999 and 999999.
/// </summary>
[MethodImpl(MethodImplOptions.InternalCall)]
[DispId(1610743923)]
public virtual extern bool loadInputDialog([In, MarshalAs(UnmanagedType.BStr)] string caption, [In, MarshalAs(UnmanagedType.BStr)] string prompt, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string buffer, [In] ITSEInputDialogType dialogType, [In] double minimum = -999999, [In] double maximum = 999999);
}
}
