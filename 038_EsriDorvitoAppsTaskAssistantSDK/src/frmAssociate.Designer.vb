Partial Class frmAssociate
    Inherits Esri.Dorvito.Windows.BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAssociate))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CtlAssociate1 = New Esri.Dorvito.Apps.TaskAssistantSDK.ctlAssociate()
        Me.SuspendLayout()
        '
        'CtlAssociate1
        '
        Me.CtlAssociate1.AllowClose = True
        Me.CtlAssociate1.AllowImportExport = True
        resources.ApplyResources(Me.CtlAssociate1, "CtlAssociate1")
        Me.CtlAssociate1.Name = "CtlAssociate1"
        Me.CtlAssociate1.PaintLine = True
        '
        'frmAssociate
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.CtlAssociate1)
        Me.Name = "frmAssociate"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents CtlAssociate1 As ctlAssociate
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

End Class
