<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class EditTaskEditorCtl
    Inherits Esri.Dorvito.Windows.Controls.BaseControl

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents tvwEditTask As System.Windows.Forms.TreeView

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(EditTaskEditorCtl))
        Me.tvwEditTask = New System.Windows.Forms.TreeView()
        Me.SuspendLayout()
        '
        'tvwEditTask
        '
        resources.ApplyResources(Me.tvwEditTask, "tvwEditTask")
        Me.tvwEditTask.HideSelection = False
        Me.tvwEditTask.Name = "tvwEditTask"
        '
        'EditTaskEditorCtl
        '
        Me.Controls.Add(Me.tvwEditTask)
        Me.Name = "EditTaskEditorCtl"
        Me.ResumeLayout(False)

    End Sub

End Class
