' A form that hosts the CtlAssociate1 control. On Load it passes the user profile settings and the
' current workflow name to the control's Init, and it closes itself when the control raises
' OnClose.
Imports System.Windows.Forms
Public Class frmAssociate
    Private mpUserParams As UserProfileParameters
    Private msCurrentWorkflow As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        msCurrentWorkflow = ""

    End Sub

    ''' <summary>
    ''' Load reads mpUserParams.UserParams, so this overload must supply the profile parameters
    ''' before the form is shown.
    ''' </summary>
    Public Sub New(ByVal pUserParams As UserProfileParameters, ByVal sCurrentWorkflow As String)
        InitializeComponent()

        mpUserParams = pUserParams
        msCurrentWorkflow = sCurrentWorkflow

    End Sub
    Private Sub frmAssociate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        CtlAssociate1.Init(mpUserParams.UserParams, msCurrentWorkflow)

    End Sub
    Private Sub CtlAssociate1_Close() Handles CtlAssociate1.OnClose
        Me.Close()

    End Sub
End Class
