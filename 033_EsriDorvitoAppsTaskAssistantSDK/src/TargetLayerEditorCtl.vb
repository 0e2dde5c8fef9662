' Drop-down tree for picking a target layer and an optional subtype in a property grid.
' TargetLayerEditor builds it with the editor service and calls InitTargetLayerSelections with the
' layer list and the current value. It then shows the control and reads SelectedTargetLayer
' afterwards. A mouse-up or Enter copies the chosen node into mTargetLayer and closes the
' drop-down, while Escape restores the original value. mbClickOnPlus is shared between the
' expand/collapse handlers and MouseUp, so that expanding or collapsing a node does not count as a
' pick.
Imports System.Windows.Forms.Design

''' <summary>
''' This control allows user to select a layer from a drop-down list for Property Grid entry
''' </summary>
''' <remarks></remarks>
Public Class TargetLayerEditorCtl
#Region "TargetLayerEditorCtl member variables and methods"
    ''' <summary>
    ''' Result object that is edited in place by each pick. It starts as an empty item, so
    ''' SelectedTargetLayer only returns Nothing after Escape restores a Nothing original.
    ''' </summary>
    Private mTargetLayer As TargetLayerItem
    ''' <summary>
    ''' Independent copy of the incoming value. Escape swaps it back in as the result.
    ''' </summary>
    Private mOrigTargetLayer As TargetLayerItem

    ''' <summary>
    ''' <c>CloseCtrlEvent</c> event is an event handler for closing this dropdown control.
    ''' </summary>
    Public Event CloseCtrl()

    ''' <summary>
    ''' the editor service which is implemented as a drop down control 
    ''' </summary>
    Private m_iwfes As IWindowsFormsEditorService

    ''' <summary>
    ''' Set by BeforeExpand or BeforeCollapse and consumed by the next MouseUp, so that clicking a
    ''' plus or minus sign only toggles the node.
    ''' </summary>
    Private mbClickOnPlus As Boolean

    ''' <summary>
    ''' Class initialization without an editor service
    ''' </summary>
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Without a service, CloseDropDown raises CloseCtrl instead.
        m_iwfes = Nothing
        mbClickOnPlus = False

        ' Add any initialization after the InitializeComponent() call.
        mTargetLayer = New TargetLayerItem
    End Sub

    ''' <summary>
    ''' Class initialization with an editor service
    ''' </summary>
    ''' <param name="iwfes">
    ''' The editor service which is implemented as a drop-down list
    ''' </param>
    Public Sub New(ByVal iwfes As IWindowsFormsEditorService)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' With a service, CloseDropDown closes through it and CloseCtrl is not raised.
        m_iwfes = iwfes
        mbClickOnPlus = False
        ' Add any initialization after the InitializeComponent() call.
        mTargetLayer = New TargetLayerItem
    End Sub

#End Region

    ''' <summary>
    ''' Adds nodes without clearing the tree, so it is meant to be called once per control. Every
    ''' item in lyrList must be a LayerItemConfig, or the cast fails. Layer and subtype matches are
    ''' case-insensitive.
    ''' </summary>
    Public Sub InitTargetLayerSelections(ByVal lyrList As System.Collections.IList, ByVal pTargetLayer As TargetLayerItem)
        Dim lyrEnum As System.Collections.IEnumerator = lyrList.GetEnumerator()
        Dim lyrTypeEnum As System.Collections.IEnumerator = Nothing
        Dim pNode As TreeNode = Nothing
        Dim pLayerNode As TreeNode = Nothing
        Dim pSelectedNode As TreeNode = Nothing
        Dim pLayerInfo As LayerItemConfig
        mOrigTargetLayer = Nothing
        If Not pTargetLayer Is Nothing Then
            ' Cloned so that the value Escape restores is separate from the caller's object.
            mOrigTargetLayer = pTargetLayer.Clone
        End If
        Dim bSelectedLayer As Boolean
        tvwTargetLayer.SuspendLayout()
        While lyrEnum.MoveNext
            pLayerInfo = CType(lyrEnum.Current, LayerItemConfig)
            ' Only the four layer types accepted by IsPossibleTargetLayer get nodes.
            If (Me.IsPossibleTargetLayer(pLayerInfo.LayerType)) Then
                pLayerNode = tvwTargetLayer.Nodes.Add(pLayerInfo.LayerName, pLayerInfo.LayerName)
                If Not (pTargetLayer Is Nothing) Then
                    If pTargetLayer.TargetLayer.Length > 0 Then
                        ' For example, a layer "Parcels" matches the target "parcels", and its
                        ' node becomes the selection.
                        If pLayerInfo.LayerName.ToLower.CompareTo(pTargetLayer.TargetLayer.ToLower) = 0 Then
                            pSelectedNode = pLayerNode
                            bSelectedLayer = True
                        End If
                    End If
                End If
                lyrTypeEnum = pLayerInfo.LayerSubtypes.GetEnumerator()
                While lyrTypeEnum.MoveNext
                    pNode = pLayerNode.Nodes.Add(CStr(lyrTypeEnum.Current))
                    If Not (pTargetLayer Is Nothing) Then
                        ' Subtypes are only matched under the layer that matched. A subtype match
                        ' replaces the layer node as the selection.
                        If bSelectedLayer Then
                            If pTargetLayer.TargetLayerSubtype.Length > 0 Then
                                If pNode.Text.ToLower.CompareTo(pTargetLayer.TargetLayerSubtype.ToLower) = 0 Then
                                    pSelectedNode = pNode
                                End If
                            End If
                        End If
                    End If
                End While
                ' Reset so that a subtype with the same name under a later layer is not selected.
                bSelectedLayer = False
            End If
        End While

        ' The "none" entry is added unless a node with that key already exists. Picking it stores
        ' it as the layer name.
        If Not tvwTargetLayer.Nodes.ContainsKey(My.Resources.sNone) Then
            pLayerNode = tvwTargetLayer.Nodes.Add(My.Resources.sNone, My.Resources.sNone)
            If Not (pTargetLayer Is Nothing) Then
                If pTargetLayer.TargetLayer.Length > 0 Then
                    If My.Resources.sNone.ToLower.CompareTo(pTargetLayer.TargetLayer.ToLower) = 0 Then
                        pSelectedNode = pLayerNode
                    End If
                End If
            End If
        End If
        ' Fallback when the current value is not in the list. For example, target "Roads" with
        ' subtype "Paved" adds a Roads node with a Paved child and selects Paved, so the existing
        ' value stays visible.
        If pSelectedNode Is Nothing Then
            If Not pTargetLayer Is Nothing Then
                If pTargetLayer.TargetLayer.Length > 0 Then
                    pLayerNode = tvwTargetLayer.Nodes.Add(pTargetLayer.TargetLayer)
                    If pTargetLayer.TargetLayerSubtype.Length > 0 Then
                        pSelectedNode = pLayerNode.Nodes.Add(pTargetLayer.TargetLayerSubtype)
                    Else
                        pSelectedNode = pLayerNode
                    End If
                End If
            End If
        End If
        If Not pSelectedNode Is Nothing Then
            pSelectedNode.EnsureVisible()
        End If
        ' May be Nothing, which leaves nothing selected.
        tvwTargetLayer.SelectedNode = pSelectedNode
        tvwTargetLayer.ResumeLayout()
        tvwTargetLayer.Refresh()
    End Sub

    ''' <summary>Gets the mTargetLayer for property grid</summary>
    Public ReadOnly Property SelectedTargetLayer() As TargetLayerItem
        Get
            Return mTargetLayer
        End Get
    End Property


    Private Sub tvwTargetLayer_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles tvwTargetLayer.VisibleChanged

        ' Recreates an empty result if it is Nothing when the tree becomes visible.
        If Me.tvwTargetLayer.Visible Then
            If mTargetLayer Is Nothing Then
                mTargetLayer = New TargetLayerItem
            End If
        End If
    End Sub

    Private Sub tvwTargetLayer_BeforeExpand(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwTargetLayer.BeforeExpand
        mbClickOnPlus = True
    End Sub

    Private Sub tvwTargetLayer_BeforeCollapse(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewCancelEventArgs) Handles tvwTargetLayer.BeforeCollapse
        mbClickOnPlus = True
    End Sub

    ''' <summary>
    ''' A top-level node sets the layer and clears the subtype. A child node sets the subtype and
    ''' takes the layer from its parent, so selecting "Paved" under "Roads" yields Roads,Paved.
    ''' </summary>
    Private Sub tvwTargetLayer_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwTargetLayer.MouseUp
        If Me.mbClickOnPlus Then
            mbClickOnPlus = False
            Exit Sub
        End If
        If Not (tvwTargetLayer.SelectedNode Is Nothing) Then
            If tvwTargetLayer.SelectedNode.Parent Is Nothing Then
                mTargetLayer.TargetLayer = tvwTargetLayer.SelectedNode.Text
                mTargetLayer.TargetLayerSubtype = ""

            Else
                mTargetLayer.TargetLayerSubtype = tvwTargetLayer.SelectedNode.Text
                mTargetLayer.TargetLayer = tvwTargetLayer.SelectedNode.Parent.Text
            End If
            CloseDropDown()
        End If
    End Sub

    Private Sub tvwTargetLayer_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwTargetLayer.MouseDown
        ' Selects the node under the pointer so that MouseUp reads the clicked node rather than
        ' the previous selection.
        If Not (Me.tvwTargetLayer.GetNodeAt(New Point(e.X, e.Y)) Is Nothing) Then
            tvwTargetLayer.SelectedNode = Me.tvwTargetLayer.GetNodeAt(New Point(e.X, e.Y))

        End If
    End Sub

    Private Sub tvwTargetLayer_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvwTargetLayer.KeyUp
        If e.KeyCode = System.Windows.Forms.Keys.Cancel Or e.KeyCode = System.Windows.Forms.Keys.Escape Then
            ' If the original was Nothing, the result becomes Nothing and the editor returns
            ' Nothing.
            mTargetLayer = mOrigTargetLayer
            CloseDropDown()
        ElseIf e.KeyCode = System.Windows.Forms.Keys.Return Then

            ' Enter commits the same way as a mouse-up on the selected node.
            If Not (tvwTargetLayer.SelectedNode Is Nothing) Then

                If tvwTargetLayer.SelectedNode.Parent Is Nothing Then
                    mTargetLayer.TargetLayer = tvwTargetLayer.SelectedNode.Text
                    mTargetLayer.TargetLayerSubtype = ""

                Else
                    mTargetLayer.TargetLayerSubtype = tvwTargetLayer.SelectedNode.Text
                    mTargetLayer.TargetLayer = tvwTargetLayer.SelectedNode.Parent.Text
                End If
                CloseDropDown()
            End If

        End If

    End Sub
    Private Sub CloseDropDown()
        ' Returns after closing through the service, so the event is raised only when there is no
        ' service.
        If Not m_iwfes Is Nothing Then
            m_iwfes.CloseDropDown()
            Return
        End If
        RaiseEvent CloseCtrl()
    End Sub
    Private Function IsPossibleTargetLayer(ByVal sLayerType As String) As Boolean
        ' Exact case-insensitive comparisons, so "FeatureLayer" is accepted and any other type
        ' returns False.
        If sLayerType.ToLower.CompareTo("featurelayer") = 0 Then
            Return True
        ElseIf sLayerType.ToLower.CompareTo("annotationlayer") = 0 Then
            Return True
        ElseIf sLayerType.ToLower.CompareTo("coverageannotationlayer") = 0 Then
            Return True
        ElseIf sLayerType.ToLower.CompareTo("dimensionlayer") = 0 Then
            Return True
        Else
            Return False

        End If
    End Function
End Class
