Imports System.ComponentModel
Imports Esri.Dorvito.Common.Logging

''' <summary>
''' Base class of the non-visual components (menu skinner, step executer) that are dropped on a form, with
''' logging as BaseForm has it.
''' </summary>
Public Class BaseComponent
    Inherits Component

    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
