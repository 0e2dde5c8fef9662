Imports System.Windows.Forms

''' <summary>
''' A tree of the layers and their feature templates, with the composite templates under their own root,
''' from which one template is picked (the template editor dialog and the fix-template dialog host it).
''' </summary>
Public Class TemplateItemEditorCtl
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

    Friend WithEvents tvwTemplates As New TreeView
    Private mCurrent As New StepTemplateInfo()
    Private mpSelected As TreeNode

    ''' <summary>Raised when a template node is selected.</summary>
    Public Event AfterNodeSelected(ByVal sender As Object, ByVal e As TreeViewEventArgs)

    Public Sub New()
        tvwTemplates.Dock = DockStyle.Fill
        tvwTemplates.HideSelection = False
        Controls.Add(tvwTemplates)
    End Sub

    Public Property HostedInDesigner() As Boolean = True

    ''' <summary>True when a template node is selected.</summary>
    Public ReadOnly Property SelectionMade() As Boolean
        Get
            Return mpSelected IsNot Nothing
        End Get
    End Property

    ''' <summary>
    ''' Lists each layer (LayerItemConfig) with its templates (TemplateItemConfig) whose names contain
    ''' sText, ignoring case, then the composite templates (CompositeTemplateItemConfig).
    ''' </summary>
    Public Sub PopulateLayerListWithLayers(ByVal lstLayers As IList, ByVal lstComposites As IList, ByVal sText As String)
        Dim sFilter As String = If(sText, "").ToLower
        tvwTemplates.BeginUpdate()
        tvwTemplates.Nodes.Clear()
        mpSelected = Nothing
        If lstLayers IsNot Nothing Then
            For Each pLayer As LayerItemConfig In lstLayers
                If pLayer.ContainsTemplateWithText(sFilter) Then
                    Dim pLayerNode As TreeNode = tvwTemplates.Nodes.Add(pLayer.LayerName)
                    pLayerNode.Tag = pLayer
                    For Each pTemplate As TemplateItemConfig In pLayer.LayerTemplates
                        If pTemplate.TemplateName.ToLower.Contains(sFilter) Then pLayerNode.Nodes.Add(pTemplate.TemplateName).Tag = pTemplate
                    Next
                End If
            Next
        End If
        If lstComposites IsNot Nothing AndAlso lstComposites.Count > 0 Then
            Dim pCompositeNode As TreeNode = tvwTemplates.Nodes.Add(My.Resources.sCompositeTemplateCaption)
            For Each pTemplate As CompositeTemplateItemConfig In lstComposites
                If pTemplate.TemplateName.ToLower.Contains(sFilter) Then pCompositeNode.Nodes.Add(pTemplate.TemplateName).Tag = pTemplate
            Next
        End If
        tvwTemplates.ExpandAll()
        tvwTemplates.EndUpdate()
    End Sub

    ''' <summary>Selects the node of the template's layer (or the composite root) and name.</summary>
    Public Sub SetCurrentTemplate(ByVal pTemplate As StepTemplateInfo)
        mCurrent = New StepTemplateInfo(pTemplate)
        tvwTemplates.SelectedNode = Nothing
        mpSelected = Nothing
        For Each pRoot As TreeNode In tvwTemplates.Nodes
            Dim bLayer As Boolean = If(pTemplate.IsComposite, pRoot.Tag Is Nothing, pRoot.Tag IsNot Nothing AndAlso String.Compare(pRoot.Text, pTemplate.LayerName, True) = 0)
            If bLayer Then
                For Each pNode As TreeNode In pRoot.Nodes
                    If String.Compare(pNode.Text, pTemplate.TemplateName, True) = 0 Then
                        tvwTemplates.SelectedNode = pNode
                        Return
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>The selected template, in the data frame of the current one; an empty one without a selection.</summary>
    Public Function GetSelectedTemplate() As StepTemplateInfo
        If Not SelectionMade Then Return New StepTemplateInfo()
        Dim pNode As TreeNode = mpSelected
        Dim sLayer As String = If(pNode.Parent.Tag Is Nothing, "#Composite#", pNode.Parent.Text)
        Dim pResult As New StepTemplateInfo(mCurrent.DataFrameName, sLayer, pNode.Text)
        pResult.ConstructionTool.Tool = CType(pNode.Tag, TemplateItemConfig).DefaultToolGuidAsString
        Return pResult
    End Function

    Private Sub tvwTemplates_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles tvwTemplates.AfterSelect
        mpSelected = If(e.Node.Parent Is Nothing, Nothing, e.Node)
        If mpSelected IsNot Nothing Then RaiseEvent AfterNodeSelected(Me, e)
    End Sub
End Class
