' Two shared properties keep the last-used workflow and style folder paths under one fixed
' registry key. Each get or set builds a new RegistryHelper and opens it with its own flags, so
' nothing is cached between calls. TreeViewWrapper holds a TreeView and offers recursive helpers
' that climb a node's parent chain, find a top-level node by its text, and clear every checkbox in
' the tree.
Imports Esri.Dorvito.Common

Public Class TaskAssistantControlGlobal

    '-- This is the default Windows Registry Key for the TaskAssistant Application (Classic Goodies)
    Public Shared ReadOnly DEFREGISTRYKEY As String = "SOFTWARE\ESRI\Applications\TaskAssistant"

    Public Shared Property LastUsedWorkflowPath() As String
        Get
            ' The getter returns an empty string, not Nothing, when the key cannot be opened or
            ' the value is absent.
            Dim result As String = ""
            '-- The Object is set up with a Default Key Path
            Dim clsReg As New Esri.Dorvito.Common.RegistryHelper(DEFREGISTRYKEY)
            '-- Open the Registry Key
            clsReg.Open(False, False)
            If (clsReg.IsInitialized) Then
                If (clsReg.HasValue("LastUsedWorkflowPath")) Then
                    result = CType(clsReg.GetValue("LastUsedWorkflowPath"), String)
                End If
            End If
            '-- Cleanup Reference
            clsReg = Nothing
            Return (result)
        End Get
        Set(ByVal Value As String)
            '-- Default Key Path
            Dim clsReg As New Esri.Dorvito.Common.RegistryHelper(DEFREGISTRYKEY)
            '-- Open the Registry Key
            clsReg.Open(True, True)
            ' The setter opens the key with different flags than the getter, and if the helper is
            ' not initialized the value is dropped without an error.
            If (clsReg.IsInitialized) Then
                clsReg.SetValue("LastUsedWorkflowPath", Value)
            End If
            '-- Cleanup reference
            clsReg = Nothing
        End Set
    End Property

    Public Shared Property LastUsedStylePath() As String
        Get
            Dim result As String = ""
            '-- The Object is set up with a Default Key Path
            Dim clsReg As New Esri.Dorvito.Common.RegistryHelper(DEFREGISTRYKEY)
            '-- Open the Registry Key
            clsReg.Open(False, False)
            If (clsReg.IsInitialized) Then
                If (clsReg.HasValue("LastUsedStylePath")) Then
                    result = CType(clsReg.GetValue("LastUsedStylePath"), String)
                End If
            End If
            '-- Cleanup Reference
            clsReg = Nothing
            Return (result)
        End Get
        Set(ByVal Value As String)
            '-- Default Key Path
            Dim clsReg As New Esri.Dorvito.Common.RegistryHelper(DEFREGISTRYKEY)
            '-- Open the Registry Key
            clsReg.Open(True, True)
            If (clsReg.IsInitialized) Then
                clsReg.SetValue("LastUsedStylePath", Value)
            End If
            '-- Cleanup reference
            clsReg = Nothing
        End Set
    End Property

End Class


Friend Class TreeViewWrapper
    Private WithEvents mtvw As System.Windows.Forms.TreeView

    Public Sub New(ByVal tvw As System.Windows.Forms.TreeView)

        mtvw = tvw
    End Sub

    ''' <summary>
    ''' The method follows Parent links recursively until it reaches a node without a parent. A
    ''' top-level node returns itself, and Nothing returns Nothing.
    ''' </summary>
    Public Function GetTopMostParent(ByVal node As System.Windows.Forms.TreeNode) As System.Windows.Forms.TreeNode

        If (node Is Nothing) Then
            Return (node)
        End If

        If (node.Parent Is Nothing) Then
            Return (node)
        Else
            Return (GetTopMostParent(node.Parent))
        End If
    End Function

    ''' <summary>
    ''' Nodes are compared by reference up the ancestor chain, and the node itself is not counted.
    ''' Example with tree A&gt;B&gt;C and the call (C, A): C.Parent is B, so the method recurses
    ''' with (B, A), where B.Parent is A, giving True.
    ''' </summary>
    Public Function NodeHasNodeAsParent( _
        ByVal node As System.Windows.Forms.TreeNode, _
        ByVal parent As System.Windows.Forms.TreeNode) As Boolean

        If (node Is Nothing) Then
            Return (False)
        End If

        If (node.Parent Is Nothing) Then
            Return (False)
        ElseIf (node.Parent Is parent) Then
            Return (True)
        Else
            Return (NodeHasNodeAsParent(node.Parent, parent))
        End If
    End Function

    ''' <summary>
    ''' Only top-level nodes are searched. Both sides are trimmed and lowercased, so " Tasks "
    ''' matches "tasks". The first match wins, and the result is Nothing when there is none.
    ''' </summary>
    Public Function GetRootNode(ByVal sRootNodeText As String) As System.Windows.Forms.TreeNode
        Dim trNode As System.Windows.Forms.TreeNode
        For Each trNode In mtvw.Nodes
            If (trNode.Text.Trim().ToLower().CompareTo(sRootNodeText.Trim().ToLower()) = 0) Then
                '-- its the correct root node
                Return (trNode)
            End If
        Next
        Return (Nothing)
    End Function

    ' Added for TOC Parity
    Public Sub ClearCheckboxes()
        Dim node As System.Windows.Forms.TreeNode
        ' Each root is unchecked and then its descendants are cleared. Each Checked assignment can
        ' raise the tree's check events, and Refresh then redraws the control.
        For Each node In mtvw.Nodes
            node.Checked = False
            ClearChildNodeCheckboxes(node)
        Next
        mtvw.Refresh()
    End Sub

    ''' <summary>
    ''' The clear runs depth-first on the descendants only, and nodeParent itself is left unchanged,
    ''' which is why ClearCheckboxes clears each root itself first.
    ''' </summary>
    Public Sub ClearChildNodeCheckboxes(ByVal nodeParent As System.Windows.Forms.TreeNode)
        Dim node As System.Windows.Forms.TreeNode
        For Each node In nodeParent.Nodes
            node.Checked = False
            ClearChildNodeCheckboxes(node)
        Next
    End Sub

End Class
