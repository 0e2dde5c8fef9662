Imports System.Windows.Forms
Imports System.Drawing
Imports Esri.Dorvito.Common.Logging

''' ---------------------------------------------------------------------------------------------------------------------
''' <summary>
''' A base class for the Custom Controls.
''' Contains convenient functionality like the Logging and the Popup.
''' </summary>
''' <remarks>
''' Naming convention for the methods:
''' <list type="bullet">
'''   <item>ShowPopup</item>
'''   <item>Log</item>
'''   <item>LogException</item>
''' </list>
''' </remarks>
''' ---------------------------------------------------------------------------------------------------------------------
Partial Public Class BaseControl
  Inherits UserControl

  ''' -------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Ctor.
  ''' </summary>
  ''' -------------------------------------------------------------------------------------------------------------------
  Public Sub New()
    InitializeComponent()
  End Sub

  ''' -------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' A method to display a popup form
  ''' at a given location which is 
  ''' relative to the top-left corner.
  ''' Assuming that the location is calculated
  ''' with the help of PointToClient (pass the
  ''' point only)
  ''' </summary>
  ''' 
  ''' <param name="objToShow">The object to show in the popup</param>
  ''' <param name="ptLocation">The location to show the popup</param>
  ''' -------------------------------------------------------------------------------------------------------------------
  Protected Overridable Sub ShowPopup(ByVal objToShow As Object, ByVal ptLocation As Point)
    ' A null object shows no popup; any other value is displayed through its ToString.
    If Not (objToShow Is Nothing) Then
      Dim frm As New InfoForm
      frm.Message = objToShow.ToString
      ' The point is taken in this control's client coordinates and turned into screen
      ' coordinates, e.g. with the control's client origin at screen (100, 200), a point of (10,
      ' 5) opens the popup at (110, 205).
      frm.InitialLocation = PointToScreen(ptLocation)
      ' ShowDialog blocks until the popup is closed, so the caller resumes only after the user
      ' dismisses it.
      frm.ShowDialog(ParentForm)
      frm.Dispose()
    End If
  End Sub

  ''' -------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' A method to display a popup form
  ''' at a given location which is 
  ''' relative to the top-left corner.
  ''' Assuming that the location is calculated
  ''' with the help of PointToClient (pass the
  ''' point only)
  ''' </summary>
  ''' 
  ''' <param name="objToShow">The object to show in the popup</param>
  ''' <param name="ptLocation">The location to show the popup</param>
  ''' <param name="caption">The caption of the popup window</param>
  ''' -------------------------------------------------------------------------------------------------------------------
  Protected Overridable Sub ShowPopup(ByVal objToShow As Object, ByVal ptLocation As Point, ByVal caption As String)
    ' Same rule as the single-caption overload: a null object shows nothing and the caption is
    ' ignored.
    If Not (objToShow Is Nothing) Then
      Dim frm As New InfoForm
      frm.Message = objToShow.ToString
      ' The caption is set before the dialog opens, so the window shows it from the start.
      frm.Caption = caption
      frm.InitialLocation = PointToScreen(ptLocation)
      frm.ShowDialog(ParentForm)
      frm.Dispose()
    End If
  End Sub

  ''' -------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Logs to the Log file.
  ''' </summary>
  ''' 
  ''' <param name="sMsg">The message to be logged</param>
  ''' -------------------------------------------------------------------------------------------------------------------
  Protected Overridable Sub Log(ByVal sMsg As String)
    ' Every derived control writes through the shared default logger, so overriding this redirects
    ' all of its log output.
    NewLogger.DefaultLogger.Log(sMsg)
  End Sub

  ''' -------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Logs an exception to the Log file.
  ''' </summary>
  ''' 
  ''' <param name="sMsg">The message to be logged</param>
  ''' <param name="ex">The exception to be logged</param>
  ''' -------------------------------------------------------------------------------------------------------------------
  Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
    ' The message and the exception are passed on together so the log entry keeps the context for
    ' the error.
    NewLogger.DefaultLogger.LogException(sMsg, ex)
  End Sub
End Class
