' Lets a Windows Forms designer attach owner-drawn appearance settings to MenuItem objects and
' wires those items for custom painting. Each per-item Set method fetches the item's MenuInfo
' record through GetMenuInfo, changes one field, and hands the record to AddOrRemoveIfNecessary.
' That method puts the item into or takes it out of the shared m_MenuInfo table, turns OwnerDraw
' on or off, and hooks the measure and draw events. Items directly on a MainMenu bar get the
' Parent_* handlers and all other items get the Client_* handlers. Those handlers size items here
' and pass painting to the MenuItemDrawing and MainMenuItemDrawing objects built in the
' constructor. Several per-item getters fall back to Shared component-wide values, so those
' defaults are seen by every skinner in the process.
Option Explicit On
Option Strict On

Imports System.Runtime.CompilerServices
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

''' <summary>
''' The designer serves ProvideProperty entries through Get and Set methods named after them, such
''' as GetSideBarImage and SetSideBarImage for "SideBarImage". Only objects for which CanExtend
''' returns True receive the extended properties.
''' </summary>
<ToolboxBitmap(GetType(ToolBoxBitmapBugFix), "KMMenuSkinner.ico")> _
<ProvideProperty("SideBarImage", GetType(MenuItem)), _
ProvideProperty("ImageList", GetType(KMMenuSkinner)), _
ProvideProperty("IconStyle", GetType(KMMenuSkinner)), _
ProvideProperty("SelectMenuStyle", GetType(KMMenuSkinner)), _
ProvideProperty("SelectMenuBarItemFillStyle", GetType(KMMenuSkinner)), _
ProvideProperty("ShadowUnderMenuBarMenuItem", GetType(KMMenuSkinner)), _
ProvideProperty("MenuBarItemShadowColor", GetType(KMMenuSkinner)), _
ProvideProperty("MenuBarColor", GetType(KMMenuSkinner)), _
ProvideProperty("BarColor", GetType(MenuItem)), _
ProvideProperty("MenuItemImageList", GetType(MenuItem)), _
ProvideProperty("ImageIndex", GetType(MenuItem)), _
ProvideProperty("BarImage", GetType(MenuItem)), _
ProvideProperty("MenuStyle", GetType(MenuItem)), _
ProvideProperty("MenuIconStyle", GetType(MenuItem)), _
ProvideProperty("MenuBarItemFillStyle", GetType(MenuItem)), _
ProvideProperty("SideBarRightColor", GetType(MenuItem)), _
ProvideProperty("ShadowUnderMBMItem", GetType(MenuItem)), _
ProvideProperty("MenuBarMenuItemShadowColor", GetType(MenuItem)), _
ProvideProperty("SideBarLeftColor", GetType(MenuItem)), _
ProvideProperty("MainMenuHiLiteColor1", GetType(MenuItem)), _
ProvideProperty("MainMenuHiLiteColor2", GetType(MenuItem)), _
ProvideProperty("HiLiteColor", GetType(MenuItem)), _
ProvideProperty("BorderColor", GetType(MenuItem)), _
ProvideProperty("CheckBoxBackColor", GetType(MenuItem)), _
ProvideProperty("CheckBoxHiLiteColor", GetType(MenuItem)), _
ProvideProperty("BackColor", GetType(MenuItem)), _
ProvideProperty("BackColorStyle", GetType(MenuItem)), _
ProvideProperty("GradientBackColorRight", GetType(MenuItem)), _
ProvideProperty("GradientBackColorLeft", GetType(MenuItem)), _
ProvideProperty("BackColorGradientMode", GetType(MenuItem)), _
ProvideProperty("MainMenuSelectionGradientColor1", GetType(MenuItem)), _
ProvideProperty("MainMenuSelectionGradientColor2", GetType(MenuItem)), _
ProvideProperty("HiLiteFontColor", GetType(MenuItem)), _
ProvideProperty("HiLiteFont", GetType(MenuItem)), _
ProvideProperty("MenuFontColor", GetType(MenuItem)), _
ProvideProperty("MenuFont", GetType(MenuItem))> _
Public Class KMMenuSkinner
    Inherits BaseComponent
    Implements IExtenderProvider


    ''' <summary>
    ''' The designer uses this constructor. It runs the parameterless constructor first, so the
    ''' drawing helpers exist before the component joins the container that will later dispose it.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub

    ''' <summary>
    ''' Builds the component container, then the two drawing helpers. Each helper is given this
    ''' skinner, so it must be created here and not in a field initialiser.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Component Designer.
        InitializeComponent()

        ' Both helpers live as long as the skinner. Client_DrawItem and Parent_DrawItem call them
        ' on every paint.
        mpMenuItemDrawing = New MenuItemDrawing(Me)
        mpMainMenuItemDrawing = New MainMenuItemDrawing(Me)
    End Sub

    'Component overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Item cleanup runs only on an explicit Dispose, not during finalisation. The MenuItems it
        ' touches are managed objects that may already be gone by then.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
            ' The shared table would otherwise keep this skinner's items, and through their
            ' handlers the skinner itself, alive after its form is gone.
            For Each menu_item As MenuItem In mMenuItems
                m_MenuInfo.Remove(menu_item)
                ' Switching OwnerDraw off hands painting back to the standard menu. Otherwise the
                ' item would raise DrawItem with no handler left to paint it.
                menu_item.OwnerDraw = False
                ' All four handlers are removed whether the item sits on the bar or in a dropdown.
                ' Removing a delegate that was never added does nothing, so there is no need to
                ' check which pair was attached.
                RemoveHandler menu_item.MeasureItem, AddressOf Me.Parent_MeasureItem
                RemoveHandler menu_item.DrawItem, AddressOf Me.Parent_DrawItem
                RemoveHandler menu_item.MeasureItem, AddressOf Me.Client_MeasureItem
                RemoveHandler menu_item.DrawItem, AddressOf Me.Client_DrawItem
            Next
            ' Cleared after the loop, because For Each over an ArrayList fails if the list is
            ' changed while it is being enumerated.
            mMenuItems.Clear()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Component Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

#Region "IExtendProvider Stuff"
    ''' <summary>
    ''' Restricts the extended properties to MenuItem instances. Any other component on the form
    ''' shows none of the per-item properties.
    ''' </summary>
    Public Function CanExtend(ByVal extendee As Object) _
      As Boolean Implements IExtenderProvider.CanExtend

        Return TypeOf extendee Is MenuItem
    End Function

#Region "Property Procedures"
#Region "Internal Vars"
    ''' <summary>
    ''' Holds the component-wide image list. Unlike the Shared fields below, it belongs to one
    ''' skinner instance. When it is set, GetMenuItemImageList, SetMenuItemImageList, GetImageIndex
    ''' and GetBarImage prefer it over any list stored on an item.
    ''' </summary>
    Public m_ImageList As System.Windows.Forms.ImageList 'ImageList
    ''' <summary>
    ''' These Shared fields back the skinner-level properties. Setting one on any skinner changes
    ''' the fallback value that every skinner's per-item getters return.
    ''' </summary>
    Public Shared m_MenuStyle As Globals.MenuStyles
    Public Shared m_IconStyle As Globals.IconStyle = Globals.IconStyle.IconNone
    Public Shared m_ShadowUnderMenuBarItem As Boolean = True
    Public Shared m_MenuBarItemShadowColor As Color = SystemColors.GrayText
    Public Shared m_MenuBarColor As Color = Color.LightSeaGreen
    ''' <summary>
    ''' Maps each MenuItem instance to its MenuInfo. Being Shared, it keeps a reference to every
    ''' item in it until that item is removed by AddOrRemoveIfNecessary or its skinner is disposed.
    ''' </summary>
    Public Shared m_MenuInfo As New Hashtable
    ''' <summary>
    ''' Without an initialiser this starts at the enum's zero value. The same holds for m_MenuStyle.
    ''' </summary>
    Public Shared m_MenuBarItemFillStyle As Globals.MenuBarItemFillStyles



#End Region

    ''' <summary>
    ''' Paints dropdown and context-menu items. It is created in the constructor and used by
    ''' Client_DrawItem.
    ''' </summary>
    Private mpMenuItemDrawing As MenuItemDrawing = Nothing
    ' The items this skinner put in the shared table, released when it is disposed.
    Private mMenuItems As New ArrayList
    ''' <summary>
    ''' Paints items that sit directly on a MainMenu bar. It is created in the constructor and used
    ''' by Parent_DrawItem.
    ''' </summary>
    Private mpMainMenuItemDrawing As MainMenuItemDrawing = Nothing


#Region "MenuInfo Class"
    ''' <summary>
    ''' The record of one item's appearance settings. The field initialisers double as the defaults:
    ''' several getters build a fresh MenuInfo and compare against it to decide whether an item
    ''' overrides the Shared value.
    ''' </summary>
    Public Class MenuInfo
        Public mnuStyle As Globals.MenuStyles
        Public MenuBarItemFillStyle As Globals.MenuBarItemFillStyles
        Public SideBarImage As Image
        Public SSUMBMItem As Boolean = True
        Public MBMItemSCol As Color = System.Drawing.SystemColors.GrayText
        Public MenuFont As Font = SystemInformation.MenuFont
        Public MenuFontColor As Color = Color.Black
        Public HiliteFont As Font = SystemInformation.MenuFont
        Public HiLiteFontColor As Color = Color.Black
        Public imgList As System.Windows.Forms.ImageList
        Public imgIndex As Integer = -1
        Public SideBar_RightColor As Color = Color.FromArgb(239, 237, 222)
        Public SideBar_LeftColor As Color = Color.FromArgb(239, 237, 222)
        Public HiLite_Color As Color = Color.FromArgb(189, 212, 236)
        Public MenuBarHiLite_Color1 As Color = Color.FromArgb(189, 212, 236)
        Public MenuBarHiLite_Color2 As Color = Color.FromArgb(189, 212, 236)
        Public Border_Color As Color = Color.FromArgb(91, 142, 193)
        Public m_BarColor As Color = Color.LightSeaGreen
        Public BackColor_Style As Globals.BackColorStyles = Globals.BackColorStyles.None
        Public Icon_Style As Globals.IconStyle = Globals.IconStyle.IconNone
        Public Back_Color As Color = Color.White
        Public ChkBoxBack_Color As Color = Color.White
        Public ChkBoxHiLite_Color As Color = Color.LightSkyBlue
        Public Back_GrColor1 As Color = Color.White
        Public Back_GrColor2 As Color = Color.White
        Public MainMenuSelection_GrColor1 As Color = Color.White
        Public MainMenuSelection_GrColor2 As Color = Color.White
        Public BackColor_GrMode As Drawing2D.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Horizontal

        ''' <summary>
        ''' Checks only the side bar image, the image index, the image list and MenuFont. Colours,
        ''' fonts other than MenuFont, and styles have no effect on the result. A fresh MenuInfo has
        ''' a non-Nothing MenuFont (SystemInformation.MenuFont), so it returns False, and an item
        ''' enters the table on its first Set call.
        ''' </summary>
        Public Function IsDefault() As Boolean
            Return (Me.SideBarImage Is Nothing) And _
              (Me.imgIndex = -1) And _
              (Me.MenuFont Is Nothing) And
              (Me.imgList Is Nothing) And
              (Me.MenuFont Is Nothing)
        End Function
    End Class

    ''' <summary>
    ''' When the item is in the table, this returns the stored object itself, so a setter's changes
    ''' take effect immediately. Otherwise it returns a new, unstored MenuInfo, which is kept only
    ''' if AddOrRemoveIfNecessary adds it.
    ''' </summary>
    Public Shared Function GetMenuInfo(ByVal menu_item As MenuItem) As MenuInfo
        If m_MenuInfo.Contains(menu_item) Then
            Return CType(m_MenuInfo(menu_item), MenuInfo)
        Else
            ' A getter called on an unregistered item therefore sees the MenuInfo initialiser
            ' values, for example Color.White for Back_Color.
            Return New MenuInfo
        End If
    End Function
    ''' <summary>
    ''' Keeps the table, mMenuItems, OwnerDraw and the event hooks in step with whether the record
    ''' holds anything beyond the defaults that IsDefault checks.
    ''' </summary>
    Private Sub AddOrRemoveIfNecessary(ByVal menu_item As MenuItem, ByVal menu_info As MenuInfo)
        ' Acts only when the two sides match. Default and present means remove; not default and
        ' absent means add. A non-default item already present needs no work, because its stored
        ' record was edited in place. A default item that is absent stays absent, and the edit is
        ' dropped.
        If (menu_info.IsDefault() = m_MenuInfo.Contains(menu_item)) Then
            'Either menu info is default and we are in the table
            'or menu info is not default and we are not in the table
            'so we have to do something
            If (menu_info.IsDefault()) Then
                'Remove from table
                m_MenuInfo.Remove(menu_item)
                ' If another skinner stored the item in the shared table, it is not in this list,
                ' and Remove leaves the list unchanged.
                mMenuItems.Remove(menu_item)
                menu_item.OwnerDraw = False
                ' WindowMenu is evaluated again here. The handler pair removed depends on the
                ' item's parent at removal time.
                If Me.WindowMenu(menu_item) Then
                    RemoveHandler menu_item.MeasureItem, _
                      AddressOf Me.Parent_MeasureItem
                    RemoveHandler menu_item.DrawItem, _
                      AddressOf Me.Parent_DrawItem
                Else
                    RemoveHandler menu_item.MeasureItem, _
                        AddressOf Me.Client_MeasureItem
                    RemoveHandler menu_item.DrawItem, _
                        AddressOf Me.Client_DrawItem
                End If
            Else
                'Add to table
                m_MenuInfo.Add(menu_item, menu_info)
                ' Recording the item here lets Dispose find and release every entry this skinner
                ' added to the shared table.
                mMenuItems.Add(menu_item)
                ' OwnerDraw must be True, or the menu never raises MeasureItem and DrawItem and
                ' the handlers below are never called.
                menu_item.OwnerDraw = True
                ' Top-level bar items get the Parent_* pair, which sets only the width. Every
                ' other item gets the Client_* pair, which also sets height and leaves room for
                ' images and shortcuts.
                If Me.WindowMenu(menu_item) Then
                    AddHandler menu_item.MeasureItem, _
                      AddressOf Me.Parent_MeasureItem
                    AddHandler menu_item.DrawItem, _
                      AddressOf Me.Parent_DrawItem
                Else
                    AddHandler menu_item.MeasureItem, _
                        AddressOf Me.Client_MeasureItem
                    AddHandler menu_item.DrawItem, _
                        AddressOf Me.Client_DrawItem
                End If
            End If
        End If
    End Sub
#End Region

#Region "SideBarImage"
    <Category("Appearance"), DefaultValue(GetType(Image), Nothing)> _
     Public Function GetSideBarImage(ByVal menu_item As MenuItem) As Image
        ' Reads the stored side bar image, or Nothing when the item has no record.
        Return GetMenuInfo(menu_item).SideBarImage
    End Function
    <Category("Appearance"), DefaultValue(GetType(Image), Nothing)> _
     Public Sub SetSideBarImage(ByVal menu_item As MenuItem, ByVal menu_image As Image)
        ' A SideBarImage that is not Nothing makes IsDefault False, so the item is registered for
        ' owner drawing.
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.SideBarImage = menu_image
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "BarImage"
    ''' <summary>
    ''' Produces a 16×16 copy of the item's picture for drawing. The copy comes from the image list
    ''' when an index of 0 or more is set, else from the side bar image, else Nothing. The image is
    ''' drawn at the canvas origin, so any part beyond 16 pixels is cut off.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Image), Nothing)> _
     Public Function GetBarImage(ByVal menu_item As MenuItem) As Image
        ' The index is looked up in the component's ImageList when one is set, otherwise in the
        ' list stored on the item.
        If Not IsNothing(GetMenuInfo(menu_item).imgList) AndAlso GetMenuInfo(menu_item).imgIndex > -1 Then
            ' The check above looks at the item's own list, but the image itself comes from
            ' GetMenuItemImageList, which prefers the component's list. An index past the end of
            ' that list makes Images.Item throw.
            Dim list_image As New Bitmap(16, 16)
            Dim g As Graphics = Graphics.FromImage(list_image)
            g.DrawImage(GetMenuItemImageList(menu_item).Images.Item(GetMenuInfo(menu_item).imgIndex), 0, 0)
            g.Dispose()
            ' The top-left pixel is the transparency key. If it is already fully transparent
            ' (alpha 0) nothing changes. Otherwise MakeTransparent clears every pixel of that
            ' exact colour, not only the corner.
            If list_image.GetPixel(0, 0).A > 0 Then
                list_image.MakeTransparent(list_image.GetPixel(0, 0))
            End If
            Return list_image
        ElseIf Not IsNothing(GetMenuInfo(menu_item).SideBarImage) Then
            Dim side_bar_image As New Bitmap(16, 16)
            Dim g2 As Graphics = Graphics.FromImage(side_bar_image)
            g2.DrawImage(GetMenuInfo(menu_item).SideBarImage, 0, 0)
            g2.Dispose()
            If side_bar_image.GetPixel(0, 0).A > 0 Then
                side_bar_image.MakeTransparent(side_bar_image.GetPixel(0, 0))
            End If
            Return side_bar_image
        Else
            Return Nothing
        End If
    End Function
#End Region

#Region "ImageList"
    ''' <summary>
    ''' Returns the component-wide list when one is set, whatever the item stores. Otherwise it
    ''' returns the item's own list, which is Nothing for unregistered items.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(ImageList), Nothing)> _
    Public Function GetMenuItemImageList(ByVal menu_item As MenuItem) As ImageList
        If Not IsNothing(m_ImageList) Then
            Return m_ImageList
        Else
            Return GetMenuInfo(menu_item).imgList
        End If
    End Function
    ''' <summary>
    ''' While the component ImageList is set, the argument is ignored and the component's list is
    ''' stored instead. Either way a non-Nothing list makes IsDefault False.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(ImageList), Nothing)> _
    Public Sub SetMenuItemImageList(ByVal menu_item As MenuItem, ByVal menu_imagelist As ImageList)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        If Not IsNothing(m_ImageList) Then
            Info.imgList = m_ImageList
        Else
            Info.imgList = menu_imagelist
        End If

        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
    ''' <summary>
    ''' Setting this does not update lists already stored on items, but GetMenuItemImageList and
    ''' GetImageIndex read it directly on each call.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(ImageList), Nothing)> _
    Public Property ImageList() As ImageList
        Get
            Return m_ImageList
        End Get
        Set(ByVal Value As ImageList)
            m_ImageList = Value
        End Set
    End Property
#End Region

#Region "IconStyle"
    ''' <summary>
    ''' Writes the Shared m_IconStyle. That is the fallback for every item whose own Icon_Style
    ''' equals the MenuInfo default, IconNone.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Globals.IconStyle), Nothing)> _
     Public Property IconStyle() As Globals.IconStyle
        Get
            Return m_IconStyle
        End Get
        Set(ByVal Value As Globals.IconStyle)
            m_IconStyle = Value
        End Set
    End Property
    ''' <summary>
    ''' Example: an item set to a non-IconNone style returns that style. An item set back to
    ''' IconNone returns the Shared m_IconStyle, so a per-item IconNone cannot override a different
    ''' component-wide style.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Globals.IconStyle), Nothing)> _
    Public Function GetMenuIconStyle(ByVal menu_item As MenuItem) As Globals.IconStyle
        ' The shared value is returned unless the item has its own non-default Icon_Style.
        If GetMenuInfo(menu_item).Icon_Style = New MenuInfo().Icon_Style Then
            Return m_IconStyle
        Else
            Return GetMenuInfo(menu_item).Icon_Style
        End If
    End Function
    <Browsable(False), DefaultValue(GetType(Globals.IconStyle), Nothing)> _
    Public Sub SetMenuIconStyle(ByVal menu_item As MenuItem, ByVal menuicon_style As Globals.IconStyle)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.Icon_Style = menuicon_style
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "Draw ShadowUnderMenuBarMenuItem"
    ''' <summary>
    ''' Backs the shadow fallback. It is Shared, so switching it off on one skinner affects items on
    ''' every skinner.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Boolean), "True")> _
    Public Property ShadowUnderMenuBarMenuItem() As Boolean
        Get
            Return m_ShadowUnderMenuBarItem
        End Get
        Set(ByVal Value As Boolean)
            m_ShadowUnderMenuBarItem = Value
        End Set
    End Property
    ''' <summary>
    ''' Example: if an item sets SSUMBMItem to False, this returns False. If it sets True, that
    ''' matches the default, so the Shared value is returned, which may be False.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Boolean), Nothing)> _
    Public Function GetShadowUnderMBMItem(ByVal menu_item As MenuItem) As Boolean
        ' Same as GetMenuIconStyle: the shared value is used unless SSUMBMItem differs from its
        ' default.
        If GetMenuInfo(menu_item).SSUMBMItem = New MenuInfo().SSUMBMItem Then
            Return m_ShadowUnderMenuBarItem
        Else
            Return GetMenuInfo(menu_item).SSUMBMItem
        End If
    End Function
    <Browsable(False), DefaultValue(GetType(Boolean), Nothing)> _
    Public Sub SetShadowUnderMBMItem(ByVal menu_item As MenuItem, ByVal showshadow As Boolean)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.SSUMBMItem = showshadow
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MenuBarMenuItem ShadowColor"
    ''' <summary>
    ''' A per-item shadow colour equal to SystemColors.GrayText cannot be told apart from no
    ''' setting, so such an item shows the Shared colour instead.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Color), Nothing)> _
    Public Function GetMenuBarMenuItemShadowColor(ByVal menu_item As MenuItem) As Color
        ' The shared shadow colour is returned unless the item's MBMItemSCol differs from its
        ' default.
        If GetMenuInfo(menu_item).MBMItemSCol = New MenuInfo().MBMItemSCol Then
            Return m_MenuBarItemShadowColor
        Else
            Return GetMenuInfo(menu_item).MBMItemSCol
        End If
    End Function
    <Browsable(False), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetMenuBarMenuItemShadowColor(ByVal menu_item As MenuItem, ByVal shadow_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MBMItemSCol = shadow_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MenuBarItemShadowColor"
    ''' <summary>
    ''' The Shared fallback for GetMenuBarMenuItemShadowColor. Changing it affects every item whose
    ''' own shadow colour is still GrayText.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Property MenuBarItemShadowColor() As Color
        Get
            Return m_MenuBarItemShadowColor
        End Get
        Set(ByVal Value As Color)
            m_MenuBarItemShadowColor = Value
        End Set
    End Property
#End Region

#Region "MenuStyle"
    ''' <summary>
    ''' Writes the Shared m_MenuStyle that GetMenuStyle returns for items still on the enum's zero
    ''' value.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Globals.MenuStyles), Nothing)> _
    Public Property SelectMenuStyle() As Globals.MenuStyles
        Get
            Return m_MenuStyle
        End Get
        Set(ByVal Value As Globals.MenuStyles)
            m_MenuStyle = Value
        End Set
    End Property
#End Region

#Region "MenuBarItemFillStyle"
    ''' <summary>
    ''' Writes the Shared m_MenuBarItemFillStyle that GetMenuBarItemFillStyle falls back to.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Globals.MenuBarItemFillStyles), Nothing)> _
    Public Property SelectMenuBarItemFillStyle() As Globals.MenuBarItemFillStyles
        Get
            Return m_MenuBarItemFillStyle
        End Get
        Set(ByVal Value As Globals.MenuBarItemFillStyles)
            m_MenuBarItemFillStyle = Value
        End Set
    End Property
    ''' <summary>
    ''' The per-item default is the enum's zero value. Choosing that value for an item returns the
    ''' Shared fill style.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Globals.MenuBarItemFillStyles), Nothing)> _
    Public Function GetMenuBarItemFillStyle(ByVal menu_item As MenuItem) As Globals.MenuBarItemFillStyles
        ' The shared fill style is returned unless the item has its own non-default fill style.
        If GetMenuInfo(menu_item).MenuBarItemFillStyle = New MenuInfo().MenuBarItemFillStyle Then
            Return m_MenuBarItemFillStyle
        Else
            Return GetMenuInfo(menu_item).MenuBarItemFillStyle
        End If
    End Function
    <Browsable(False), DefaultValue(GetType(Globals.MenuBarItemFillStyles), Nothing)> _
    Public Sub SetMenuBarItemFillStyle(ByVal menu_item As MenuItem, ByVal menubaritemfill_style As Globals.MenuBarItemFillStyles)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MenuBarItemFillStyle = menubaritemfill_style
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "ImageIndex"
    ''' <summary>
    ''' Returns -1 whenever the component ImageList is Nothing, even if the item has its own list
    ''' and a stored index. The designer then shows no image selection.
    ''' </summary>
    <Category("Appearance"), _
      DefaultValue(-1), _
      TypeConverter(GetType(System.Windows.Forms.ImageIndexConverter)), _
      Editor("System.Windows.Forms.Design.ImageIndexEditor," & _
              "System.Design", GetType(System.Drawing.Design.UITypeEditor))> _
    Public Function GetImageIndex(ByVal menu_item As MenuItem) As Integer
        Dim imgList As System.Windows.Forms.ImageList
        imgList = m_ImageList
        ' Only the component-wide list is checked here, not the item's own list.
        If imgList Is Nothing Then
            Return -1
        Else
            Return GetMenuInfo(menu_item).imgIndex
        End If
    End Function

    ''' <summary>
    ''' Returns no value, so callers get the Integer default of 0. Setting an index other than -1
    ''' does not by itself make IsDefault False.
    ''' </summary>
    <Category("Appearance"), DefaultValue(-1), _
    TypeConverter(GetType(System.Windows.Forms.ImageIndexConverter)), _
    Editor("System.Windows.Forms.Design.ImageIndexEditor, System.Design", GetType(System.Drawing.Design.UITypeEditor))> _
    Public Function SetImageIndex(ByVal menu_item As MenuItem, ByVal menu_imageindex As Integer) As Integer
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.imgIndex = menu_imageindex
        AddOrRemoveIfNecessary(menu_item, Info)
    End Function
#End Region

#Region "MenuStyle"
    ''' <summary>
    ''' Same fallback pattern: an item whose mnuStyle still equals a fresh MenuInfo's value returns
    ''' the Shared m_MenuStyle.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Globals.MenuStyles), "None")> _
    Public Function GetMenuStyle(ByVal menu_item As MenuItem) As Globals.MenuStyles
        ' The shared menu style is returned unless the item has its own non-default style.
        If GetMenuInfo(menu_item).mnuStyle = New MenuInfo().mnuStyle Then
            Return m_MenuStyle
        Else
            Return GetMenuInfo(menu_item).mnuStyle
        End If
    End Function
    <Browsable(False), DefaultValue(GetType(Globals.MenuStyles), "None")> _
    Public Sub SetMenuStyle(ByVal menu_item As MenuItem, ByVal menu_style As Globals.MenuStyles)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.mnuStyle = menu_style
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MenuFont"
    ''' <summary>
    ''' Unregistered items report SystemInformation.MenuFont. Client_MeasureItem and
    ''' Parent_MeasureItem measure text with this font.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Drawing.Font), Nothing)> _
    Public Function GetMenuFont(ByVal menu_item As MenuItem) As Font
        Return GetMenuInfo(menu_item).MenuFont
    End Function
    ''' <summary>
    ''' Passing Nothing clears the font. If the image fields are also at their defaults, IsDefault
    ''' becomes True and AddOrRemoveIfNecessary drops the item from owner drawing.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Drawing.Font), Nothing)> _
    Public Sub SetMenuFont(ByVal menu_item As MenuItem, ByVal menu_font As Font)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        ' A stored font of Nothing is always replaced. An equal font is not stored again.
        If Info.MenuFont Is Nothing OrElse Not Info.MenuFont.Equals(menu_font) Then
            Info.MenuFont = menu_font
        End If
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MenuFontColor"
    ''' <summary>
    ''' From here to the end of the appearance regions, getters such as this return the item's own
    ''' value, or the MenuInfo initialiser when the item has no record. They never fall back to a
    ''' Shared value.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Function GetMenuFontColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).MenuFontColor
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetMenuFontColor(ByVal menu_item As MenuItem, ByVal menu_fontcolor As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MenuFontColor = menu_fontcolor
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "HiLiteFont"
    ''' <summary>
    ''' Unregistered items report SystemInformation.MenuFont, the same default as MenuFont.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Drawing.Font), Nothing)> _
    Public Function GetHiLiteFont(ByVal menu_item As MenuItem) As Font
        Return GetMenuInfo(menu_item).HiliteFont
    End Function
    <Category("Appearance"), DefaultValue(GetType(Drawing.Font), Nothing)> _
    Public Sub SetHiLiteFont(ByVal menu_item As MenuItem, ByVal menuhilite_font As Font)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        ' The new highlight font is compared with the current HiliteFont. It is stored only when
        ' it differs from it.
        If Info.HiliteFont Is Nothing OrElse Not Info.HiliteFont.Equals(menuhilite_font) Then
            Info.HiliteFont = menuhilite_font
        End If
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "HiLiteFontColor"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Function GetHiLiteFontColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).HiLiteFontColor
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetHiLiteFontColor(ByVal menu_item As MenuItem, ByVal menuhilite_fontcolor As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.HiLiteFontColor = menuhilite_fontcolor
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "SideBarRightColor"
    ''' <summary>
    ''' Unregistered items report the initialiser colour, the same value as the left side bar
    ''' colour.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Function GetSideBarRightColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).SideBar_RightColor
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetSideBarRightColor(ByVal menu_item As MenuItem, ByVal menubar_rcolor As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.SideBar_RightColor = menubar_rcolor
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "SideBarLeftColor"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Function GetSideBarLeftColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).SideBar_LeftColor
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetSideBarLeftColor(ByVal menu_item As MenuItem, ByVal menubar_lcolor As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.SideBar_LeftColor = menubar_lcolor
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "HiLiteColor"
    ''' <summary>
    ''' This default highlight colour is also the default for both main-menu highlight colours.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
      Public Function GetHiLiteColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).HiLite_Color
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetHiLiteColor(ByVal menu_item As MenuItem, ByVal menuitemhilite_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.HiLite_Color = menuitemhilite_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MenuBarColor"
    ''' <summary>
    ''' The Shared fallback for GetBarColor. It starts at LightSeaGreen, the same as
    ''' MenuInfo.m_BarColor.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Property MenuBarColor() As Color
        Get
            Return m_MenuBarColor
        End Get
        Set(ByVal Value As Color)
            m_MenuBarColor = Value
        End Set
    End Property
    ''' <summary>
    ''' Example: with MenuBarColor set to Navy, an item whose own bar colour is still LightSeaGreen
    ''' returns Navy. An item set to Red returns Red.
    ''' </summary>
    <Browsable(False), DefaultValue(GetType(Color), Nothing)> _
    Public Function GetBarColor(ByVal menu_item As MenuItem) As Color
        ' The shared m_MenuBarColor is returned unless the item's m_BarColor differs from its
        ' default.
        If GetMenuInfo(menu_item).m_BarColor = New MenuInfo().m_BarColor Then
            Return m_MenuBarColor
        Else
            Return GetMenuInfo(menu_item).m_BarColor
        End If
    End Function
    <Browsable(False), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetBarColor(ByVal menu_item As MenuItem, ByVal bar_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.m_BarColor = bar_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MenuBarHiLiteColor"
    ''' <summary>
    ''' Stored separately from the second highlight colour, although both start at the same
    ''' initialiser value.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
      Public Function GetMainMenuHiLiteColor1(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).MenuBarHiLite_Color1
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetMainMenuHiLiteColor1(ByVal menu_item As MenuItem, ByVal menuitemhilite_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MenuBarHiLite_Color1 = menuitemhilite_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MainMenuHiLiteColor2"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
     Public Function GetMainMenuHiLiteColor2(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).MenuBarHiLite_Color2
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetMainMenuHiLiteColor2(ByVal menu_item As MenuItem, ByVal menuitemhilite_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MenuBarHiLite_Color2 = menuitemhilite_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MainMenuSelectionGradientColor1"
    ''' <summary>
    ''' Both selection gradient colours start as White, so the gradient draws as a solid colour
    ''' until one of them is changed.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
     Public Function GetMainMenuSelectionGradientColor1(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).MainMenuSelection_GrColor1
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetMainMenuSelectionGradientColor1(ByVal menu_item As MenuItem, ByVal mainmenuselection_color1 As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MainMenuSelection_GrColor1 = mainmenuselection_color1
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "MainMenuSelectionGradientColor2"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
     Public Function GetMainMenuSelectionGradientColor2(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).MainMenuSelection_GrColor2
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetMainMenuSelectionGradientColor2(ByVal menu_item As MenuItem, ByVal mainmenuselection_color2 As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.MainMenuSelection_GrColor2 = mainmenuselection_color2
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "BorderColor"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
      Public Function GetBorderColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).Border_Color
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetBorderColor(ByVal menu_item As MenuItem, ByVal menuitemborder_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.Border_Color = menuitemborder_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "CheckBoxBackColor"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
      Public Function GetCheckBoxBackColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).ChkBoxBack_Color
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetCheckBoxBackColor(ByVal menu_item As MenuItem, ByVal chkboxback_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.ChkBoxBack_Color = chkboxback_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "CheckBoxHiLiteColor"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
      Public Function GetCheckBoxHiLiteColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).ChkBoxHiLite_Color
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetCheckBoxHiLiteColor(ByVal menu_item As MenuItem, ByVal chkboxhilite_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.ChkBoxHiLite_Color = chkboxhilite_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "BackColor"
    ''' <summary>
    ''' Back_Color, the two gradient colours, BackColor_Style and BackColor_GrMode are stored
    ''' independently. The setters do not check one against another.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
     Public Function GetBackColor(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).Back_Color
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetBackColor(ByVal menu_item As MenuItem, ByVal menuitemback_color As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.Back_Color = menuitemback_color
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "GradientBackColorRight"
    ''' <summary>
    ''' This Right property reads and writes Back_GrColor1, and the Left property uses
    ''' Back_GrColor2.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
     Public Function GetGradientBackColorRight(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).Back_GrColor1
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetGradientBackColorRight(ByVal menu_item As MenuItem, ByVal menuitemback_grcolor1 As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.Back_GrColor1 = menuitemback_grcolor1
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "GradientBackColorLeft"
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
     Public Function GetGradientBackColorLeft(ByVal menu_item As MenuItem) As Color
        Return GetMenuInfo(menu_item).Back_GrColor2
    End Function
    <Category("Appearance"), DefaultValue(GetType(Color), Nothing)> _
    Public Sub SetGradientBackColorLeft(ByVal menu_item As MenuItem, ByVal menuitemback_grcolor2 As Color)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.Back_GrColor2 = menuitemback_grcolor2
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "BackColorStyle"
    ''' <summary>
    ''' Unregistered items report BackColorStyles.None, the MenuInfo initialiser.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Globals.BackColorStyles), Nothing)> _
      Public Function GetBackColorStyle(ByVal menu_item As MenuItem) As Globals.BackColorStyles
        Return GetMenuInfo(menu_item).BackColor_Style
    End Function
    <Category("Appearance"), DefaultValue(GetType(Globals.BackColorStyles), "None")> _
    Public Sub SetBackColorStyle(ByVal menu_item As MenuItem, ByVal menuitemback_colorstyle As Globals.BackColorStyles)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.BackColor_Style = menuitemback_colorstyle
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

#Region "BackColorGradientMode"
    ''' <summary>
    ''' Unregistered items report LinearGradientMode.Horizontal, the MenuInfo initialiser.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Drawing2D.LinearGradientMode), Nothing)> _
     Public Function GetBackColorGradientMode(ByVal menu_item As MenuItem) As Drawing2D.LinearGradientMode
        Return GetMenuInfo(menu_item).BackColor_GrMode
    End Function
    <Category("Appearance"), DefaultValue(GetType(Drawing2D.LinearGradientMode), "Horizontal")> _
    Public Sub SetBackColorGradientMode(ByVal menu_item As MenuItem, ByVal menuitemback_grmode As Drawing2D.LinearGradientMode)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Info.BackColor_GrMode = menuitemback_grmode
        AddOrRemoveIfNecessary(menu_item, Info)
    End Sub
#End Region

    ''' <summary>
    ''' Same source choice as GetBarImage. It returns the image from the list or the side bar image
    ''' as it is, with no 16×16 canvas and no transparency key.
    ''' </summary>
    Public Function GetMenuItemPicture(ByVal menu_item As MenuItem) As Image
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        ' As in GetBarImage, the picture comes from the component's ImageList when set, otherwise
        ' from the item's list, unscaled.
        If Not IsNothing(Info.imgList) AndAlso Info.imgIndex > -1 Then
            ' An index at or past the end of the chosen list makes Images.Item throw.
            Return GetMenuItemImageList(menu_item).Images.Item(Info.imgIndex)
        Else
            Return Info.SideBarImage
        End If

    End Function
    ''' <summary>
    ''' True only when the item's direct parent is a MainMenu, meaning a top-level bar item. Nested
    ''' submenu items of a main menu return False.
    ''' </summary>
    Public Shared Function WindowMenu(ByVal menu_item As MenuItem) As Boolean
        Return (TypeOf menu_item.Parent Is MainMenu)
    End Function
    ''' <summary>
    ''' Precondition: the item must belong to a ContextMenu or a MainMenu. When it has no context
    ''' menu, GetMainMenu is dereferenced directly.
    ''' </summary>
    Public Shared Function RTLMenu(ByVal menu_item As MenuItem) As Boolean
        ' The context menu takes precedence. Any RightToLeft value other than No counts as right
        ' to left, including Inherit.
        If IsNothing(menu_item.GetContextMenu) Then
            Return menu_item.GetMainMenu.RightToLeft <> RightToLeft.No
        Else
            Return menu_item.GetContextMenu.RightToLeft <> RightToLeft.No
        End If
    End Function

    ''' <summary>
    ''' Sizes dropdown and context-menu items. It measures the label in the item's MenuFont, adds
    ''' the shortcut text width when shown, and reserves two picture areas.
    ''' </summary>
    Private Sub Client_MeasureItem(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim menu_item As MenuItem = CType(sender, MenuItem)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Dim text_size As SizeF

        ' A single hyphen is the standard menu separator. It gets a fixed 5-pixel height, and its
        ' width is left to the event's default.
        If menu_item.Text = "-" Then
            e.ItemHeight = 5
        Else
            ' The width and height come from the text measured in MenuFont, not in the highlight
            ' font.
            text_size = e.Graphics.MeasureString( _
              menu_item.Text, Info.MenuFont)
            Dim shortcut_width As Integer = 0
            Dim item_height As Integer
            ' Add in space for the shortcut.
            If menu_item.ShowShortcut Then
                ' The Shortcut enum is cast to Keys so the standard Keys converter can produce
                ' display text such as "Ctrl+S" for measuring.
                If Not menu_item.Shortcut = Shortcut.None Then
                    Dim shortcut_keys As Keys = CType(menu_item.Shortcut, System.Windows.Forms.Keys)
                    Dim shortcut_text As String = _
                      TypeDescriptor.GetConverter(GetType(Keys)). _
                      ConvertToString(shortcut_keys)
                    ' The measured float width is rounded by Convert.ToInt32, which uses banker's
                    ' rounding. A width of 42.5 becomes 42.
                    shortcut_width = Convert.ToInt32( _
                      e.Graphics.MeasureString(shortcut_text, _
                        Info.MenuFont).Width)
                End If
            End If

            ' Seven pixels of padding are added to the text height. Example: a 13-pixel text
            ' height gives 20, which is below 25, so the height becomes Globals.MIN_MENU_HEIGHT.
            item_height = Convert.ToInt32(text_size.Height) + 7
            If item_height < 25 Then
                item_height = Globals.MIN_MENU_HEIGHT
            End If

            e.ItemHeight = item_height
            ' A second floor: if the chosen height is still below MIN_MENU_HEIGHT, for example a
            ' padded height of 27 with a larger minimum, the height is set to a fixed 22.
            If e.ItemHeight < Globals.MIN_MENU_HEIGHT Then
                e.ItemHeight = 22
            End If


            ' Example: text 80 pixels wide with a 40-pixel shortcut gives 120 plus twice
            ' Globals.PIC_AREA_SIZE. One picture area sits on each side of the text.
            e.ItemWidth = Convert.ToInt32(text_size.Width) + _
              shortcut_width + _
              Globals.PIC_AREA_SIZE * 2

        End If
    End Sub

    ''' <summary>
    ''' Painting is handed entirely to the dropdown drawing helper, which receives the event data
    ''' and the item.
    ''' </summary>
    Private Sub Client_DrawItem(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.DrawItemEventArgs)
        mpMenuItemDrawing.DrawMenuItem(e, CType(sender, MenuItem))
    End Sub

#End Region

    ''' <summary>
    ''' Bar items get only a width: the text width in MenuFont, with no picture or padding space.
    ''' ItemHeight keeps the value the event supplied.
    ''' </summary>
    Private Sub Parent_MeasureItem(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.MeasureItemEventArgs)
        Dim menu_item As MenuItem = CType(sender, MenuItem)
        Dim Info As MenuInfo = GetMenuInfo(menu_item)
        Dim text_size As SizeF

        text_size = e.Graphics.MeasureString( _
          menu_item.Text, Info.MenuFont)

        ' Rounded with Convert.ToInt32, so a measured width of 57.6 gives 58.
        e.ItemWidth = Convert.ToInt32(text_size.Width)
    End Sub

    ''' <summary>
    ''' Top-level bar items are painted by the main-menu helper, not the dropdown helper.
    ''' </summary>
    Private Sub Parent_DrawItem(ByVal sender As Object, _
      ByVal e As System.Windows.Forms.DrawItemEventArgs)
        mpMainMenuItemDrawing.DrawMenuItem(e, CType(sender, MenuItem))
    End Sub

#End Region
End Class
