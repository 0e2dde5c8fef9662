Option Strict Off
Option Explicit On

Imports System.Collections.Specialized
Imports System.Drawing
Imports System.Runtime.InteropServices
Imports System.Text

Imports Esri.Dorvito.Apps.TaskAssistantSDK.Common
Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Windows.Controls

''' <summary>
''' Lets the user link workflow files to mxd files, remove those links, and import or export them,
''' all stored in the ConfigParameters passed to Init.
''' </summary>
Public Class ctlAssociate
    Inherits BaseControl

    ''' <summary>
    ''' Raised only by the close button. The host decides what closing means.
    ''' </summary>
    Public Event OnClose()

    Private mbPaintLine As Boolean = True
    Private mpParams As ConfigParameters
    Private msCurrentWorkflow As String
    Private mbAllowImportExport As Boolean = False
    Private mbAllowClose As Boolean = False
    ''' <summary>
    ''' Returns the number of characters written into ShortPath, or 0 if the call fails.
    ''' </summary>
    Public Declare Auto Function GetShortPathName Lib "kernel32.dll" (ByVal longPath As String, _
                                                                      <MarshalAs(UnmanagedType.LPTStr)> ByVal ShortPath As System.Text.StringBuilder, _
                                                                      <MarshalAs(UnmanagedType.U4)> ByVal bufferSize As Integer) As Int32

    ''' <summary>
    ''' the init function of the Associate Control
    ''' </summary>
    ''' <param name="pParams">holds the associations</param>
    ''' <param name="sCurrentWorkflow">the current workflow, the user is working with in TaskAssistant</param>
    Public Sub Init(ByVal pParams As ConfigParameters, ByVal sCurrentWorkflow As String)

        ' Every Add, Replace and Remove in this control acts on this instance, so the caller sees
        ' the changes directly.
        mpParams = pParams 'reference on the passed in configparamters
        msCurrentWorkflow = sCurrentWorkflow

        'fill the listbox
        Call LoadAssociations()

        btnRemove.Enabled = False

        'the workflow is passed in from the mainform
        'its a clear indicator, and I chose to set the workflow textbox to the current workflow
        Try
            edtMXD.Text = GetNameOfMXD()
            ToolTip1.SetToolTip(edtMXD, edtMXD.Text)

            ' If sCurrentWorkflow is Nothing, .Length throws. The Catch below then clears both
            ' boxes and restores the default tooltips.
            If msCurrentWorkflow.Length > 0 Then 'has a workflow
                edtWorkflow.Text = msCurrentWorkflow
                ToolTip1.SetToolTip(edtWorkflow, edtWorkflow.Text)
            Else
                edtWorkflow.Text = ""
                ToolTip1.SetToolTip(edtWorkflow, "")
            End If


            'try to select the current mouse in the listbox
            If (edtMXD.Text.Length > 0) And (lstMXD.Items.Contains(edtMXD.Text)) Then
                lstMXD.SelectedIndices.Clear()
                lstMXD.SelectedIndices.Add(lstMXD.Items.IndexOf(edtMXD.Text))
            End If

            Call EnableButtons()
            Call ReposLabels()

        Catch ex As Exception
            edtMXD.Text = ""
            edtWorkflow.Text = ""
            ToolTip1.SetToolTip(edtMXD, My.Resources.sAssociateMXDTooltip)
            ToolTip1.SetToolTip(edtWorkflow, My.Resources.sAssociateWorkflowTooltip)
        End Try
     
    End Sub

    ''' <summary>
    ''' gets or sets the painting of the line for the icf's
    ''' </summary>
    Public Property PaintLine() As Boolean
        Get
            Return mbPaintLine
        End Get
        Set(ByVal Value As Boolean)
            mbPaintLine = Value
            Refresh()
        End Set
    End Property

    ''' <summary>
    ''' gets or sets a boolean to show the close button
    ''' </summary>
    Public Property AllowClose() As Boolean
        Get
            Return mbAllowClose
        End Get
        Set(ByVal Value As Boolean)
            mbAllowClose = Value
            btnClose.Visible = mbAllowClose
            Dim iSpace As Integer = 6
            If btnClose.Visible Then

                ' Remove sits 6 pixels left of Close, and Remove All 6 pixels left of Remove. For
                ' example, Close at X=400 with Remove 75 wide puts Remove at 319.
                btnRemove.Location = New Point(btnClose.Location.X - btnRemove.Width - iSpace, btnRemove.Location.Y)
                btnRemoveAll.Location = New Point(btnRemove.Location.X - btnRemoveAll.Width - iSpace, btnRemove.Location.Y)

            Else

                ' With Close hidden, Remove takes Close's position.
                btnRemove.Location = New Point(btnClose.Location.X, btnRemove.Location.Y)
                btnRemoveAll.Location = New Point(btnRemove.Location.X - btnRemoveAll.Width - iSpace, btnRemove.Location.Y)

            End If
        End Set
    End Property

    ''' <summary>
    ''' gets or sets a boolean, toggles the visibility of the ANT-Buttons
    ''' </summary>
    Public Property AllowImportExport() As Boolean
        Get
            Return mbAllowImportExport
        End Get
        Set(ByVal Value As Boolean)
            mbAllowImportExport = Value
            btnImport.Visible = mbAllowImportExport
            btnExport.Visible = mbAllowImportExport
        End Set
    End Property

    Private Sub ctlAssociate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Runs the setters so button visibility and positions match the fields even when the
        ' properties were never assigned.
        AllowImportExport = mbAllowImportExport
        AllowClose = mbAllowClose

        Dim iSpace As Integer = 6


        ' The right edge is kept fixed while the left edge follows the label. For example, a right
        ' edge of 300 and a new left of 80 give a width of 220.
        Dim iRight As Integer = edtWorkflow.Right
        edtWorkflow.Left = lblWorkflow.Right + iSpace
        edtMXD.Left = edtWorkflow.Left
        edtWorkflow.Width = iRight - edtWorkflow.Left
        edtMXD.Width = edtWorkflow.Width

    End Sub

    ''' <summary>
    ''' close the form
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        RaiseEvent OnClose()
    End Sub

    ''' <summary>
    ''' reads information from screen and associates workflow-file to mxd-file
    ''' </summary>
    Private Sub btnAssociate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAssociate.Click

        'is there a specified mxd-file in the edtMXD load it to mxd
        If edtMXD.Text.Length = 0 Then 'no mxd specified -> error
            MsgBox(My.Resources.sAssociateMXDError, MsgBoxStyle.Information, My.Resources.sAssociateCaption)
            Exit Sub
        End If

        'is there a specified workflow-file in the edtWorkflow load it to workflow
        If edtWorkflow.Text.Length = 0 Then 'no workflow specified -> error
            MsgBox(My.Resources.sAssociateWorkflowError, MsgBoxStyle.Information, My.Resources.sAssociateCaption)
            Exit Sub
        End If

        '1. create a mxd-mapping;
        'a) workflowfile
        Dim pwr As WorkflowReader

        Dim sWorkflowFile As String = edtWorkflow.Text
        pwr = New WorkflowReader

        Me.Cursor = Cursors.WaitCursor

        'Connect to the worflow Document
        Try
            ' Exit Sub inside the Try still runs the Finally, so the wait cursor is always reset.
            If Not pwr.IsTAMWorkflowFile(sWorkflowFile) Then
                MsgBox(My.Resources.sAssociateErrror2, MsgBoxStyle.Information, My.Resources.sAssociateCaption)
                Exit Sub
            End If

            ' Normalised the same way as the stored values so the duplicate check below compares
            ' like with like.
            Dim sWorkflow As String = ShortPathWorkflow(Workflow)
            ' File name only. For example, "C:\maps\city" becomes "city.mxd", which is the key
            ' used in the parameters.
            Dim sMXD As String = MXD

            Dim bExists As Boolean = False
            'does the mxd already have this workflow?
            If mpParams.HasParameter(sMXD) Then

                Dim sWF As String
                ' Each mxd key maps to one comma-separated string of workflow paths. Both sides
                ' are put through ShortPathWorkflow and lowercased, so a short and a long spelling
                ' of the same path, in any letter case, count as a duplicate.
                For Each sWF In mpParams.RawParameters.Item(sMXD).ToString.Split(",".ToCharArray())
                    sWF = ShortPathWorkflow(sWF.Trim)
                    If sWorkflow.ToLower.CompareTo(sWF.ToLower) = 0 Then
                        bExists = True
                    End If

                Next

            End If 'end of: if mpParams.HasParameter(sMXD) Then
            If bExists Then
                MsgBox(My.Resources.sAssociateError, MsgBoxStyle.Information, My.Resources.sAssociateCaption)
                Exit Sub
            End If

            'if we get here, we are allowed to associate them
            Dim hd As New HybridDictionary
            hd.Add(sMXD, sWorkflow)
            mpParams.Add(hd)

            'reload massive
            Call LoadAssociations()
            Call EnableButtons()
        Catch ex As System.ApplicationException
            ' ApplicationException messages are shown to the user. Any other exception gets a
            ' generic message naming the file.
            MsgBox(My.Resources.sWorkflowLoadError & " " & ex.Message, MsgBoxStyle.Exclamation, String.Format(My.Resources.sWorkflowLoadErrorCaption, sWorkflowFile))
        Catch ex As Exception
            MsgBox(String.Format(My.Resources.sWorkflowLoadError2, sWorkflowFile), MsgBoxStyle.Exclamation, String.Format(My.Resources.sWorkflowLoadErrorCaption, sWorkflowFile))
        Finally
            Me.Cursor = Cursors.Default
        End Try


    End Sub

    ''' <summary>
    ''' let the user choose another MXD-file
    ''' </summary>
    Private Sub btnMxD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMxD.Click

        'use an openfiledialog to associate mxd_file and workflow-file
        OpenFileDialog1.FileName = "" 'reset the filename of the openfiledialog
        OpenFileDialog1.Filter = My.Resources.sOpenDocArcMapFilter 'set the filter of the openfiledialog
        OpenFileDialog1.Title = My.Resources.sAssociateChooseMXDCaption 'set the caption of openfiledialog 
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            edtMXD.Text = OpenFileDialog1.FileName
            ToolTip1.SetToolTip(edtMXD, OpenFileDialog1.FileName)
        End If

    End Sub

    ''' <summary>
    ''' let the user choose another workflow-file
    ''' </summary>
    Private Sub btnWorkflow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWorkflow.Click

        OpenFileDialog1.FileName = "" 'reset the filename of the openfiledialog
        OpenFileDialog1.Filter = My.Resources.sOpenDocTAMFilter 'set the filter of the openfiledialog
        OpenFileDialog1.Title = My.Resources.sAssociateChooseWorkflowCaption 'set the caption of openfiledialog 
        OpenFileDialog1.InitialDirectory = TaskAssistantControlGlobal.LastUsedWorkflowPath
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            edtWorkflow.Text = OpenFileDialog1.FileName
            ToolTip1.SetToolTip(edtWorkflow, OpenFileDialog1.FileName)

            ' Remembers the folder so the next workflow dialog opens there.
            TaskAssistantControlGlobal.LastUsedWorkflowPath = FileName.GetPathFromFile(OpenFileDialog1.FileName, False)
        End If

    End Sub

    ''' <summary>
    ''' process selection on mxd-file in left listbox
    ''' </summary>
    Private Sub lstMXD_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstMXD.SelectedIndexChanged
        Call EnableButtons() 'enable and disable the buttons

        'deselection
        'nothing to do here
        If lstMXD.SelectedIndex >= 0 Then

            Dim sMxD As String = lstMXD.Items.Item(lstMXD.SelectedIndex).ToString
            ToolTip1.SetToolTip(lstMXD, sMxD)
            ' Cleared because the workflow list is refilled for the newly selected mxd.
            ToolTip1.SetToolTip(lstWorkflows, "")
            'fill the workflowslistbox with associated workflows
            lstWorkflows.Items.Clear()

            If mpParams.HasParameter(sMxD) Then

                Dim sWF As String
                For Each sWF In mpParams.RawParameters.Item(sMxD).ToString.Split(",".ToCharArray())
                    ' Entries shown here carry one trailing space, so any code that reads them
                    ' back must Trim them before storing or comparing. The removal loop does this
                    ' when it rebuilds the stored list.
                    lstWorkflows.Items.Add(ShortPathWorkflow(sWF.Trim) & " ") 'due to multiselection the last one has to be excluded, so an extra space is needed
                Next

            End If

            ' Called again after the list is filled, so the buttons reflect the new contents.
            Call EnableButtons() 'enable and disable the buttons
        End If

    End Sub

    Private Sub lstWorkflows_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWorkflows.SelectedIndexChanged
        Call EnableButtons()

        'show selected workflow in tooltip 
        If lstWorkflows.SelectedIndex >= 0 Then
            Dim sFile As String = lstWorkflows.Items.Item(lstWorkflows.SelectedIndex).ToString
            ToolTip1.SetToolTip(lstWorkflows, sFile) 'set the tip to the listboxes
        End If

    End Sub

    ''' <summary>
    ''' remove selected association
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemove.Click

        Dim iIndex As Integer
        Dim sMXD As String
        Dim sWorkflows As String
        Dim iIndex2 As Integer
        If lstMXD.SelectedIndices.Count >= 0 Then 'for each one, selected in the mxd-listbox

            For iIndex = 0 To lstMXD.SelectedIndices.Count - 1 'for each one, selected in the mxd-listbox
                'iIndex.value contains the index of the currently selected item
                Dim iIndex3 As Integer = lstMXD.SelectedIndices.Item(iIndex)

                'get the mxd
                sMXD = lstMXD.Items.Item(iIndex3).ToString
                sWorkflows = "" 'reset the listbox

                ' The stored list is rebuilt from the workflows that are not selected. For
                ' example, with A, B and C listed and B selected, the mxd keeps "A,C". If no
                ' workflow is selected, or all of them are, the result is empty and the whole mxd
                ' entry is removed below.
                If lstWorkflows.SelectedIndices.Count > 0 Then 'if workflows are selected, check and prepare them for reinsertion
                    '   load each of the workflows
                    For iIndex2 = 0 To lstWorkflows.Items.Count - 1
                        'reselect the selected ones
                        If Not lstWorkflows.SelectedIndices.Contains(iIndex2) Then 'wenn nicht in der Selectierten Liste enthalten, dann übernehmen

                            If sWorkflows.Length = 0 Then
                                sWorkflows = lstWorkflows.Items.Item(iIndex2).ToString.Trim
                            Else
                                sWorkflows = sWorkflows & "," & lstWorkflows.Items.Item(iIndex2).ToString.Trim
                            End If

                        End If

                    Next

                End If

                If sWorkflows.Length > 0 Then 'if workflows are selected, delete ONLY them
                    'update the item
                    Dim hd As New HybridDictionary
                    hd.Add(sMXD, sWorkflows)
                    mpParams.Replace(hd)
                Else 'delete all of the mxd
                    ' Replace overwrites the mxd's workflow string, while Remove drops the key
                    ' completely.
                    mpParams.Remove(sMXD)
                End If
            Next iIndex

            'reload the items
            sMXD = lstMXD.Items.Item(lstMXD.SelectedIndex).ToString
            ' The name was read just above, before the reload. LoadAssociations clears the list
            ' and selects the first item, so the earlier selection is restored afterwards when the
            ' mxd still exists.
            Call LoadAssociations()
            Call EnableButtons()

            'try to select the current mouse in the listbox
            If (sMXD.Length > 0) And (lstMXD.Items.Contains(sMXD)) Then
                lstMXD.SelectedIndices.Clear()
                lstMXD.SelectedIndices.Add(lstMXD.Items.IndexOf(sMXD))
            End If

        End If

    End Sub

    ''' <summary>
    ''' remove all selected associations
    ''' </summary>
    Private Sub btnRemoveAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveAll.Click

        If MsgBox(My.Resources.sAssociateRemoveAll, MsgBoxStyle.YesNo + MsgBoxStyle.Question, My.Resources.sAssociateCaption) = MsgBoxResult.Yes Then

            ' Removes every mxd in the list, selected or not, once the user confirms.
            For Each sItem As String In lstMXD.Items
                'update the item
                mpParams.Remove(sItem)
            Next

            'reload
            Call LoadAssociations()
            Call EnableButtons()

        End If

    End Sub

    Private Sub Splitter1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles Splitter1.SplitterMoved
        Call ReposLabels()
    End Sub

    Private Sub btnExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExport.Click
        Try

            Dim frmExport As New frmImportExportAssociations(mpParams, False)
            frmExport.ShowDialog()
            frmExport.Dispose()

        Catch ex As Exception

        End Try

    End Sub
   

    Private Sub btnImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImport.Click

        'use an openfiledialog to associate mxd_file and workflow-file
        OpenFileDialog1.FileName = "" 'reset the filename of the openfiledialog
        OpenFileDialog1.Filter = My.Resources.sAssociationFilter() 'set the filter of the openfiledialog
        OpenFileDialog1.Title = My.Resources.sAssociationFileOpenCaption() 'set the caption of openfiledialog 
        OpenFileDialog1.InitialDirectory = "c:\"

        Dim sFile As String = ""
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            sFile = OpenFileDialog1.FileName
        End If

        If sFile.Length = 0 Then
            Exit Sub
        End If

        Dim sDir As String
        sDir = System.IO.Path.GetDirectoryName(sFile)
        'not allowed are the tamu and tamp folders
        If (sDir.ToLower.StartsWith(TAMCommon.AllUsersTAMPath.ToLower) Or sDir.ToLower.StartsWith(TAMCommon.CurrentUserTAMPath.ToLower)) Then
            MsgBox(String.Format(My.Resources.sImportAssociationsFolderError, sDir), MsgBoxStyle.Exclamation, My.Resources.sImportAssocationsCaption)
            Exit Sub
        End If

        'the associations are 0 to n workflows to 1 mxd
        Dim sMsg As String = ""

        Dim cp As ConfigParameters = Nothing
        Try
            ' A read failure leaves cp as Nothing, which is reported below the same way as a file
            ' with no entries.
            cp = ConfigParameters.ReadFromXMLFile("Associations", sFile)
        Catch ex As Exception
            'do nothing
        End Try

        If cp Is Nothing Then
            sMsg = String.Format(My.Resources.sAssociationFileImportError, sFile)
        Else
            If cp.RawParameters.Count = 0 Then
                sMsg = String.Format(My.Resources.sAssociationFileImportError, sFile)
            End If
        End If

        If sMsg.Length > 0 Then
            MsgBox(sMsg, MsgBoxStyle.Exclamation, My.Resources.sAssociationFileOpenErrorCaption)
            cp = Nothing
            Exit Sub
        End If


        '1.open the open frame
        Dim frmImport As New frmImportExportAssociations(cp, True)
        frmImport.ShowDialog() 'as a dialog

        ' When the dialog leaves SelectedItems as Nothing, nothing is imported.
        If frmImport.SelectedItems Is Nothing Then

            cp = Nothing
            frmImport.Dispose()
            Exit Sub
        End If

        'if I get here, we need to add the associations
        cp = Nothing

        'if they already exists, just delete the slashes
        Dim cd As DictionaryEntry
        For Each cd In frmImport.SelectedItems.RawParameters

            Dim sKey As String = cd.Key.ToString

            ' When the key already exists, the existing workflows come first and imported ones are
            ' appended only if missing. For example, existing "a.tam,b.tam" merged with imported
            ' "b.tam,c.tam" gives "a.tam,b.tam,c.tam". StringCollection.Contains compares
            ' case-sensitively.
            If mpParams.HasParameter(sKey) Then 'exists in the config..
                Dim sOld As String = mpParams.RawParameters.Item(sKey).ToString
                Dim sSlash As String() = sOld.Split(",".ToCharArray)
                Dim sc As New StringCollection
                Dim sF As String
                For Each sF In sSlash
                    sF = ShortPathWorkflow(sF.Trim)
                    sc.Add(sF)
                Next

                sOld = frmImport.SelectedItems.RawParameters.Item(sKey).ToString
                sSlash = sOld.Split(",".ToCharArray)
                Dim sF2 As String
                For Each sF2 In sSlash
                    sF2 = ShortPathWorkflow(sF2.Trim)
                    If Not sc.Contains(sF2) Then
                        sc.Add(sF2)
                    End If
                Next

                sOld = ""
                Dim sE As StringEnumerator = sc.GetEnumerator
                While sE.MoveNext
                    If sOld.Length = 0 Then
                        sOld = sE.Current.Trim
                    Else
                        sOld = sOld & "," & sE.Current.Trim
                    End If
                End While

                Dim hdx As New HybridDictionary
                hdx.Add(sKey, sOld)
                mpParams.Replace(hdx)
            Else
                Dim hd As New HybridDictionary
                ' New keys are stored with the imported value exactly as read, without
                ' ShortPathWorkflow.
                hd.Add(sKey, cd.Value.ToString)
                mpParams.Add(hd)
            End If

        Next
        frmImport.Dispose()

        'reload
        Call LoadAssociations()
        Call EnableButtons()

    End Sub


    Private Sub ctlAssociate_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        'little line to organize the right part
        If mbPaintLine Then
            Dim p As New Pen(System.Drawing.Color.Gray, 1.0)
            Dim iLeft As Integer
            ' Keeps the line at least 5 pixels from the left edge.
            If 5 > DockPadding.Left Then
                iLeft = 5
            Else
                iLeft = DockPadding.Left
            End If

            Dim iTop As Integer = Panel1.Top + Panel1.Height

            ' The line sits halfway between the bottom of Panel1 and the top of the buttons. For
            ' example, a bottom of 200 and a top of 231 give 215.5, which is rounded to 216 when
            ' assigned to the Integer.
            iTop = iTop + (btnRemove.Top - iTop) / 2

            e.Graphics.DrawLine(p, iLeft, iTop, ClientRectangle.Width - (iLeft), iTop)

            p.Dispose()
            p = Nothing

            p = New Pen(System.Drawing.Color.White, 1.0)

            ' A white line one pixel below the gray one is drawn alongside it.
            e.Graphics.DrawLine(p, iLeft, iTop + 1, ClientRectangle.Width - (iLeft), iTop + 1)

            p.Dispose()
            p = Nothing
        End If

    End Sub

    Private Property MXDWithPath() As String
        Get
            Dim sMXD As String = edtMXD.Text
            ' Adds the extension when the text has none, so the key matches what LoadAssociations
            ' lists.
            If sMXD.IndexOf(".mxd") < 0 Then
                sMXD = sMXD & ".mxd"
            End If

            Return sMXD
        End Get
        Set(ByVal Value As String)
            edtMXD.Text = Value
        End Set
    End Property

    Private Property MXD() As String
        Get
            Dim sMXD As String = MXDWithPath
            ' With no backslash, LastIndexOf returns -1 and the whole string is returned.
            Dim iPos As Integer = sMXD.LastIndexOf("\")
            Return sMXD.Substring(iPos + 1)

        End Get
        Set(ByVal Value As String)
            edtMXD.Text = Value
        End Set
    End Property

    Private Property Workflow() As String
        Get
            Return edtWorkflow.Text
        End Get
        Set(ByVal Value As String)
            edtWorkflow.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' gets the name of the mxd-file by processing window-title of arcgis
    ''' </summary>
    Private Function GetNameOfMXD() As String

        Dim acmap() As System.Diagnostics.Process
        Dim oProcess As System.Diagnostics.Process
        Dim sMapname As String = ""
        'get all processes
        acmap = System.Diagnostics.Process.GetProcesses()
        For Each oProcess In acmap
            'for arcmap application
            If String.Compare(oProcess.ProcessName, My.Resources.sArcMapProcess, True) = 0 Then
                'split arcmap-process-name after -
                Dim Entities() As String = Split(oProcess.MainWindowTitle, "-")
                'if only one entity, the process contains only the mxd-name
                'Name des MXD kann auch /-Zeichen enthalten! Deshalb Erweiterung, um Sonderzeichen handeln zu können.
                If Entities.Length < 3 Then
                    sMapname = Entities(0).Trim()
                Else
                    For i As Integer = 0 To Entities.Length - 3 'only the last three have to be excluded
                        If i = 0 Then
                            sMapname = Entities(i)
                        Else
                            sMapname = sMapname & "-" & Entities(i)
                        End If
                    Next
                End If

                ' The same extension rule as MXDWithPath, so a name taken from the title matches
                ' list entries.
                If sMapname.IndexOf(".mxd") < 0 Then
                    sMapname = sMapname & ".mxd"
                End If

                ' Only the first matching process is used. If none matches, the result is an empty
                ' string.
                Exit For
            End If
        Next

        Return sMapname.Trim

    End Function

    ''' <summary>
    ''' load all existing mxd's
    ''' </summary>
    Private Sub LoadAssociations()

        lstMXD.Items.Clear()
        lstWorkflows.Items.Clear()


        'fill the listbox with all mxd's
        Dim cd As DictionaryEntry
        For Each cd In mpParams.RawParameters
            ' Only keys ending in ".mxd" are listed, so other entries in the shared parameters are
            ' ignored here. MXD always appends that extension, so associations made in this
            ' control always appear.
            If cd.Key.ToString.EndsWith(".mxd") Then
                lstMXD.Items.Add(cd.Key.ToString.Trim) 'put only the mxd inside
            End If
        Next

        If lstMXD.Items.Count > 0 Then
            lstMXD.SelectedIndices.Clear()
            ' Changing the selection raises SelectedIndexChanged, which fills lstWorkflows for the
            ' first mxd.
            lstMXD.SelectedIndices.Add(0)
        End If

    End Sub

    ''' <summary>
    ''' check which buttons could be eneabled
    ''' </summary>
    Private Sub EnableButtons()

        If lstMXD.SelectedIndex >= 0 Then
            btnRemove.Enabled = True
        Else
            btnRemove.Enabled = False
        End If

        If mbAllowImportExport Then
            ' Export needs at least one association.
            btnExport.Enabled = lstMXD.Items.Count > 0
            btnImport.Enabled = True
        End If
    End Sub

    Private Sub ReposLabels()
        ' Keeps the right list's caption 12 pixels right of the splitter.
        lblWorkflows.Left = Splitter1.Left + 12
    End Sub

    Private Function ShortPathWorkflow(ByVal sWorkflow As String) As String

        ' Only paths containing this folder name are converted. The directory is shortened and the
        ' file name kept, so the same file compares equal whether it was stored with the long or
        ' the short path.
        If sWorkflow.IndexOf("Documents and Settings") > 0 Then 'wird das überhaupt verwendet
            Dim sb As New StringBuilder(1024)
            Dim sShort As String = System.IO.Path.GetDirectoryName(sWorkflow)
            Dim sTAM As String = System.IO.Path.GetFileName(sWorkflow)
            ' The API returns the length written, or 0 on failure. Under Option Strict Off a
            ' nonzero value counts as True. On failure the path is returned unchanged.
            If GetShortPathName(sShort, sb, 1024) Then
                Return sb.ToString & "\" & sTAM
            End If
        End If

        Return sWorkflow


    End Function

End Class
