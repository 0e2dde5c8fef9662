' A dialog for editing a parameter string in one of several styles: a drop-down, a multi-select
' list, a file-browse box with optional extra arguments, or free text. The caller sets the
' write-only properties and Parameters before the form loads. The Load handler reads them once to
' choose and fill a single group box. ParamValues and Parameters are both semicolon-separated. On
' OK the edited values are written back into Parameters, joined by semicolons, and DialogResult is
' OK; Cancel leaves Parameters unchanged.
Imports System.ComponentModel

Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common

Partial Public Class CmdItemParams

  ''' <summary>
  ''' Characters that the free-text box's Validating handler rejects; the same array is listed to
  ''' the user in the warning message.
  ''' </summary>
  Private ReadOnly mInvalidChars() As Char = {"@"c, "#"c, Chr(34), "<"c, ">"c, "&"c}
  ''' <summary>
  ''' Defaults to None, which falls through to the Case Else free-text group in both Load and OK.
  ''' </summary>
  Private mStyle As enumParameterDialogEditStyle = enumParameterDialogEditStyle.None
  Private mbUsingEditTemplates As Boolean
  ''' <summary>
  ''' Semicolon-separated choices for the drop-down and list styles; the browse button uses it
  ''' instead as the OpenFileDialog filter string.
  ''' </summary>
  Private msParamValues As String = ""
  ''' <summary>
  ''' Current parameter value, read on Load for preselection and replaced on OK; the Parameters
  ''' setter turns Nothing into an empty string.
  ''' </summary>
  Private msParams As String
  Private msText As String = ""

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

    'Add any initialization after the InitializeComponent() call
    msParams = ""
  End Sub

#Region " Custom Methods "
  Public WriteOnly Property UsingEditTemplates() As Boolean
    Set(ByVal value As Boolean)
      mbUsingEditTemplates = value
    End Set
  End Property

  Public WriteOnly Property Style() As enumParameterDialogEditStyle
    Set(ByVal Value As enumParameterDialogEditStyle)
      mStyle = Value
    End Set
  End Property

  Public WriteOnly Property ParamValues() As String
    Set(ByVal Value As String)
      msParamValues = Value
    End Set
  End Property

  Public Property Parameters() As String
    Get
      Return Me.msParams
    End Get
    Set(ByVal Value As String)
      If Value Is Nothing Then
        Value = String.Empty
      End If
      Me.msParams = Value
    End Set
  End Property

  Public WriteOnly Property DialogText() As String
    Set(ByVal Value As String)
      msText = Value
    End Set
  End Property

  ''' <summary>
  ''' Picks one group box for mStyle, fills its controls from the fields, then shows and places it.
  ''' Every branch must set oGroupBox, or the code after the Select would fail on Nothing.
  ''' </summary>
  Private Sub CmdItemParams_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    Dim oGroupBox As GroupBox = Nothing
    Dim oParamItem As ParamItem
    Dim sTemp As String
    Dim iSelection As Integer = -1

    Select Case mStyle
      Case enumParameterDialogEditStyle.ComboBox 'Registered Parameters
        oGroupBox = Me.grpParamDropDown
        ' Empty entries are skipped, so "a;;b;" adds only a and b.
        Dim aParams() As String = msParamValues.Split(";".ToCharArray)
        For Each sTemp In aParams
          If sTemp.Length > 0 Then
            oParamItem = New ParamItem(sTemp)
            Me.cmbDropDown.Items.Add(oParamItem)
          End If
        Next sTemp
        If msParams.Length > 0 Then
          Dim iIndex As Integer
          For iIndex = 0 To Me.cmbDropDown.Items.Count - 1
            oParamItem = Me.cmbDropDown.Items(iIndex)
            ' The match is case-insensitive on the item's internal string; with no Exit For, the
            ' last matching item is the one selected.
            If oParamItem.ToStringInternal.ToLower.CompareTo(Me.msParams.ToLower) = 0 Then
              iSelection = iIndex
            End If
          Next
        End If
        If iSelection >= 0 Then
          Me.cmbDropDown.SelectedIndex = iSelection
        End If
        If msText.Length > 0 Then
          Me.lblDropDown.Text = msText
        End If
      Case enumParameterDialogEditStyle.List 'Layers/Other Controls
        oGroupBox = Me.grpParamList
        'need to create a filter, by default, exclude "additional layers" item
        Dim sFilterVal As String = ""
        If mbUsingEditTemplates Then
          ' Entries containing this identifier are left out of the list; which identifier is used
          ' depends on UsingEditTemplates.
          sFilterVal = "{C671B640-83B9-11D2-850C-0000F875B9C6}"
        Else
          sFilterVal = "{605F0528-1B64-4862-93B1-484A2C534EA3}"
        End If
        Dim aParams() As String = msParamValues.Split(";".ToCharArray)
        For Each sTemp In aParams
          If sTemp.Length > 0 AndAlso Not sTemp.Contains(sFilterVal) Then
            oParamItem = New ParamItem(sTemp)
            Me.lstParams.Items.Add(oParamItem)
          End If
        Next sTemp
        ' Each saved value selects the first item that matches it case-insensitively; values with
        ' no match are ignored.
        Me.lstParams.SelectedItems.Clear()
        If msParams.Length > 0 Then
          aParams = msParams.Split(";".ToCharArray)
          For Each sTemp In aParams
            For iIndex As Integer = 0 To Me.lstParams.Items.Count - 1
              oParamItem = Me.lstParams.Items.Item(iIndex)
              If oParamItem.ToStringInternal.ToLower.CompareTo(sTemp.ToLower) = 0 Then
                Me.lstParams.SelectedIndices.Add(iIndex)
                Exit For
              End If
            Next
          Next sTemp
        End If
        If msText.Length > 0 Then
          Me.lblList.Text = msText
        End If
      Case enumParameterDialogEditStyle.BrowseSingle 'Known file types for associated output
        oGroupBox = Me.grpParamBrowse
        Me.chkAppParams.Enabled = False
        ' Only a value with no semicolon is loaded into the browse box here; the additional box is
        ' cleared and the checkbox unchecked.
        Dim asTemp() As String = msParams.Split(";".ToCharArray)
        Select Case asTemp.Length
          Case 1
            Me.txtParamsBrowse.Text = msParams
            Me.txtParamsAdditional.Text = ""
            Me.chkAppParams.Checked = False
        End Select
        If msText.Length > 0 Then
          Me.lblBrowse.Text = msText
        End If
      Case enumParameterDialogEditStyle.BrowseSingleWithAdditional
        oGroupBox = Me.grpParamBrowse
        Me.chkAppParams.Enabled = True
        Dim asTemp() As String = msParams.Split(";".ToCharArray)
        ' One part fills just the file box. Two parts, such as "file.txt;-x", put file.txt in the
        ' file box, put -x in the additional box and tick the checkbox. Other counts leave the
        ' controls as they were.
        Select Case asTemp.Length
          Case 1
            Me.txtParamsBrowse.Text = msParams
            Me.txtParamsAdditional.Text = ""
            Me.chkAppParams.Checked = False
          Case 2
            Me.txtParamsBrowse.Text = asTemp(0)
            Me.txtParamsAdditional.Text = asTemp(1)
            Me.chkAppParams.Checked = True
        End Select
        If msText.Length > 0 Then
          Me.lblBrowse.Text = msText
        End If
      Case Else
        oGroupBox = Me.grpParamOther
        Me.txtParamsOther.Text = msParams
        If msText.Length > 0 Then
          Me.lblOther.Text = msText
        End If
    End Select

    'Show the appropriate group and size the form accordingly
    oGroupBox.Visible = True
    ' The form height follows the shown group, so a 200-pixel group gives a 310-pixel form. The
    ' group is then reparented to the form at a fixed position and width.
    Me.Height = oGroupBox.Height + 110
    oGroupBox.Parent = Me
    oGroupBox.Left = 4
    oGroupBox.Top = 45
    oGroupBox.Width = 535
  End Sub

  Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
    ' Set before the style branch so the dialog reports OK whatever is read back.
    Me.DialogResult = System.Windows.Forms.DialogResult.OK
    Select Case mStyle
      Case enumParameterDialogEditStyle.ComboBox 'Registered Parameters
        ' With no selection, msParams keeps the value it had before the dialog opened.
        If Me.cmbDropDown.SelectedIndex >= 0 Then
          Dim oParamItem As ParamItem = Me.cmbDropDown.SelectedItem
          msParams = oParamItem.ToStringInternal
        End If
      Case enumParameterDialogEditStyle.List 'Layers/Other Controls
        Dim oItems As ListBox.SelectedObjectCollection = Me.lstParams.SelectedItems
        Dim oParamItem As ParamItem
        msParams = ""
        If oItems.Count > 0 Then
          For Each oParamItem In oItems
            ' Each item is prefixed with a semicolon and the leading one is then removed, so A and
            ' B give ";A;B" and then "A;B". With nothing selected, Parameters becomes empty.
            msParams = msParams & ";" & oParamItem.ToStringInternal
          Next
          msParams = msParams.Substring(1)
        End If
      Case enumParameterDialogEditStyle.BrowseSingle  'Browse for file with single parameters
        msParams = Me.txtParamsBrowse.Text
      Case enumParameterDialogEditStyle.BrowseSingleWithAdditional 'Browse for file(s) with single parameters and additional args
        msParams = Me.txtParamsBrowse.Text
        ' Extra arguments are appended only when the checkbox is ticked, giving the two-part form
        ' that Load splits apart.
        If Me.chkAppParams.Checked = True Then msParams = msParams & ";" & Me.txtParamsAdditional.Text
      Case Else
        msParams = Me.txtParamsOther.Text
    End Select
    ' Keeps the Parameters getter from ever returning Nothing.
    If msParams Is Nothing Then msParams = String.Empty
    Me.Close()
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub txtParams_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtParamsOther.Validating
    e.Cancel = False
    ' Empty text passes. Any character from mInvalidChars shows a warning and cancels validation,
    ' which keeps focus in the box.
    If txtParamsOther.Text IsNot Nothing AndAlso txtParamsOther.Text.Length > 0 Then
      If txtParamsOther.Text.IndexOfAny(mInvalidChars) >= 0 Then
        MsgBox(My.Resources.Resources.sCommandParameterInvalidChars & "'" & New String(mInvalidChars) & "'", MsgBoxStyle.Exclamation, My.Resources.Resources.sCommandParameterInvalidCharsCaption)
        e.Cancel = True
      End If
    End If
  End Sub

  Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
    OpenFileDialog1.Title = My.Resources.Resources.sFileOpenDialogSelectFile
    ' The filter comes straight from ParamValues, so for browse styles it must be in
    ' OpenFileDialog filter format; the first filter is preselected.
    OpenFileDialog1.Filter = Me.msParamValues
    OpenFileDialog1.FilterIndex = 1
    OpenFileDialog1.FileName = ""

    If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
      txtParamsBrowse.Text = OpenFileDialog1.FileName
    End If
  End Sub

  Private Sub chkAppParams_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAppParams.CheckedChanged
    ' The additional-arguments box is editable only while the checkbox is ticked, which is also
    ' when OK appends its text.
    Me.txtParamsAdditional.Enabled = Me.chkAppParams.Checked
  End Sub

#End Region

End Class
