' Modal dialog for editing a rich-text description. The caller sets Description before showing it,
' and Load copies it into rtb. OK copies rtb's RTF back, so Description returns the edited text
' only after OK.
Imports System.Windows.Forms
Imports System.ComponentModel

Public Class DescriptionEditorDlg

    Private msDescription As String

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        msDescription = ""

    End Sub

    Public Property Description() As String
        Get
            Return msDescription
        End Get
        Set(ByVal sRTF As String)
            msDescription = sRTF
            ' Before the handles exist, the value is only stored, and the Load handler later
            ' copies it into rtb.
            If Me.IsHandleCreated AndAlso rtb.IsHandleCreated Then
                rtb.Rtf = msDescription
            End If
        End Set
    End Property

    Private Sub DescriptionEditorDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rtb.Rtf = msDescription
        rtb.ShowStamp = False
        rtb.ShowOpen = False
        rtb.ShowSave = False

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        DialogResult = System.Windows.Forms.DialogResult.OK
        msDescription = rtb.Rtf
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Cancel leaves msDescription at the value last set.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()

    End Sub

End Class
