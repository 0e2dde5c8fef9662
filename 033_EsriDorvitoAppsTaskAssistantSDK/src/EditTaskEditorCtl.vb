''' <summary>
''' A drop-down editor control that lists edit tasks grouped under category nodes in a tree, lets
''' the user pick one, and ends the edit through the editor service given to the constructor.
''' InitEditTaskSelections must run first: it fills the tree, remembers the original name and
''' selects the matching task. Clicking a task or pressing Enter stores that task's text, and Escape
''' restores the original. The caller then reads the result from SelectedEditTask.
''' </summary>
Public Class EditTaskEditorCtl
    Dim msEditTaskName As String
    Dim msOrigTaskName As String
    Dim m_iwfes As System.Windows.Forms.Design.IWindowsFormsEditorService

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows form designer.
        InitializeComponent()

    End Sub

    Public Sub New(ByVal iwfes As System.Windows.Forms.Design.IWindowsFormsEditorService)
        MyBase.New()

        'This call is required by the Windows form designer.
        InitializeComponent()
        ' The key and mouse handlers call CloseDropDown on this service to end the edit.
        m_iwfes = iwfes
    End Sub

    Public Sub InitEditTaskSelections(ByVal etList As System.Collections.IList, _
                               ByVal sEditTaskName As String)

        msOrigTaskName = sEditTaskName              'Save original text string
        Dim etListEnum As System.Collections.IEnumerator = etList.GetEnumerator()
        Dim etCategoriesEnum As System.Collections.IEnumerator = Nothing
        Dim etCategoryNode As TreeNode = Nothing
        Dim etcNode As TreeNode = Nothing
        Dim etSelectedNode As TreeNode = Nothing

        tvwEditTask.SuspendLayout()
        Do While (etListEnum.MoveNext())
            Dim etCat As EditTaskCategoryConfig = CType(etListEnum.Current, EditTaskCategoryConfig)
            etcNode = Me.tvwEditTask.Nodes.Add(etCat.Category)          'Add Editask category
            etCategoriesEnum = etCat.EditTasks().GetEnumerator()
            Do While etCategoriesEnum.MoveNext()
                etCategoryNode = etcNode.Nodes.Add(CStr(etCategoriesEnum.Current))        'Add Editask
                ' The match ignores case, so "move" selects "Move". An empty name matches nothing,
                ' and if several tasks match, the last one found is selected.
                If (sEditTaskName.Length > 0) AndAlso _
                (etCategoryNode.Text.ToLower().CompareTo(sEditTaskName.ToLower()) = 0) Then
                    etSelectedNode = etCategoryNode
                End If
            Loop
        Loop

        ' A name missing from the list is added under a "not available" category so the current
        ' value still appears selected.
        If etSelectedNode Is Nothing AndAlso (sEditTaskName.Length > 0) Then
            ' Edit task from StepInfo not found 
            etcNode = Me.tvwEditTask.Nodes.Add(My.Resources.sEditTaskCategoryNotAvailable)          'Add Editask category
            etSelectedNode = etcNode.Nodes.Add(sEditTaskName)
        End If
        ' EnsureVisible expands the parent category and scrolls to the node. With no match, the
        ' selection is cleared.
        If Not etSelectedNode Is Nothing Then etSelectedNode.EnsureVisible()
        tvwEditTask.SelectedNode = etSelectedNode
        tvwEditTask.ResumeLayout()
        tvwEditTask.Refresh()

    End Sub

    Public ReadOnly Property SelectedEditTask() As String
        Get
            Return msEditTaskName
        End Get
    End Property

    Private Sub tvwEditTask_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwEditTask.MouseUp

        ' Requiring a parent limits the choice to task nodes, so clicking a category node does
        ' nothing.
        If Not (tvwEditTask.SelectedNode Is Nothing) AndAlso Not (tvwEditTask.SelectedNode.Parent Is Nothing) Then
            msEditTaskName = tvwEditTask.SelectedNode.Text
            m_iwfes.CloseDropDown()
        End If

    End Sub

    Private Sub tvwEditTask_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles tvwEditTask.KeyUp

        If e.KeyCode = Keys.Cancel Or e.KeyCode = Keys.Escape Then
            msEditTaskName = msOrigTaskName
            m_iwfes.CloseDropDown()
        ElseIf e.KeyCode = Keys.Enter AndAlso _
                Not (tvwEditTask.SelectedNode Is Nothing) AndAlso Not (tvwEditTask.SelectedNode.Parent Is Nothing) Then
            msEditTaskName = tvwEditTask.SelectedNode.Text
            m_iwfes.CloseDropDown()
        End If

    End Sub

    Private Sub tvwEditTask_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tvwEditTask.MouseDown
        ' Selecting the node under the cursor on press lets MouseUp read the clicked task rather
        ' than the earlier selection.
        If tvwEditTask.GetNodeAt(New Point(e.X, e.Y)) IsNot Nothing Then
            tvwEditTask.SelectedNode = tvwEditTask.GetNodeAt(New Point(e.X, e.Y))
        End If
    End Sub

End Class
