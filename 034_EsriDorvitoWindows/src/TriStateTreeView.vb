Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Controls

    ''' <summary>
    ''' A tree with check boxes where checking a node checks its children, and a parent counts as checked,
    ''' unchecked or partly checked (Indeterminate) from its children.
    ''' </summary>
    Public Class TriStateTreeView
        Inherits TreeView

        ''' <summary>
        ''' This enum is declared inside the class, so within it the name CheckState means this enum
        ''' and not the Windows Forms one.
        ''' </summary>
        Public Enum CheckState
            Unchecked
            Checked
            Indeterminate
        End Enum

        ''' <summary>
        ''' Set while OnAfterCheck changes other nodes, since each Checked change raises AfterCheck
        ''' again and would otherwise start the cascade anew.
        ''' </summary>
        Private mbBusy As Boolean

        Public Sub New(ByVal container As IContainer)
            CheckBoxes = True
            If container IsNot Nothing Then container.Add(Me)
        End Sub

        ''' <summary>
        ''' A leaf reports its own box; a parent's own box is ignored. The first Indeterminate child
        ''' ends the loop. With 3 children, 0 checked gives Unchecked, 2 gives Indeterminate and 3
        ''' gives Checked.
        ''' </summary>
        Public Function GetChecked(ByVal pNode As TreeNode) As CheckState
            If pNode.Nodes.Count = 0 Then Return If(pNode.Checked, CheckState.Checked, CheckState.Unchecked)
            Dim nChecked As Integer = 0
            For Each pChild As TreeNode In pNode.Nodes
                Select Case GetChecked(pChild)
                    Case CheckState.Checked : nChecked += 1
                    Case CheckState.Indeterminate : Return CheckState.Indeterminate
                End Select
            Next
            If nChecked = 0 Then Return CheckState.Unchecked
            Return If(nChecked = pNode.Nodes.Count, CheckState.Checked, CheckState.Indeterminate)
        End Function

        ''' <summary>Checks or unchecks the node and all its children.</summary>
        Public Sub SetChecked(ByVal pNode As TreeNode, ByVal eState As CheckState)
            ' Only Checked sets the box, so passing Indeterminate unchecks the whole subtree.
            pNode.Checked = (eState = CheckState.Checked)
            For Each pChild As TreeNode In pNode.Nodes
                SetChecked(pChild, eState)
            Next
        End Sub

        ''' <summary>
        ''' The clicked node's state goes down to all descendants, then up the ancestor chain; a
        ''' partly checked ancestor shows an empty box, because a TreeView box has only two states.
        ''' </summary>
        Protected Overrides Sub OnAfterCheck(ByVal e As TreeViewEventArgs)
            If Not mbBusy Then
                mbBusy = True
                For Each pChild As TreeNode In e.Node.Nodes
                    SetChecked(pChild, If(e.Node.Checked, CheckState.Checked, CheckState.Unchecked))
                Next
                Dim pParent As TreeNode = e.Node.Parent
                While pParent IsNot Nothing
                    pParent.Checked = (GetChecked(pParent) = CheckState.Checked)
                    pParent = pParent.Parent
                End While
                mbBusy = False
            End If
            ' The base call runs for the inner changes too, so AfterCheck handlers see every node
            ' that changed.
            MyBase.OnAfterCheck(e)
        End Sub
    End Class
End Namespace
