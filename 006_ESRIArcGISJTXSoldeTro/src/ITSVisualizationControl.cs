using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    // Declaration for coclass interface ITSVisualizationControl
    // Guid: e29bf12d-15d1-4965-ac28-823dbab8568a
    [ComImport()]
    [Guid("e29bf12d-15d1-4965-ac28-823dbab8568a")]
    [DefaultMember("hWnd")]
    [TypeLibType((short)0x1040)]
    public interface ITSVisualizationControl
    {
    // Declaration for method 'invalidateWindow'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002000D))]
        void invalidateWindow([In] bool immediateUpdate = false);

    // Declaration for method 'invalidateDeviceRect'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002000E))]
        void invalidateDeviceRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect, [In] bool immediateUpdate = false);

    // Declaration for method 'invalidateLogicalRect'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002000F))]
        void invalidateLogicalRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalRect, [In] bool immediateUpdate = false);

    // Declaration for method 'devicePoint'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020010))]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPoint devicePoint();

    // Declaration for method 'logicalPoint'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020011))]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSPoint logicalPoint();

    // Declaration for method 'logicalHitTolerance'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020012))]
        int logicalHitTolerance();

    // Declaration for method 'centerPageAt'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020013))]
        void centerPageAt([In] double x, [In] double y);

    // Declaration for method 'fitInWindow'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020014))]
        void fitInWindow();

    // Declaration for method 'getPageCenter'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020015))]
        void getPageCenter([In, Out] ref double x, [In, Out] ref double y);

    // Declaration for method 'scrollBy'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020016))]
        void scrollBy([In] double dx, [In] double dy);

    // Declaration for method 'updateScrollRanges'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020017))]
        void updateScrollRanges([In] bool fitRangeToGraph = true);

    // Declaration for method 'zoomLevel'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020018))]
        double zoomLevel();

    // Declaration for method 'zoom'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020019))]
        void zoom([In] double zoomLevel);

    // Declaration for method 'zoomToRect'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002001A))]
        void zoomToRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect);

    // Declaration for method 'blinkSelectedObjects'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002001C))]
        void blinkSelectedObjects();

    // Declaration for method 'getToolTipInitialDelayTime'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002001E))]
        int getToolTipInitialDelayTime();

    // Declaration for method 'setToolTipInitialDelayTime'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002001F))]
        void setToolTipInitialDelayTime([In] int milliseconds);

    // Declaration for method 'getToolTipMargins'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020020))]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSRect getToolTipMargins();

    // Declaration for method 'setToolTipMargins'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020021))]
        void setToolTipMargins([In] int left, [In] int top, [In] int right, [In] int bottom);

    // Declaration for method 'getToolTipMaxWidth'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020022))]
        int getToolTipMaxWidth();

    // Declaration for method 'setToolTipMaxWidth'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020023))]
        void setToolTipMaxWidth([In] int maxWidth);

    // Declaration for method 'getToolTipBkColor'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020024))]
        int getToolTipBkColor();

    // Declaration for method 'setToolTipBkColor'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020025))]
        void setToolTipBkColor([In] int backgroundColor);

    // Declaration for method 'getToolTipTextColor'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020026))]
        int getToolTipTextColor();

    // Declaration for method 'setToolTipTextColor'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020027))]
        void setToolTipTextColor([In] int textColor);

    // Declaration for method 'inPlaceTextEdit'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020028))]
        void inPlaceTextEdit([In, MarshalAs(UnmanagedType.Interface)] ITSGraphObject graphObject, [In, MarshalAs(UnmanagedType.Interface)] ITSPoint logicalPoint);

    // Declaration for method 'saveAsBMP'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020029))]
        ITSESaveImageErrorCode saveAsBMP([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short biBits = 0, [In] short biCompression = 0);

    // Declaration for method 'saveAsJPG'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002002A))]
        ITSESaveImageErrorCode saveAsJPG([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short qualityPercent = 100);

    // Declaration for method 'saveAsJPGWithHTML'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002002B))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string saveAsJPGWithHTML([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short qualityPercent = 100, [In, MarshalAs(UnmanagedType.BStr)] string imageAttributes = "border=0", [In, MarshalAs(UnmanagedType.BStr)] string mapAttributes = "", [In, MarshalAs(UnmanagedType.BStr)] string areaAttributes = "target=_blank", [In] bool addHTTP = true);

    // Declaration for method 'saveAsPNG'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002002C))]
        ITSESaveImageErrorCode saveAsPNG([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false);

    // Declaration for method 'saveAsEMF'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002002D))]
        ITSESaveImageErrorCode saveAsEMF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] bool transparent = true, [In, MarshalAs(UnmanagedType.BStr)] string emfDescription = "");

    // Declaration for method 'saveAsPDF'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002002E))]
        ITSESaveImageErrorCode saveAsPDF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false, [In] short qualityPercent = 70);

    // Declaration for method 'saveAsGIF'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002002F))]
        ITSESaveImageErrorCode saveAsGIF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = false);

    // Declaration for method 'copyToClipboard'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020030))]
        bool copyToClipboard([In, MarshalAs(UnmanagedType.Interface)] ITSRect logicalGraphRect, [In] int imageWidth = 0, [In] int imageHeight = 0, [In] bool selectedObjectsOnly = true, [In] bool enhancedMetafile = false, [In] bool transparent = true);

    // Declaration for method 'sendMouseEvent'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020033))]
        void sendMouseEvent([In] ITSEMouseEventType eventType);

    // Declaration for method 'isTransparent'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020034))]
        bool isTransparent([In] int color);

    // Declaration for method 'makeOpaque'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020035))]
        void makeOpaque([In, Out] ref int color);

    // Declaration for method 'makeTransparent'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020036))]
        void makeTransparent([In, Out] ref int color);

    // Declaration for method 'enableScrollBars'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020037))]
        void enableScrollBars([In] ITSEScrollBarType scrollBarType = ITSEScrollBarType.ITSE_SCROLLBAR_BOTH, [In] bool bEnable = true);

    // Declaration for method 'isScrollBarEnabled'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020038))]
        bool isScrollBarEnabled([In] ITSEScrollBarType scrollBarType = ITSEScrollBarType.ITSE_SCROLLBAR_BOTH);

    // Declaration for method 'printGraph'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020039))]
        void printGraph([In, MarshalAs(UnmanagedType.BStr)] string documentTitle = "", [In] bool showPrintDialog = true, [In] bool showProgressDialog = true);

    // Declaration for method 'printPreview'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002003A))]
        void printPreview([In, MarshalAs(UnmanagedType.BStr)] string windowTitle, [In, MarshalAs(UnmanagedType.BStr)] string documentTitle = "", [In] bool canMoveParent = true, [In] bool showImages = true);

    // Declaration for method 'printToPDF'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002003B))]
        bool printToPDF([In, MarshalAs(UnmanagedType.BStr)] string fileName, [In] short qualityPercent = 70);

    // Declaration for method 'getAppName'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020041))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getAppName();

    // Declaration for method 'setAppName'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020042))]
        void setAppName([In, MarshalAs(UnmanagedType.BStr)] string appName);

    // Declaration for method 'setRedraw'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020044))]
        void setRedraw([In] bool redraw);

    // Declaration for method 'AboutBox'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(-552)]
        void AboutBox();

    // Declaration for method 'getQuickKey'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020046))]
        void getQuickKey([In] ITSEQuickKeyAction action, [In, Out] ref int key, [In, Out] ref ITSEModKey modKeys);

    // Declaration for method 'setQuickKey'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020047))]
        void setQuickKey([In] ITSEQuickKeyAction action, [In] int key, [In] ITSEModKey modKeys);

    // Declaration for method 'setAlternateQuickKey'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020048))]
        void setAlternateQuickKey([In] ITSEQuickKeyAction action, [In] int key, [In] ITSEModKey modKeys);

    // Declaration for method 'resetServiceInputData'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002004F))]
        void resetServiceInputData();

    // Declaration for method 'deleteSelected'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020050))]
        void deleteSelected();

    // Declaration for method 'checkLicense'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020057))]
        bool checkLicense([In] ITSLicenseFeature featureName);

    // Declaration for method 'addLicense'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020058))]
        void addLicense([In, MarshalAs(UnmanagedType.BStr)] string keyString);

    // Declaration for method 'clearLicenses'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020059))]
        void clearLicenses();

    // Declaration for method 'getVersionString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002005C))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getVersionString();

    // Declaration for method 'getBuildString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002005D))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getBuildString();

    // Declaration for method 'getTierString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002005E))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getTierString();

    // Declaration for method 'getTrackString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002005F))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getTrackString();

    // Declaration for method 'getReleaseString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020060))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getReleaseString();

    // Declaration for method 'getAvailabilityString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020061))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getAvailabilityString();

    // Declaration for method 'getCertificationString'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020062))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string getCertificationString();

    // Declaration for method 'loadPrintSetupDialog'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x6002006F))]
        bool loadPrintSetupDialog([In] bool showHelpButton = true, [In, MarshalAs(UnmanagedType.BStr)] string helpFileName = "tsedialog.chm");

    // Declaration for method 'loadPrintSetupDialogWithDefaults'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020070))]
        bool loadPrintSetupDialogWithDefaults([In, Optional, DefaultParameterValue(true)] bool showHelpButton, [In, Optional, DefaultParameterValue("tsedialog.chm"), MarshalAs(UnmanagedType.BStr)] string helpFileName, [In, Optional, DefaultParameterValue(ITSEPrintArea.ITSE_PRINT_ENTIRE_GRAPH)] ITSEPrintArea defaultPrintArea, [In, Optional, DefaultParameterValue(ITSEPrintScaleBy.ITSE_SCALE_BY_PAGES)] ITSEPrintScaleBy defaultScaleBy, [In, Optional, DefaultParameterValue((int)1)] int defaultNumberOfPageColumns, [In, Optional, DefaultParameterValue((int)1)] int defaultNumberOfPageRows, [In, Optional, DefaultParameterValue(true)] bool defaultPrintCaption, [In, Optional, DefaultParameterValue("Untitled"), MarshalAs(UnmanagedType.BStr)] string defaultCaption, [In, Optional, DefaultParameterValue(0)] int defaultCaptionColor, [In, Optional, MarshalAs(UnmanagedType.Interface)] stdole.StdFont defaultCaptionLogFont, [In] ITSEPrintCaptionPosition defaultCaptionPosition = ITSEPrintCaptionPosition.ITSE_CAPTION_POSITION_BOTTOMRIGHT, [In] bool defaultPrintBorder = true, [In] double defaultMarginSize = 0.5, [In] double defaultBorderWidth = 1.0, [In] int defaultBorderColor = 0, [In] bool defaultPrintCropMarks = true, [In] bool defaultPrintPageNumbers = true, [In] bool defaultPrintBackground = false, [In] bool defaultPrintGrid = false);

    // Declaration for method 'loadSystemPrintDialog'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020071))]
        bool loadSystemPrintDialog();

    // Declaration for method 'loadSaveAsImageDialog'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020072))]
        [return: MarshalAs(UnmanagedType.BStr)]
        string loadSaveAsImageDialog([In, MarshalAs(UnmanagedType.BStr)] string initialFilename = "", [In] bool showHelpButton = true, [In, MarshalAs(UnmanagedType.BStr)] string helpFileName = "tsedialog.chm");

    // Declaration for method 'loadInputDialog'
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(unchecked((int)0x60020073))]
        bool loadInputDialog([In, MarshalAs(UnmanagedType.BStr)] string caption, [In, MarshalAs(UnmanagedType.BStr)] string prompt, [In, Out, MarshalAs(UnmanagedType.BStr)] ref string buffer, [In] ITSEInputDialogType dialogType, [In] double minimum = -999999.0, [In] double maximum = 999999.0);
    }
}
