' Colors the background of a classic Windows Forms menu bar through Win32 calls. CreateBrush
' builds a GDI brush from one color or from a gradient bitmap and keeps its handle in one shared
' field. Paint_MenuBar gives that handle to the menu as its background and redraws the form's menu
' bar. DeleteBrushObject frees the handle. Because every form shares the field, call CreateBrush
' first, and a later CreateBrush changes what the next Paint_MenuBar applies.
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class CustomMenuBarDrawing
    ''' <summary>
    ''' Mask flag telling SetMenuInfo to read only hbrBack from the structure.
    ''' </summary>
    Private Const MIM_BACKGROUND As Integer = &H2

    <StructLayout(LayoutKind.Sequential)>
    Private Structure MENUINFO
        Public cbSize As Integer
        Public fMask As Integer
        Public dwStyle As Integer
        Public cyMax As Integer
        Public hbrBack As IntPtr
        Public dwContextHelpID As Integer
        Public dwMenuData As IntPtr

        Public Sub New(ByVal owner As Control)
            ' Win32 checks cbSize against the structure's size, so it must hold the marshaled
            ' size.
            cbSize = Marshal.SizeOf(GetType(MENUINFO))
        End Sub
    End Structure

    Public Enum BrushStyle
        SingleColorBrush
        GradientColorBrush
    End Enum

    ' Creating new Brush object for Custom MenuBar drawing.
    Private Shared BarBrush As IntPtr

    Private Declare Function DrawMenuBar Lib "user32.dll" (ByVal hwnd As IntPtr) As Integer
    Private Declare Function SetMenuInfo Lib "user32.dll" (ByVal hmenu As IntPtr, ByRef mi As MENUINFO) As Integer
    Private Declare Function CreateSolidBrush Lib "gdi32.dll" (ByVal crColor As Integer) As IntPtr
    Private Declare Function CreatePatternBrush Lib "gdi32.dll" (ByVal hbmp As IntPtr) As IntPtr
    Private Declare Function DeleteObject Lib "gdi32.dll" (ByVal hObject As IntPtr) As Boolean

    '========================================================================
    ' Menu Bar Drawing
    '========================================================================

    Public Shared Sub Paint_MenuBar(ByVal form As Form, ByVal mnu As Menu)
        Dim mi As MENUINFO = New MENUINFO(form)

        mi.fMask = MIM_BACKGROUND
        mi.hbrBack = BarBrush

        SetMenuInfo(mnu.Handle, mi)
        ' Redraws the menu bar so the new background shows at once.
        DrawMenuBar(form.Handle)
    End Sub

    Public Shared Function CreateBrush(ByVal form As Form, ByVal brmode As BrushStyle, ByVal color As Color, ByVal grcolor2 As Color, Optional ByVal grmode As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal) As IntPtr
        Dim Win32Color As Integer
        Dim scrbmp As Bitmap
        Dim FillRect As Rectangle
        Dim LinGrBrush As Drawing2D.LinearGradientBrush

        If brmode = BrushStyle.SingleColorBrush Then
            ' ToOle gives a COLORREF in 0x00BBGGRR order, so red (255,0,0) becomes &HFF.
            Win32Color = ColorTranslator.ToOle(color)
            BarBrush = CreateSolidBrush(Win32Color)
        ElseIf brmode = BrushStyle.GradientColorBrush Then
            ' The bitmap is the form's width by the menu height, so one pattern tile spans the
            ' bar.
            scrbmp = New Bitmap(form.Width, SystemInformation.MenuHeight)
            Dim gr As Graphics = Graphics.FromImage(scrbmp)
            FillRect = New Rectangle(Point.Empty, scrbmp.Size)
            LinGrBrush = New Drawing2D.LinearGradientBrush( _
                                           New Rectangle(Point.Empty, scrbmp.Size), _
                                           color, _
                                           grcolor2, _
                                           grmode)
            gr.FillRectangle(LinGrBrush, FillRect)
            Dim hbmp As IntPtr = scrbmp.GetHbitmap()
            BarBrush = CreatePatternBrush(hbmp)
            DeleteObject(hbmp)
            gr.Dispose()
            scrbmp.Dispose()
            LinGrBrush.Dispose()
        End If
        ' Any other brmode leaves BarBrush as it was and returns that handle.
        Return BarBrush
    End Function

    Public Shared Sub DeleteBrushObject()
        ' BarBrush keeps the freed value, so call CreateBrush again before painting.
        DeleteObject(BarBrush)
    End Sub
End Class
