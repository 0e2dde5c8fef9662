Imports System.ComponentModel
Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Watches the Windows clipboard through the hidden viewer window frmMonitor and tells, on each change,
''' whether the new contents pass the owner's check (for example, to enable the paste commands).
''' </summary>
Public Class ClipboardMonitor
    Inherits Component

    Private WithEvents mpMonitor As frmMonitor
    Private mpCheckData As Func(Of Boolean)

    Public Event ClipboardChanged(ByVal sender As Object, ByVal e As ClipboardChangedEventArgs)

    Public Sub New(ByVal container As IContainer)
        If container IsNot Nothing Then container.Add(Me)
    End Sub

    Public ReadOnly Property IsMonitoring() As Boolean
        Get
            Return mpMonitor IsNot Nothing
        End Get
    End Property

    ''' <summary>Registers the viewer window; checkData judges the clipboard contents after each change.</summary>
    Public Sub StartMonitoring(ByVal checkData As Func(Of Boolean))
        If IsMonitoring Then Return
        mpCheckData = checkData
        mpMonitor = New frmMonitor With {.ShowInTaskbar = False, .Opacity = 0, .Logger = NewLogger.DefaultLogger}
        ' The window joins the clipboard viewer chain (user32) when it loads; elsewhere there is no chain to join.
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then
            mpMonitor.Show()
            mpMonitor.Hide()
        Else
            NewLogger.DefaultLogger.Log("ClipboardMonitor: no clipboard viewer chain on this platform")
        End If
    End Sub

    Public Sub StopMonitoring()
        If Not IsMonitoring Then Return
        If Environment.OSVersion.Platform = PlatformID.Win32NT Then mpMonitor.Close()
        mpMonitor.Dispose()
        mpMonitor = Nothing
    End Sub

    Private Sub mpMonitor_ClipboardChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mpMonitor.ClipboardChanged
        RaiseEvent ClipboardChanged(Me, New ClipboardChangedEventArgs(mpCheckData IsNot Nothing AndAlso mpCheckData()))
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then StopMonitoring()
        MyBase.Dispose(disposing)
    End Sub
End Class

''' <summary>Tells whether the clipboard now holds data that the owner can use.</summary>
Public Class ClipboardChangedEventArgs
    Inherits EventArgs

    Public ReadOnly Property DataOk() As Boolean

    Public Sub New(ByVal bDataOk As Boolean)
        DataOk = bDataOk
    End Sub
End Class
