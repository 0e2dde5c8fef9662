Imports ESRI.ArcGIS.esriSystem
Imports ESRI.ArcGIS.Framework

''' <summary>
''' Shows the host's progress dialog over a window while a long task runs: Create opens it, each
''' StepAndContinue moves the bar one step and shows the next message, Clear closes it.
''' </summary>
Public Class CProgressDlgHelper

    Protected mipApp As IApplication
    Protected mipProgressor As IStepProgressor

    Public Sub New(ByVal ipApp As IApplication)
        mipApp = ipApp
    End Sub

    Public Sub Create(ByVal sMessage As String, ByVal hWnd As Integer, ByVal bCancelEnabled As Boolean, _
                      ByVal iMin As Integer, ByVal iMax As Integer, ByVal iStep As Integer)
        Dim ipFactory As IProgressDialogFactory = New ProgressDialogFactory
        mipProgressor = ipFactory.Create(Nothing, hWnd)
        mipProgressor.MinRange = iMin
        mipProgressor.MaxRange = iMax
        mipProgressor.StepValue = iStep
        mipProgressor.Message = sMessage
        Dim ipDialog As IProgressDialog2 = CType(mipProgressor, IProgressDialog2)
        ipDialog.CancelEnabled = bCancelEnabled
        ipDialog.Title = mipApp.Name
        ipDialog.ShowDialog()
    End Sub

    Public Sub StepAndContinue(ByVal sMessage As String)
        mipProgressor.Message = sMessage
        mipProgressor.Step()
    End Sub

    Public Sub Clear()
        If mipProgressor IsNot Nothing Then
            CType(mipProgressor, IProgressDialog2).HideDialog()
            mipProgressor = Nothing
        End If
    End Sub

End Class
