' A dialog for choosing a data frame, a template in the ctrlTemplates tree and a construction tool
' for that template, and for reading the choice back through GetSelectedTemplate. The caller fills
' the data frame combo with AddDataFrameConfig before calling SetTemplate, because SetTemplate
' searches those items to select the template's frame, then fills the tree and preselects the
' template's tool. Picking a tree node refills lstTools by layer category; changing the data frame
' or the filter text refills the tree and empties the tools. ValidationItem is a separate holder
' for a validation message and its type.
Imports System.Windows.Forms
Imports Esri.Dorvito.Windows

Partial Public Class TemplateItemEditorDlg
    ''' <summary>
    ''' Raised by SetTemplate around its own data frame selection, so the combo's change handler
    ''' does not fill the tree a second time and clear the tools.
    ''' </summary>
    Private mbBusyWithEvent As Boolean
    ''' <summary>
    ''' Holds the first non-null template given to SetTemplate; later calls from Reset or Clear
    ''' never replace it, so Reset always returns to that first template.
    ''' </summary>
    Private mOrigTemplateInfo As StepTemplateInfo = Nothing
    ''' <summary>
    ''' Resize can fire before Load, while mDiffX is still 0, so label repositioning waits for this
    ''' flag.
    ''' </summary>
    Private mbLoaded As Boolean = False
    ''' <summary>
    ''' Offset of Label3 from Splitter1, taken at load. For example, a label at 210 and a splitter
    ''' at 200 give 10, so a splitter dragged to 250 puts the label at 260.
    ''' </summary>
    Private mDiffX As Integer = 0

    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
    End Sub
 
    Public Sub AddDataFrameConfig(ByVal dfcList As System.Collections.IList)
        ' An empty list adds nothing; items are appended as they are, so repeated calls can leave
        ' duplicates.
        If dfcList.Count <> 0 Then
            Me.cmbDataFrame.Items.AddRange(New ArrayList(dfcList).ToArray())
        End If
    End Sub
 
    Public Sub SetTemplate(template As StepTemplateInfo)
        If template Is Nothing Then
            Exit Sub
        End If

        If mOrigTemplateInfo Is Nothing Then
            mOrigTemplateInfo = template
        End If

        'Get Dataframe object
        Dim pDataframeConfig As DataFrameConfig = Nothing
        Dim found As Boolean = False
        ' Every combo item is cast to DataFrameConfig here; the comparison below lowercases both
        ' names, so it ignores case.
        For Each pDataframeConfig In Me.cmbDataFrame.Items
            If pDataframeConfig.DataFrameName.ToLower().CompareTo(template.DataFrameName.ToLower()) = 0 Then
                found = True
                Exit For
            End If
        Next
        If Not found Then
            ' A named frame that is not in the list gets a new default entry, so the template's
            ' frame can still be shown and selected.
            If template.DataFrameName.Length > 0 Then
                'create default DataFrameConfiguration
                pDataframeConfig = New DataFrameConfig(template.DataFrameName)
                Me.cmbDataFrame.Items.Add(pDataframeConfig)
            ElseIf Me.cmbDataFrame.Items.Count > 0 Then
                'use first dataframe
                pDataframeConfig = Me.cmbDataFrame.Items(0)
            End If
        End If

        'Populate layerlist
        mbBusyWithEvent = True
        ' The selection must be set before the tree is filled, because PopulateLayerListWithLayers
        ' reads the layers from the selected item.
        Me.cmbDataFrame.SelectedItem = pDataframeConfig
        PopulateLayerListWithLayers(edtTemplateShow.Text)
        mbBusyWithEvent = False

        'Clear construction tools
        Me.lstTools.Items.Clear()
        ' The tools list is emptied here, so SelectConstructionTool below can only match if
        ' lstTools has been refilled by the time it runs.
        Me.lstTools.SelectedItem = Nothing

        'setup template and construction tool
        Me.ctrlTemplates.SetCurrentTemplate(template)
        ' The template's stored tool is looked for only when both the layer name and the template
        ' name are non-empty.
        If (template.LayerName.Length > 0) And (template.TemplateName.Length > 0) Then
            If template.ConstructionTool.Tool.Length > 0 Then
                SelectConstructionTool(template.ConstructionTool.Tool)
            End If
        End If

    End Sub
 
    Private Sub TemplateItemEditorDlg_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        mbLoaded = True
        edtTemplateShow.Text = ""
        mDiffX = Me.Label3.Left - Me.Splitter1.Left
    End Sub

    Private Sub Splitter1_SplitterMoving(sender As Object, e As SplitterEventArgs) Handles Splitter1.SplitterMoving
        ' e.SplitX is the splitter's new position, so the label keeps the offset while the
        ' splitter is dragged.
        Me.Label3.Left = e.SplitX + mDiffX
    End Sub

    Private Sub TemplateItemEditorDlg_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        If mbLoaded Then
            Me.Label3.Left = Me.Splitter1.Left + mDiffX
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all four buttons and tells them apart by comparing object identity.
    ''' </summary>
    Private Sub btnForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click, btnClear.Click, btnOk.Click, btnReset.Click
        Dim btn As Button = CType(sender, Button)

        If btn Is btnReset Then
            ' If SetTemplate was never given a template, this passes Nothing and SetTemplate
            ' returns without changing anything.
            Me.SetTemplate(mOrigTemplateInfo)
            Me.ctrlTemplates.Invalidate()
        ElseIf btn Is btnClear Then
            ' A blank template has an empty data frame name, so it falls back to the first data
            ' frame unless the comparison above finds a match.
            Me.SetTemplate(New StepTemplateInfo())
            Me.ctrlTemplates.Invalidate()
        ElseIf btn Is btnOk Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        ElseIf btn Is btnCancel Then
            Me.DialogResult = DialogResult.Cancel
            Me.Close()
        End If
    End Sub

    Private Sub cmbDataFrame_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbDataFrame.SelectedValueChanged
        ' Runs only for user-made selections; SetTemplate's own selection is skipped through
        ' mbBusyWithEvent.
        If mbBusyWithEvent = False Then
            PopulateLayerListWithLayers(edtTemplateShow.Text)
            ClearConstructionTools()
        End If
    End Sub

    ''' <summary>
    ''' The text acts as a filter: each change refills the tree and empties the tools, since the
    ''' selected node may no longer be shown.
    ''' </summary>
    Private Sub edtTemplateShow_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edtTemplateShow.TextChanged
        Me.PopulateLayerListWithLayers(edtTemplateShow.Text)
        ClearConstructionTools()
    End Sub

    ''' <summary>
    ''' Maps a layer's type, in any case, to a tool category: dimension and annotation layers get
    ''' fixed names, and a feature layer gets its ShapeType, or "Point" when that is empty. For
    ''' example, a "FeatureLayer" with ShapeType "Polygon" gives "Polygon". Other types or Nothing
    ''' give "", which means no tools.
    ''' </summary>
    Private Function GetConstructionCategory(ByVal pLayerConfig As LayerItemConfig) As String
        If Not pLayerConfig Is Nothing Then
            Select Case pLayerConfig.LayerType.ToLower()
                Case "dimensionlayer"
                    Return "Dimension"
                Case "annotationlayer"
                    Return "Annotation"
                Case "featurelayer"
                    If pLayerConfig.ShapeType.Length > 0 Then
                        Return pLayerConfig.ShapeType
                    End If
                    Return "Point"
            End Select
        End If
        Return ""
    End Function

    Private Sub PopulateLayerListWithLayers(ByVal sText As String)
        ' Reads the current combo item and passes its layers, composite templates and the filter
        ' text to the tree control.
        Dim pDataFrame As DataFrameConfig = CType(Me.cmbDataFrame.SelectedItem, DataFrameConfig)
        Me.ctrlTemplates.PopulateLayerListWithLayers(pDataFrame.Layers(), pDataFrame.CompositeTemplates(), sText)
    End Sub

    Private Sub ClearConstructionTools()
        Me.lstTools.Items.Clear()
    End Sub

    Private Sub PopulateConstructionTools(ByVal pLayerItemConfig As LayerItemConfig)
        ClearConstructionTools()

        Dim sCategory As String = GetConstructionCategory(pLayerItemConfig)
        If sCategory.Length > 0 Then
            ' The category string chooses which configured construction tools are listed.
            Dim ctList As IList = StepConfiguration.Instance.GetConstructionTools(sCategory)
            For Each pConstructionToolItemConfig As ConstructionToolItemConfig In ctList
                Me.lstTools.Items.Add(pConstructionToolItemConfig)
            Next
        End If
    End Sub

    Private Sub PopulateCompositeConstructionTools(ByVal childTemplates As ArrayList)
        ClearConstructionTools()

        'populate composite construction tools
        Dim ctlist As IList
        ' Composite templates always use the fixed "PM Composite" category, whatever the argument
        ' holds.
        ctlist = StepConfiguration.Instance.GetConstructionTools("PM Composite")
        For Each pConstructionToolItemConfig As ConstructionToolItemConfig In ctlist
            Me.lstTools.Items.Add(pConstructionToolItemConfig)
        Next
    End Sub

    ''' <summary>
    ''' Takes the tree's selected template and, only when it has both a layer name and a template
    ''' name, writes the combo's text as the data frame name and the selected tool's GUID into that
    ''' same object before returning it.
    ''' </summary>
    Public Function GetSelectedTemplate() As StepTemplateInfo
        Dim templateInfo As StepTemplateInfo = Me.ctrlTemplates.GetSelectedTemplate
        If (templateInfo.LayerName.Length > 0) And (templateInfo.TemplateName.Length > 0) Then
            templateInfo.DataFrameName = Me.cmbDataFrame.Text
            If Not Me.lstTools.SelectedItem Is Nothing Then
                Dim pConstructionToolItemConfig As ConstructionToolItemConfig = CType(Me.lstTools.SelectedItem, ConstructionToolItemConfig)
                If Not pConstructionToolItemConfig Is Nothing Then
                    templateInfo.ConstructionTool.Tool = pConstructionToolItemConfig.msGuid
                End If
            End If
        End If

        Return templateInfo
    End Function

    ''' <summary>
    ''' The parent node decides which tools appear: a LayerItemConfig tag lists that layer's tools,
    ''' and a parent whose caption matches the composite caption (in any case) lists the composite
    ''' tools. The node's own tag then chooses the default tool; any exception from the cast or the
    ''' selection is ignored, leaving the list as it is.
    ''' </summary>
    Private Sub ctrlTemplates_AfterNodeSelected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles ctrlTemplates.AfterNodeSelected
        Dim pNode As TreeNode = e.Node
        If Not pNode Is Nothing Then
            If Not pNode.Parent.Tag Is Nothing Then
                'populate construction tools
                Dim pLayerItemConfig As LayerItemConfig = CType(pNode.Parent.Tag, LayerItemConfig)
                PopulateConstructionTools(pLayerItemConfig)
            ElseIf pNode.Parent.Text.ToLower().CompareTo(My.Resources.sCompositeTemplateCaption.ToLower()) = 0 Then
                PopulateCompositeConstructionTools(Nothing)
            End If

            If Not pNode.Tag Is Nothing Then
                'select default construction tool
                Try
                    Dim pTemplateItemConfig As TemplateItemConfig = CType(pNode.Tag, TemplateItemConfig)
                    SelectConstructionTool(pTemplateItemConfig.DefaultToolGuidAsString)
                Catch pError As Exception
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty GUID does nothing; otherwise a linear search that ignores case, and with no match
    ''' the current selection stays.
    ''' </summary>
    Private Sub SelectConstructionTool(ByVal sGuid As String)
        If (sGuid.Length = 0) Then
            Exit Sub
        End If

        'select default construction tool
        Dim foundCT As Boolean = False
        Dim ctIdx As Integer
        For ctIdx = 0 To Me.lstTools.Items.Count - 1
            If CType(Me.lstTools.Items(ctIdx), ConstructionToolItemConfig).msGuid.ToLower().CompareTo(sGuid.ToLower()) = 0 Then
                foundCT = True
                Exit For
            End If
        Next
        If foundCT Then
            ' After Exit For, ctIdx still holds the matching index.
            Me.lstTools.SelectedItem = Me.lstTools.Items(ctIdx)
        End If
        Me.lstTools.Invalidate()
    End Sub
End Class

''' <summary>
''' Pairs a validation message with its type and sorts it into warning or error.
''' </summary>
Public Class ValidationItem
    Private msMsg As String
    Private mType As enumValidationItemType

    Public Sub New(ByVal sMsg As String, ByVal vType As enumValidationItemType)
        msMsg = sMsg
        mType = vType
    End Sub

    Public ReadOnly Property ValidationType() As enumValidationItemType
        Get
            Return mType
        End Get
    End Property

    Public ReadOnly Property ValidationMsg() As String
        Get
            Return msMsg
        End Get
    End Property

    ''' <summary>
    ''' Any type that is not one of the three warning values counts as an error, including values
    ''' the Select in ItemTypeToString does not list.
    ''' </summary>
    Public ReadOnly Property IsError() As Boolean
        Get
            Return Not Me.IsWarning
        End Get
    End Property

    Public ReadOnly Property IsWarning() As Boolean
        Get
            Return (mType = enumValidationItemType.warningNotConfigured) _
                    Or (mType = enumValidationItemType.warningParentConfigured) _
                    Or (mType = enumValidationItemType.warningNoDescription)
        End Get
    End Property

    ''' <summary>
    ''' Returns the text between the first two single quotes of an error message. For example,
    ''' "Layer 'Parcels' not found" gives begin 6 and end 14, so the substring is "'Parcels'" and,
    ''' with the quotes removed, "Parcels". Warnings, empty messages and messages with fewer than
    ''' two quotes give "".
    ''' </summary>
    Public Function GetErrorItem() As String
        Dim sItem As String = ""

        If (msMsg.Length > 0) AndAlso Me.IsError Then
            'extract item string from error message
            Dim foundBegin As Integer = 0
            Dim foundEnd As Integer = 0
            foundBegin = msMsg.IndexOf("'", 0)
            If foundBegin >= 0 Then
                ' IndexOf gives -1 when there is no closing quote, which fails the check below.
                foundEnd = msMsg.IndexOf("'", foundBegin + 1)
            End If
            If (foundBegin >= 0) And (foundEnd >= 0) And (foundEnd > foundBegin) Then
                sItem = msMsg.Substring(foundBegin, foundEnd - foundBegin + 1)
                sItem = sItem.Replace("'", "")
            End If
        End If

        Return sItem
    End Function

    ''' <summary>
    ''' Gives the bare message, without the type text that ToString appends.
    ''' </summary>
    Public Function ToStringInternal() As String
        Return msMsg
    End Function

    Public Overrides Function ToString() As String
        Return msMsg & ": " & ItemTypeToString(mType)
    End Function

    ''' <summary>
    ''' Turns the type into resource text; an unlisted type gives "", so ToString then ends in ": ".
    ''' </summary>
    Private Function ItemTypeToString(ByVal vType As enumValidationItemType) As String
        Select Case vType
            Case enumValidationItemType.errNodeStyle
                Return My.Resources.sValidationErrNodeStyle
            Case enumValidationItemType.errDataFrame
                Return My.Resources.sValidationErrDataFrame
            Case enumValidationItemType.errLayers
                Return My.Resources.sValidationErrLayers
            Case enumValidationItemType.errEditTask
                Return My.Resources.sValidationErrEditTask
            Case enumValidationItemType.errTargetLayer
                Return My.Resources.sValidationErrTargetLayer
            Case enumValidationItemType.errCommand
                Return My.Resources.sValidationErrCommands
            Case enumValidationItemType.errGPItem
                Return My.Resources.sValidationErrGPItems
            Case enumValidationItemType.errSnapAgents
                Return My.Resources.sValidationErrSnapAgents
            Case enumValidationItemType.errTemplate
                Return My.Resources.sValidationErrTemplate
            Case enumValidationItemType.errConstructionTool
                Return My.Resources.sValidationErrConstructionTool
            Case enumValidationItemType.errElementNotSupported
                Return My.Resources.sValidationErrElementNotSupported
            Case enumValidationItemType.warningNotConfigured
                Return My.Resources.sValidationWarningNoConfig
            Case enumValidationItemType.warningParentConfigured
                Return My.Resources.sValidationWarningParentConfig
            Case enumValidationItemType.warningNoDescription
                Return My.Resources.sValidationWarningDesc
            Case Else
                Return ""
        End Select
    End Function

End Class
