' A dialog that lists map-document-to-task associations from a ConfigParameters set as a two-level
' tree, and lets the user tick which pairs to import or export. LoadItems builds the tree on Load,
' and the check handlers keep the action button enabled only while something is ticked. The action
' button collects every fully checked task under a ticked map document into a new "Associations"
' set. In import mode that set is handed back through SelectedItems and the form closes. In export
' mode it is written as XML to a file the user picks.
Imports System.Collections.Specialized
Imports System.Windows.Forms
Imports Esri.Dorvito.Windows.Controls
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Common.Config

Public Class frmImportExportAssociations
    Private mbImport As Boolean = True
    Private mpParams As ConfigParameters
    ''' <summary>
    ''' Stays Nothing unless an import finishes with at least one pair, so callers read
    ''' SelectedItems after the dialog closes and treat Nothing as cancelled.
    ''' </summary>
    Private mSelItems As ConfigParameters = Nothing
    Public Sub New(ByVal pParams As ConfigParameters, ByVal bImport As Boolean)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mbImport = bImport
        mpParams = pParams

    End Sub
    Public ReadOnly Property SelectedItems() As ConfigParameters
        Get
            Return mSelItems
        End Get
    End Property
    Private Sub frmImportExportAssocations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadItems()

        'setup form for export or import
        If mbImport Then
            Me.Text = My.Resources.sImportAssocationsCaption
            btnImportExport.Text = My.Resources.sImport
            ToolTip1.SetToolTip(btnImportExport, My.Resources.sImportTooltip)
        Else
            Me.Text = My.Resources.sExportAssocationsCaption
            btnImportExport.Text = My.Resources.sExport
            ToolTip1.SetToolTip(btnImportExport, My.Resources.sExportTooltip)
        End If
        ' Starts disabled because nothing is checked yet. AfterCheck turns it on once any node is
        ' checked.
        btnImportExport.Enabled = False

    End Sub
    Private Sub tvwAssocations_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwAssociations.AfterSelect
        ' Selecting a node flips its check box, so a click on the label ticks it as well, and this
        ' raises AfterCheck.
        If tvwAssociations.SelectedNode IsNot Nothing Then tvwAssociations.SelectedNode.Checked = Not tvwAssociations.SelectedNode.Checked

    End Sub
    Private Sub tvwAssocations_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvwAssociations.AfterCheck
        Dim bEnable As Boolean = False
        For Each pNode As TreeNode In tvwAssociations.Nodes
            ' Only top-level map nodes are scanned, and any state but Unchecked counts. This
            ' relies on a partly checked child tree showing on its parent.
            If tvwAssociations.GetChecked(pNode) <> TriStateTreeView.CheckState.Unchecked Then
                bEnable = True
                Exit For
            End If
        Next
        btnImportExport.Enabled = bEnable
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click
        For Each pNode As TreeNode In tvwAssociations.Nodes
            tvwAssociations.SetChecked(pNode, TriStateTreeView.CheckState.Checked)
        Next
    End Sub
    Private Sub btnClearAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearAll.Click
        For Each pNode As TreeNode In tvwAssociations.Nodes
            tvwAssociations.SetChecked(pNode, TriStateTreeView.CheckState.Unchecked)
        Next
    End Sub
    Private Sub btnImportExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExport.Click
        Dim pParams As New ConfigParameters("Associations")

        'Validate - MXD required else ignore
        For Each pMXDNode As TreeNode In tvwAssociations.Nodes

            'node is unchecked then skip
            If tvwAssociations.GetChecked(pMXDNode) = TriStateTreeView.CheckState.Unchecked Then
                ' A map node with no checked tasks adds nothing, so only its children need
                ' examining.
                Continue For
            End If

            Dim pTaskNode As TreeNode

            For Each pTaskNode In pMXDNode.Nodes

                ' Partial states are skipped, and only fully checked tasks are taken.
                If tvwAssociations.GetChecked(pTaskNode) = TriStateTreeView.CheckState.Checked Then
                    ' Each pair becomes its own one-entry dictionary, so a map may appear many
                    ' times. For example, "a.mxd" with tasks T1 and T2 both checked yields
                    ' {a.mxd:T1} and {a.mxd:T2}.
                    Dim pHash As HybridDictionary = New HybridDictionary
                    pHash.Add(pMXDNode.Text, pTaskNode.Text)

                    pParams.Add(pHash)
                End If
            Next
        Next
        Try
            Dim sFilename As String
            Dim sMsg As String = ""

            If mbImport Then
                If pParams.RawParameters.Count = 0 Then
                    MsgBox(My.Resources.sImportAssociationsError, MsgBoxStyle.Information, My.Resources.sImportAssocationsCaption)
                    Exit Sub
                End If
                mSelItems = pParams
                Me.Close()
            Else
                If pParams.RawParameters.Count = 0 Then
                    MsgBox(My.Resources.sImportAssociationsSelError, MsgBoxStyle.Information, My.Resources.sExportAssocationsCaption)
                    Exit Sub
                End If

                'open dialog to save
                Dim pCD As New Esri.Dorvito.Windows.CommonDlgSupport
                pCD.InitialFolder = "c:\"
                sFilename = Esri.Dorvito.Windows.CommonDlgSupport.SaveFileAs(Nothing, My.Resources.sExportAssocationsCaption, My.Resources.sAssociationFilter)
                ' A zero-length name means the save dialog was cancelled.
                If sFilename.Length = 0 Then Exit Sub

                Dim sDir As String = System.IO.Path.GetDirectoryName(sFilename)


                'check to make sure it doesn't conflict with MS directory
                If sDir.ToLower.StartsWith(TAMCommon.AllUsersTAMPath.ToLower) Or sDir.ToLower.StartsWith(TAMCommon.CurrentUserTAMPath.ToLower) Then
                    MsgBox(String.Format(My.Resources.sExportAssociationsFolderError, sDir), MsgBoxStyle.Exclamation, My.Resources.sExportAssocationsCaption)
                    Exit Sub
                End If
                Dim sOut As String = ""


                ' Serialising and file-writing errors are caught separately but land in the same
                ' sMsg, so the user sees a single message with the exception text appended.
                Try
                    sOut = pParams.WriteToXML(True)
                    ' An empty XML result writes no file and shows no message.
                    If sOut.Length > 0 Then
                        Try
                            TextFileIO.PutFileAsString(sFilename, sOut)
                        Catch ex As Exception
                            sMsg = String.Format(My.Resources.sExportAssociationsError, sFilename) & ex.Message
                        End Try
                    End If
                Catch ex As Exception
                    sMsg = String.Format(My.Resources.sExportAssociationsError, sFilename) & ex.Message
                End Try
                If sMsg.Length > 0 Then MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Resources.sExportAssocationsCaption)
            End If

        Finally
            pParams = Nothing
        End Try

    End Sub
    Private Sub LoadItems()
        tvwAssociations.BeginUpdate()
        If tvwAssociations.Nodes.Count > 0 Then tvwAssociations.Nodes.Clear()
        ' Only keys ending in ".mxd" (case-sensitive) become map nodes. Every other entry is
        ' ignored.
        Dim pEnum As IDictionaryEnumerator = mpParams.RawParameters.GetEnumerator
        Dim de As DictionaryEntry
        Dim pNode As TreeNode
        Do While (pEnum.MoveNext)
            de = CType(pEnum.Current, DictionaryEntry)
            Dim sKey As String = de.Key.ToString
            If sKey.EndsWith(".mxd") Then
                ' Tree nodes are keyed by the map path, so a second entry for the same map adds
                ' its tasks under the existing node.
                If tvwAssociations.Nodes.ContainsKey(sKey) Then
                    pNode = tvwAssociations.Nodes.Item(sKey)
                Else
                    pNode = tvwAssociations.Nodes.Add(sKey, sKey)
                End If
                ' The value holds a comma-separated task list, so "T1,T2" gives two child nodes.
                ' Items are not trimmed, and an empty value yields one blank child.
                Dim sSplits() As String = de.Value.ToString.Split(",".ToCharArray)
                For Each sItem As String In sSplits
                    pNode.Nodes.Add(sItem)
                Next
            End If

        Loop
        tvwAssociations.EndUpdate()
        ' The tree is expanded after EndUpdate so that every task is visible at once.
        tvwAssociations.ExpandAll()
    End Sub
End Class
