' Shows step info styles as checkable tree nodes so the user can choose which to import from a
' supplied list, or which to export from a style manager's styles to a file. The constructor used
' sets the mode, and SetWorkflowStyles must be called before the form loads if the list is to be
' narrowed to named styles. Loading fills the tree, skipping reserved styles. Checking any node
' enables the action button. On import the checked styles are kept for SelectedStyles to return
' after the form closes; on export they are written to a file the user picks, except when the file
' or its folder is refused.
Imports System.Collections.Specialized
Imports Esri.Dorvito.Apps.TaskAssistantSDK.ReadWriteStepInfoStyle
Imports Esri.Dorvito.Windows
Imports Esri.Dorvito.Common.IO.CommonFileFolder

Public Class frmImportExportStyles

	Private mbImport As Boolean = True
	Private lstExistingStyles As IList = Nothing
	Private mbWorkflowOnly As Boolean = False
	Private mWorkflowStyles As StringCollection = Nothing
	''' <summary>
	''' Stays Nothing until an import completes, so SelectedStyles returns Nothing after export or
	''' after closing without importing.
	''' </summary>
	Private mSelStyles As StepInfoStyleList = Nothing
	Private mpImageList As ImageList

	Public Sub New(ByVal pStyleManager As StyleManager)

		' This call is required by the designer.
		InitializeComponent()
		lstExistingStyles = pStyleManager.StepInfoStyles
		mbImport = False
		mpImageList = New ImageList()
		tvwStyles.ImageList = mpImageList
	End Sub

    Public Sub New(ByVal pStyles As IList)

        ' This call is required by the designer.
        InitializeComponent()
        lstExistingStyles = pStyles
        mbImport = True
        mpImageList = New ImageList()
        tvwStyles.ImageList = mpImageList
    End Sub

    Public Sub SetWorkflowStyles(ByVal sWorkflowStyles As StringCollection)
		mWorkflowStyles = sWorkflowStyles
		' Passing Nothing turns filtering off again, and LoadStyles then lists every non-reserved
		' style.
		mbWorkflowOnly = sWorkflowStyles IsNot Nothing
	End Sub

	Public Function SelectedStyles() As IList
		Return mSelStyles
	End Function

	Private Sub frmExportStyles_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		LoadStyles()
		If mbImport Then
			Me.Text = My.Resources.sImportStylesCaption
			btnImportExport.Text = My.Resources.sImportStyle
			ToolTip1.SetToolTip(btnImportExport, My.Resources.sImportToolTip)
		Else
			Me.Text = My.Resources.sExportStylesCaption
			btnImportExport.Text = My.Resources.sExportStyle
			ToolTip1.SetToolTip(btnImportExport, My.Resources.sExportToolTip)
		End If
		' The button stays disabled until a node's check state changes and AfterCheck finds a
		' checked node.
		btnImportExport.Enabled = False
	End Sub

	Private Sub tvwStyles_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwStyles.AfterSelect
		If (tvwStyles.SelectedNode IsNot Nothing) Then
			' Selecting a node flips its check box, so clicking a label works like clicking the
			' box, and AfterCheck then updates the button.
			tvwStyles.SelectedNode.Checked = Not tvwStyles.SelectedNode.Checked
		End If
	End Sub

	Private Sub tvwStyles_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwStyles.AfterCheck
		Dim bEnable As Boolean = False
		' Only top-level nodes are scanned, which covers the tree because LoadStyles adds no child
		' nodes.
		For Each tn As TreeNode In tvwStyles.Nodes
			If tn.Checked Then
				bEnable = True
				Exit For
			End If
		Next tn
		btnImportExport.Enabled = bEnable
	End Sub

	Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
		Me.Close()
	End Sub

	Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
		For i As Integer = 0 To tvwStyles.Nodes.Count - 1
			tvwStyles.Nodes(i).Checked = True
		Next i
		btnImportExport.Enabled = True
	End Sub

	Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
		For i As Integer = 0 To tvwStyles.Nodes.Count - 1
			tvwStyles.Nodes(i).Checked = False
		Next i
		btnImportExport.Enabled = False
	End Sub

	Private Sub btnImportExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExport.Click
		Dim selStyles As New StepInfoStyleList()
		For i As Integer = 0 To tvwStyles.Nodes.Count - 1
			If tvwStyles.Nodes(i).Checked Then
				Dim sName As String = tvwStyles.Nodes(i).Text
				' Styles are found again by the node text, which is the style name. The list given
				' to either constructor must be a StepInfoStyleList for this cast to succeed.
				selStyles.Add(CType(lstExistingStyles, StepInfoStyleList).FindStyle(sName))
			End If
		Next i

		If (mbImport) Then
			If (selStyles.Count = 0) Then
				MsgBox(My.Resources.sImportStylesError, MsgBoxStyle.Information, My.Resources.sImportStylesCaption)
				selStyles = Nothing
				Exit Sub
			End If
			mSelStyles = selStyles
			Me.Close()
		Else
			If (selStyles.Count = 0) Then
				MsgBox(My.Resources.sExportStylesError, MsgBoxStyle.Information, My.Resources.sExportStylesCaption)
				selStyles = Nothing
				Exit Sub
			End If

			Dim cdSupport As New CommonDlgSupport()
			cdSupport.InitialFolder = StyleManager.StepInfoStyleFolder

			Dim sFile As String = CommonDlgSupport.SaveFileAs(Nothing, My.Resources.sExportStylesCaption, TMSTYLEFILEFILTER)
			' A zero-length path means no file was chosen, so the dialog stays open and nothing is
			' written.
			If (sFile.Length = 0) Then
				selStyles = Nothing
				Exit Sub
			End If
			If StyleManager.IsTAStyleFile(sFile) Then
				MsgBox(String.Format(My.Resources.sExportStylesError2, sFile), MsgBoxStyle.Exclamation, My.Resources.sExportStylesCaption)
				selStyles = Nothing
				Exit Sub
			End If

			Dim sCasedFolder As String = System.IO.Path.GetDirectoryName(sFile)
			' Both folder paths are lowercased so that a difference in case alone still matches
			' the system style folder; the original casing is kept for the message.
			Dim sFolder As String = sCasedFolder.ToLower()
			If sFolder.CompareTo(StyleManager.SystemStylePath().ToLower()) = 0 Then
				MsgBox(String.Format(My.Resources.sExportStylesError3, sCasedFolder), MsgBoxStyle.Exclamation, My.Resources.sExportStylesCaption)
				selStyles = Nothing
				Exit Sub
			End If

			' Unlike import, export leaves the dialog open so more styles can be exported.
			ReadWriteStepInfoStyle.ExportStylesToFile(selStyles, sFile)
		End If
		selStyles = Nothing
	End Sub

	Private Sub LoadStyles()
		tvwStyles.BeginUpdate()
		If tvwStyles.Nodes.Count > 0 Then
			tvwStyles.Nodes.Clear()
		End If
        Dim pStyle As StepInfoStyle
        For Each pStyle In lstExistingStyles
            Dim pNode As TreeNode
            If Not pStyle.Reserved Then
                If Not mbWorkflowOnly Then
                    pNode = tvwStyles.Nodes.Add(pStyle.Name)
                    If pStyle.DefaultImage IsNot Nothing Then
                        ' The returned image index is also used as the selected image, so a node
                        ' keeps the same icon when it is selected.
                        pNode.ImageIndex = ImageListUtilities.AddImageToList(mpImageList, pStyle.DefaultImage)
                        pNode.SelectedImageIndex = pNode.ImageIndex
                    End If
                    pNode.ForeColor = pStyle.FontColor
                    pNode.NodeFont = New Font(tvwStyles.Font, pStyle.FontStyle)
                ElseIf mbWorkflowOnly And mWorkflowStyles.Contains(pStyle.Name) Then
                    pNode = tvwStyles.Nodes.Add(pStyle.Name)
                    If pStyle.DefaultImage IsNot Nothing Then
                        pNode.ImageIndex = ImageListUtilities.AddImageToList(mpImageList, pStyle.DefaultImage)
                        pNode.SelectedImageIndex = pNode.ImageIndex
                    End If
                    pNode.ForeColor = pStyle.FontColor
                    pNode.NodeFont = New Font(tvwStyles.Font, pStyle.FontStyle)
                End If
            End If
        Next pStyle
        For Each pNode As TreeNode In tvwStyles.Nodes
            If pNode.ImageIndex = -1 Then
                ' Nodes that have no image get an index one past the last image (with 3 images,
                ' index 3) instead of keeping -1, which would defer to the tree's own image
                ' setting.
                pNode.ImageIndex = mpImageList.Images.Count
                pNode.SelectedImageIndex = pNode.ImageIndex
            End If
        Next
		' Sorting by node text happens once, after all nodes are added, while updates are still
		' suspended.
		tvwStyles.Sort()
		tvwStyles.EndUpdate()
	End Sub


End Class
