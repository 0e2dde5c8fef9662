Imports System.Drawing
Imports System.Windows.Forms
Imports Esri.Dorvito.Common.Logging

''' <summary>
''' A base class for the forms and dialogs, like BaseControl for the controls: logging, the popup and a
''' neat line drawn above the button area at the bottom of the form.
''' </summary>
Public Class BaseForm
    Inherits Form

    Private mnNeatLineHeight As Integer = 45
    Private mnNeatLineMargin As Integer = 8
    Private mbNeatLineShow As Boolean

    ''' <summary>The distance of the neat line from the bottom of the client area.</summary>
    Public Property NeatLineHeight() As Integer
        Get
            Return mnNeatLineHeight
        End Get
        Set(ByVal value As Integer)
            mnNeatLineHeight = value
            Invalidate()
        End Set
    End Property

    ''' <summary>The space left free at both ends of the neat line.</summary>
    Public Property NeatLineMargin() As Integer
        Get
            Return mnNeatLineMargin
        End Get
        Set(ByVal value As Integer)
            mnNeatLineMargin = value
            Invalidate()
        End Set
    End Property

    Public Property NeatLineShow() As Boolean
        Get
            Return mbNeatLineShow
        End Get
        Set(ByVal value As Boolean)
            mbNeatLineShow = value
            Invalidate()
        End Set
    End Property

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        If mbNeatLineShow Then
            Dim y As Integer = ClientSize.Height - mnNeatLineHeight
            e.Graphics.DrawLine(SystemPens.ControlDark, mnNeatLineMargin, y, ClientSize.Width - mnNeatLineMargin, y)
            e.Graphics.DrawLine(SystemPens.ControlLightLight, mnNeatLineMargin, y + 1, ClientSize.Width - mnNeatLineMargin, y + 1)
        End If
    End Sub

    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        MyBase.OnResize(e)
        If mbNeatLineShow Then Invalidate()
    End Sub

    ''' <summary>Shows the object's text in a popup at a point in this form's client coordinates.</summary>
    Protected Overridable Sub ShowPopup(ByVal objToShow As Object, ByVal ptLocation As Point)
        ShowPopup(objToShow, ptLocation, Nothing)
    End Sub

    Protected Overridable Sub ShowPopup(ByVal objToShow As Object, ByVal ptLocation As Point, ByVal caption As String)
        If objToShow IsNot Nothing Then
            Dim frm As New InfoForm
            frm.Message = objToShow.ToString
            If caption IsNot Nothing Then frm.Caption = caption
            frm.InitialLocation = PointToScreen(ptLocation)
            frm.ShowDialog(Me)
            frm.Dispose()
        End If
    End Sub

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
