' Collects Win32 helpers: window z-order and parent constants, the culture LCID used for category
' lookups, and text for the last Win32 error. It also declares the P/Invoke entry points for
' FormatMessage, SetWindowPos, SetWindowLong, SetParent and GetParent. The error-text helpers read
' Marshal.GetLastWin32Error, so they give a meaningful result only when called right after a
' failing call declared with SetLastError.
Imports System.Runtime.InteropServices
Imports System.Text
Imports System.ComponentModel

Public Class WindowsPinvoke

#Region "FormatMessage Win32 function to retrieve last error"

    ''' <summary>
    ''' Makes FormatMessage look up the message id in the system message table, which is why no
    ''' source handle is passed.
    ''' </summary>
    Public Shared ReadOnly FORMAT_MESSAGE_FROM_SYSTEM As Integer = &H1000

#End Region

#Region "SetWindowPos Win32 function to set window z-order"

    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    ''' <summary>
    ''' Special insert-after handles for SetWindowPos: 0 places at the top, 1 at the bottom, -1
    ''' makes topmost and -2 removes topmost.
    ''' </summary>
    Public Shared ReadOnly HWND_BOTTOM As IntPtr = New IntPtr(1)
    Public Shared ReadOnly HWND_NOTOPMOST As IntPtr = New IntPtr(-2)
    Public Shared ReadOnly HWND_TOP As IntPtr = New IntPtr(0)
    Public Shared ReadOnly HWND_TOPMOST As IntPtr = New IntPtr(-1)
    ''' <summary>
    ''' These are bit flags combined with Or. For example, SWP_NOMOVE Or SWP_NOSIZE = &amp;H3 keeps
    ''' position and size, so only the z-order changes.
    ''' </summary>
    Public Shared ReadOnly SWP_NOSIZE As Integer = &H1
    Public Shared ReadOnly SWP_NOMOVE As Integer = &H2
    Public Shared ReadOnly SWP_NOZORDER As Integer = &H4
    Public Shared ReadOnly SWP_NOACTIVATE As Integer = &H10
    Public Shared ReadOnly SWP_SHOWWINDOW As Integer = &H40

#End Region

#Region "Win32 API Contants for settinng window position"

    Public Shared ReadOnly SW_SHOW As Integer = 5

#End Region

#Region "Constants"

    Public Shared ReadOnly GWL_HWNDPARENT As Integer = -8

#End Region

    ''' <summary>
    ''' Uses the thread's current culture, not GetUserDefaultLCID, so changing CurrentCulture
    ''' changes the language of category descriptions. For example, en-US gives 1033.
    ''' </summary>
    Public Shared Function GetDefaultLCID() As Integer
        Return System.Threading.Thread.CurrentThread.CurrentCulture.LCID
    End Function

#Region "Last Error Message"

    Public Shared Function GetLastErrorMessage() As String
        Dim sb As New System.Text.StringBuilder(2048)
        ' GetLastWin32Error is evaluated as an argument before FormatMessage runs, so
        ' FormatMessage's own error code does not replace it. Language 0 lets the system choose.
        ' The 2048-character capacity is passed as nSize.
        Dim result As Integer = FormatMessage(FORMAT_MESSAGE_FROM_SYSTEM, IntPtr.Zero, Marshal.GetLastWin32Error(), 0, sb, sb.Capacity, IntPtr.Zero)

        ' FormatMessage returns the number of characters written, and 0 means it found no text for
        ' the code.
        If 0 <> result Then
            Return sb.ToString
        Else
            Return "Unrecognized error"
        End If
    End Function

#End Region

#Region "SetWindowPos Helper methods to set window as top-most"

    ''' <summary>
    ''' The zero coordinates and sizes are ignored because of NOMOVE and NOSIZE, so the window only
    ''' moves to the top of the z-order.
    ''' </summary>
    Public Shared Function SetWindowAsTop(ByVal hWnd As System.IntPtr) As Boolean
        ' Set window pos using win32 api. Returns TRUE if successful, else FALSE.
        Return SetWindowPos(hWnd, WindowsPinvoke.HWND_TOP, 0, 0, 0, 0, WindowsPinvoke.SWP_NOMOVE Or WindowsPinvoke.SWP_NOSIZE)
    End Function

    ''' <summary>
    ''' The caller picks the insert-after handle; for example, HWND_TOPMOST keeps the window above
    ''' non-topmost windows.
    ''' </summary>
    Public Shared Function SetWindowAsTop(ByVal hWnd As System.IntPtr, ByVal hWndInsertAfter As System.IntPtr) As Boolean
        ' Set window pos using win32 api. Returns TRUE if successful, else FALSE.
        Return SetWindowPos(hWnd, hWndInsertAfter, 0, 0, 0, 0, WindowsPinvoke.SWP_NOMOVE Or WindowsPinvoke.SWP_NOSIZE)
    End Function

#End Region

    ''' <summary>
    ''' Win32Exception resolves the same code to text. ToString adds the exception type name and
    ''' HRESULT to that text.
    ''' </summary>
    Public Shared Function GetLastErrorMessage2() As String
        Return New Win32Exception(Marshal.GetLastWin32Error()).ToString
    End Function

#Region "Win32 API Functions"

    <DllImport("kernel32.dll")> _
    Public Shared Function GetUserDefaultLCID() As Integer
    End Function

    ''' <summary>
    ''' Binds FormatMessageW explicitly with Unicode marshaling so the StringBuilder receives UTF-16
    ''' text.
    ''' </summary>
    <DllImport("Kernel32.dll", EntryPoint:="FormatMessageW", CharSet:=CharSet.Unicode, SetLastError:=True, CallingConvention:=CallingConvention.StdCall)> _
    Public Shared Function FormatMessage( _
        ByVal dwFlags As Integer, _
        ByRef lpSource As IntPtr, _
        ByVal dwMessageId As Integer, _
        ByVal dwLanguageId As Integer, _
        <Out()> ByVal lpBuffer As StringBuilder, _
        ByVal nSize As Integer, _
        ByRef Arguments As IntPtr _
        ) As Integer
    End Function

    Public Declare Function SetWindowPos Lib "user32.dll" (ByVal hWnd As System.IntPtr, ByVal hWndInsertAfter As System.IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal uFlags As Integer) As Boolean

    ''' <summary>
    ''' Returns the previous value at nIndex. A zero result is ambiguous, so the last error must be
    ''' checked to detect failure.
    ''' </summary>
    <DllImport("user32.dll", SetLastError:=True)> _
    Public Shared Function SetWindowLong(ByVal hWnd As IntPtr, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    End Function

    ''' <summary>
    ''' Returns the previous parent handle, or IntPtr.Zero when the call fails.
    ''' </summary>
    <DllImport("user32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function SetParent(ByVal hWndChild As IntPtr, ByVal hWndNewParent As IntPtr) As IntPtr
    End Function

    <DllImport("user32.dll", ExactSpelling:=True, SetLastError:=True)> _
    Public Shared Function GetParent(ByVal hWnd As IntPtr) As IntPtr
    End Function

#End Region

End Class
