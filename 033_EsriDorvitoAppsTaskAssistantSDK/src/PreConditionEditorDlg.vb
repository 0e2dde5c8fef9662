''' <summary>
''' Dialog that closes with OK or Cancel and can tick or untick every check box placed directly on
''' the form, keeping a cancelled flag that is reset to False whenever the form loads.
''' </summary>
Public Class PreConditionEditorDlg
#Region "Constructor"
  Public Sub New()

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub
#End Region

  Private mbCancelled As Boolean = False

  Private Sub PreConditionEditorDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    mbCancelled = False
  End Sub

  ''' <summary>
  ''' One shared handler serves several buttons and tells them apart by comparing the sender's
  ''' reference with each button field.
  ''' </summary>
  Private Sub btnForm_Click(sender As Object, ByVal e As System.EventArgs) Handles btnReset.Click, btnCancel.Click, btnOk.Click, btnSelectAll.Click, btnClearAll.Click
    Dim btButton As Button = CType(sender, Button)
    If btButton Is btnOk Then
      DialogResult = System.Windows.Forms.DialogResult.OK
      mbCancelled = False
      Close()
    ElseIf btButton Is btnCancel Then
      mbCancelled = True
      DialogResult = System.Windows.Forms.DialogResult.Cancel
      Close()
    ElseIf btButton Is btnSelectAll Then
      ' Only the form's own top-level controls are scanned, so check boxes nested inside panels or
      ' group boxes are left unchanged.
      For Each ctrl As System.Windows.Forms.Control In MyBase.Controls
        If TypeOf ctrl Is System.Windows.Forms.CheckBox Then
          DirectCast(ctrl, System.Windows.Forms.CheckBox).Checked = True
        End If
      Next
    ElseIf btButton Is btnClearAll Then
      For Each ctrl As System.Windows.Forms.Control In MyBase.Controls
        If TypeOf ctrl Is System.Windows.Forms.CheckBox Then
          DirectCast(ctrl, System.Windows.Forms.CheckBox).Checked = False
        End If
      Next
    End If

  End Sub

  Private Sub btnAdd_Click(sender As Object, e As System.EventArgs) Handles btnAdd.Click

  End Sub
End Class
