Imports System.Drawing

''' <summary>
''' Theme colour tables and shared menu settings. Every member is a Public Shared field, not
''' ReadOnly or Const, so assigning one changes it for every menu that reads it afterwards.
''' </summary>
Public Class Globals

    ' --------------------------------------------------------------
    ' Color (RGB) Definitions.
    ' --------------------------------------------------------------

    '===============================================
    ' Office 2003 Menu Theme (XP Blue Color Table)
    '===============================================
    Public Shared XPB_SideBarRightColor As Color = Color.FromArgb(119, 150, 232)
    ''' <summary>
    ''' The Office 2003 tables give two side-bar colours, left and right, where the VS.net
    ''' tables give a single SideBarColor.
    ''' </summary>
    Public Shared XPB_SideBarLeftColor As Color = Color.FromArgb(226, 244, 252)
    ''' <summary>
    ''' The XPB, XPOG and XPS tables share the same HiLite, ChkNormal and ChkHiLite values; the
    ''' XPCL table uses its own.
    ''' </summary>
    Public Shared XPB_HiLiteColor As Color = Color.FromArgb(255, 238, 194)
    Public Shared XPB_BorderColor As Color = Color.FromArgb(0, 0, 128)
    Public Shared XPB_ChkNormalColor As Color = Color.FromArgb(255, 192, 111)
    Public Shared XPB_ChkHiLiteColor As Color = Color.FromArgb(254, 128, 62)
    Public Shared XPB_SepLineColor As Color = Color.FromArgb(106, 140, 203)
    Public Shared XPB_MenuBorderColor As Color = Color.FromArgb(0, 45, 150)

    '===============================================
    ' Office 2003 Menu Theme (XP Olive Green Color Table)
    '===============================================
    Public Shared XPOG_SideBarRightColor As Color = Color.FromArgb(155, 180, 119)
    Public Shared XPOG_SideBarLeftColor As Color = Color.FromArgb(241, 245, 217)
    Public Shared XPOG_HiLiteColor As Color = Color.FromArgb(255, 238, 194)
    Public Shared XPOG_BorderColor As Color = Color.FromArgb(63, 93, 56)
    Public Shared XPOG_ChkNormalColor As Color = Color.FromArgb(255, 192, 111)
    Public Shared XPOG_ChkHiLiteColor As Color = Color.FromArgb(254, 128, 62)
    Public Shared XPOG_SepLineColor As Color = Color.FromArgb(96, 128, 88)
    Public Shared XPOG_MenuBorderColor As Color = Color.FromArgb(117, 141, 94)

    '===============================================
    ' Office 2003 Menu Theme (XP Silver Color Table)
    '===============================================
    Public Shared XPS_SideBarRightColor As Color = Color.FromArgb(166, 165, 188)
    Public Shared XPS_SideBarLeftColor As Color = Color.FromArgb(240, 240, 248)
    Public Shared XPS_HiLiteColor As Color = Color.FromArgb(255, 238, 194)
    Public Shared XPS_BorderColor As Color = Color.FromArgb(75, 75, 111)
    Public Shared XPS_ChkNormalColor As Color = Color.FromArgb(255, 192, 111)
    Public Shared XPS_ChkHiLiteColor As Color = Color.FromArgb(254, 128, 62)
    Public Shared XPS_SepLineColor As Color = Color.FromArgb(110, 109, 143)
    Public Shared XPS_MenuBorderColor As Color = Color.FromArgb(124, 124, 148)

    '===============================================
    ' Office 2003 Menu Theme (XPClassic Color Table)
    '===============================================
    Public Shared XPCL_SideBarRightColor As Color = Color.FromArgb(178, 175, 169)
    Public Shared XPCL_SideBarLeftColor As Color = Color.FromArgb(243, 242, 240)
    ''' <summary>
    ''' From HiLite to MenuBorder these values equal the VSDNxpcl table; only the side-bar
    ''' colours differ.
    ''' </summary>
    Public Shared XPCL_HiLiteColor As Color = Color.FromArgb(182, 189, 210)
    Public Shared XPCL_BorderColor As Color = Color.FromArgb(10, 36, 106)
    Public Shared XPCL_ChkNormalColor As Color = Color.FromArgb(212, 213, 216)
    Public Shared XPCL_ChkHiLiteColor As Color = Color.FromArgb(133, 146, 181)
    Public Shared XPCL_SepLineColor As Color = Color.FromArgb(166, 166, 166)
    Public Shared XPCL_MenuBorderColor As Color = Color.FromArgb(102, 102, 102)

    '===============================================
    ' VS.net IDE Menu Theme (XP Blue Color Table)
    '===============================================
    Public Shared VSDNxpb_SideBarColor As Color = Color.FromArgb(239, 237, 222)
    Public Shared VSDNxpb_HiLiteColor As Color = Color.FromArgb(189, 212, 236)
    Public Shared VSDNxpb_BorderColor As Color = Color.FromArgb(42, 99, 190)
    Public Shared VSDNxpb_ChkNormalColor As Color = Color.FromArgb(225, 230, 232)
    Public Shared VSDNxpb_ChkHiLiteColor As Color = Color.FromArgb(152, 181, 226)
    Public Shared VSDNxpb_SepLineColor As Color = Color.FromArgb(197, 194, 184)
    Public Shared VSDNxpb_MenuBorderColor As Color = Color.FromArgb(138, 134, 122)

    '===============================================
    ' VS.net IDE Menu Theme (XP Olive Green Color Table)
    '===============================================
    Public Shared VSDNxpog_SideBarColor As Color = Color.FromArgb(239, 237, 222)
    Public Shared VSDNxpog_HiLiteColor As Color = Color.FromArgb(206, 209, 195)
    Public Shared VSDNxpog_BorderColor As Color = Color.FromArgb(147, 160, 112)
    Public Shared VSDNxpog_ChkNormalColor As Color = Color.FromArgb(234, 235, 223)
    Public Shared VSDNxpog_ChkHiLiteColor As Color = Color.FromArgb(201, 208, 184)
    ''' <summary>
    ''' SepLineColor, MenuBorderColor and the SideBarColor above repeat the VSDNxpb values; only
    ''' the highlight, border and check colours differ.
    ''' </summary>
    Public Shared VSDNxpog_SepLineColor As Color = Color.FromArgb(197, 194, 184)
    Public Shared VSDNxpog_MenuBorderColor As Color = Color.FromArgb(138, 134, 122)

    '===============================================
    ' VS.net IDE Menu Theme (XP Silver Color Table)
    '===============================================
    Public Shared VSDNxps_SideBarColor As Color = Color.FromArgb(229, 228, 232)
    Public Shared VSDNxps_HiLiteColor As Color = Color.FromArgb(199, 199, 202)
    Public Shared VSDNxps_BorderColor As Color = Color.FromArgb(178, 180, 191)
    Public Shared VSDNxps_ChkNormalColor As Color = Color.FromArgb(233, 234, 237)
    Public Shared VSDNxps_ChkHiLiteColor As Color = Color.FromArgb(210, 211, 216)
    Public Shared VSDNxps_SepLineColor As Color = Color.FromArgb(186, 186, 189)
    Public Shared VSDNxps_MenuBorderColor As Color = Color.FromArgb(126, 126, 129)

    '===============================================
    ' VS.net IDE Menu Theme (XPClassic Color Table)
    '===============================================
    Public Shared VSDNxpcl_SideBarColor As Color = Color.FromArgb(219, 216, 209)
    Public Shared VSDNxpcl_HiLiteColor As Color = Color.FromArgb(182, 189, 210)
    Public Shared VSDNxpcl_BorderColor As Color = Color.FromArgb(10, 36, 106)
    Public Shared VSDNxpcl_ChkNormalColor As Color = Color.FromArgb(212, 213, 216)
    Public Shared VSDNxpcl_ChkHiLiteColor As Color = Color.FromArgb(133, 146, 181)
    Public Shared VSDNxpcl_SepLineColor As Color = Color.FromArgb(166, 166, 166)
    Public Shared VSDNxpcl_MenuBorderColor As Color = Color.FromArgb(102, 102, 102)

    '===============================================
    ' ArcGIS Color Scheme
    '===============================================
    Public Shared ArcGIS_SideBarRightColor As Color = Color.FromArgb(255, 195, 195, 172)
    ''' <summary>
    ''' The four-argument FromArgb sets alpha 255 explicitly, which gives the same colour as the
    ''' three-argument form used above. This table has no MenuBorderColor and adds a tool-strip
    ''' background instead.
    ''' </summary>
    Public Shared ArcGIS_SideBarLeftColor As Color = Color.FromArgb(255, 252, 252, 249)
    Public Shared ArcGIS_HiLiteColor As Color = Color.FromArgb(255, 193, 210, 238)
    Public Shared ArcGIS_BorderColor As Color = Color.FromArgb(255, 49, 106, 197)
    Public Shared ArcGIS_ChkNormalColor As Color = Color.FromArgb(255, 225, 230, 232)
    ''' <summary>
    ''' ChkNormal, ChkHiLite and SepLine match the VSDNxpb table.
    ''' </summary>
    Public Shared ArcGIS_ChkHiLiteColor As Color = Color.FromArgb(255, 152, 181, 226)
    Public Shared ArcGIS_SepLineColor As Color = Color.FromArgb(255, 197, 194, 184)
    ''' <summary>
    ''' Same value as ArcGIS_SideBarLeftColor.
    ''' </summary>
    Public Shared ArcGIS_ToolStripBackgroundColor As Color = Color.FromArgb(255, 252, 252, 249)

    ' --------------------------------------------------------------
    ' Enumeration Definitions
    ' --------------------------------------------------------------

    '// Check/mark drawing style.
    Public Enum CheckedMenuItemStyle
        ''' <summary>
        ''' Numbers are explicit here and in the enums below, so inserting or reordering members
        ''' does not renumber the others.
        ''' </summary>
        CheckedItemIcon = 0     '// Display Icon
        CheckedItemTickMark = 1 '// Display tick-mark.
        CheckedItemDefault = 2  '// Same as CheckedItemIcon.
    End Enum

    '// Icon desplaying style.
    Public Enum IconStyle
        IconNone = 0                '// No Icon shown.
        IconShadow = 1              '// Display shadow at the left of menu item.
        IconBump = 2                '// Display black and white image bump effect.
        IconEtched = 3              '// Display etch effect.
        IconFlat = 4                '// Display drop shadow to the black and white bump effect.
        IconRaisedInner = 5         '// Display inner raised effect.
        IconRaisedOuter = 6         '// Display outer raised effect.
        IconSunken = 7              '// Same as IconSunkenOuer.
        IconSunkenInner = 8         '// Display inner sunken effect.
        IconSunkenOuter = 9         '// Display outer sunken effect.
        Flat = IconFlat             '// The names the form designers use.
        Dot = 10
        MultiColor = 11
    End Enum

    '// Tick-mark style for checked menu items.
    Public Enum TickMarkStyle
        Normal = 0  '// Tick mark.
        Shadow = 1  '// Shadow tick mark.
    End Enum

    '// Left-bar fill styles.
    Public Enum BackColorStyles
        None = 0                '// -- No effect.
        DefaultColor = 1        '// -- Default color [define as SystemColor.Control].
        CustomColor = 2         '// -- Single color specified.
        GradientColor = 3       '// -- Gradient color.
        Solid = CustomColor     '// -- The names the form designers use.
        FillImage = 4
    End Enum

    '// MenuBar item fill style.
    Public Enum MenuBarItemFillStyles
        FillColor = 0       '// -- Fill solid color.
        FillGradient = 1    '// -- Gradient fill.
        FillSolid = FillColor   '// -- The names the drawing code and the form designers use.
        Original = FillColor
        Solid = FillColor
        GradientFill = FillGradient
        __Automatic = 2
    End Enum


    '// Office 2003 predefined color tables.
    Public Enum MenuStyles
        ''' <summary>
        ''' The numbering does not follow the order of the colour tables above: Silver is 1 and
        ''' OliveGreen is 2, while the tables list OliveGreen before Silver. Map by name, not by
        ''' position.
        ''' </summary>
        Office2003_XPBlue = 0               '// The XP Blue color table for Office 2003 theme.
        Office2003_XPSilver = 1             '// The XP Silver color table for Office 2003 theme.
        Office2003_XPOliveGreen = 2         '// The XP OliveGreen color table for Office 2003 theme.
        Office2003_XPClassic = 3            '// The XPClassic color table for Office 2003 theme.
        VSDotNetIDE_XPBlue = 4              '// The XP Blue color table for VS.net IDE theme.
        VSDotNetIDE_XPSilver = 5            '// The XP Silver color table for VS.net IDE theme.
        VSDotNetIDE_XPOliveGreen = 6        '// The XP OliveGreen color table for VS.net IDE theme.
        VSDotNetIDE_XPClassic = 7           '// The XPClassic color table for VS.net IDE theme.
        ArcGIS = 8                          '// The ArcGIS color scheme.
        ''' <summary>
        ''' Custom has no colour table in this class.
        ''' </summary>
        Custom = 9                          '// Define the customized menu style.
        Office2000 = Office2003_XPBlue      '// The names the drawing code and the form designers use.
        ArcMap = Office2003_XPBlue
        ChromeBar = 10
        KM_MBM = 11
        OfficeXP = 12
        Standard = 13
    End Enum

    '// Pic_area drawing constant.
    Public Shared PIC_AREA_SIZE As Integer = 24

    '// Menu item minimum height constant.
    Public Shared MIN_MENU_HEIGHT As Integer = 22

End Class
