<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ctlAssociate
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        Try
            If Disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(Disposing)
        End Try
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ctlAssociate))
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btnAssociate = New System.Windows.Forms.Button()
        Me.edtMXD = New System.Windows.Forms.TextBox()
        Me.edtWorkflow = New System.Windows.Forms.TextBox()
        Me.btnMxD = New System.Windows.Forms.Button()
        Me.btnWorkflow = New System.Windows.Forms.Button()
        Me.lstWorkflows = New System.Windows.Forms.ListBox()
        Me.lstMXD = New System.Windows.Forms.ListBox()
        Me.btnExport = New System.Windows.Forms.Button()
        Me.btnImport = New System.Windows.Forms.Button()
        Me.btnRemoveAll = New System.Windows.Forms.Button()
        Me.btnRemove = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.lblWorkflows = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblWorkflow = New System.Windows.Forms.Label()
        Me.lblMXD = New System.Windows.Forms.Label()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnAssociate
        '
        resources.ApplyResources(Me.btnAssociate, "btnAssociate")
        Me.btnAssociate.Name = "btnAssociate"
        Me.ToolTip1.SetToolTip(Me.btnAssociate, resources.GetString("btnAssociate.ToolTip"))
        '
        'edtMXD
        '
        resources.ApplyResources(Me.edtMXD, "edtMXD")
        Me.edtMXD.Name = "edtMXD"
        Me.ToolTip1.SetToolTip(Me.edtMXD, resources.GetString("edtMXD.ToolTip"))
        '
        'edtWorkflow
        '
        resources.ApplyResources(Me.edtWorkflow, "edtWorkflow")
        Me.edtWorkflow.Name = "edtWorkflow"
        Me.ToolTip1.SetToolTip(Me.edtWorkflow, resources.GetString("edtWorkflow.ToolTip"))
        '
        'btnMxD
        '
        resources.ApplyResources(Me.btnMxD, "btnMxD")
        Me.btnMxD.Name = "btnMxD"
        Me.ToolTip1.SetToolTip(Me.btnMxD, resources.GetString("btnMxD.ToolTip"))
        '
        'btnWorkflow
        '
        resources.ApplyResources(Me.btnWorkflow, "btnWorkflow")
        Me.btnWorkflow.Name = "btnWorkflow"
        Me.ToolTip1.SetToolTip(Me.btnWorkflow, resources.GetString("btnWorkflow.ToolTip"))
        '
        'lstWorkflows
        '
        resources.ApplyResources(Me.lstWorkflows, "lstWorkflows")
        Me.lstWorkflows.Name = "lstWorkflows"
        Me.lstWorkflows.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ToolTip1.SetToolTip(Me.lstWorkflows, resources.GetString("lstWorkflows.ToolTip"))
        '
        'lstMXD
        '
        resources.ApplyResources(Me.lstMXD, "lstMXD")
        Me.lstMXD.Name = "lstMXD"
        Me.lstMXD.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.ToolTip1.SetToolTip(Me.lstMXD, resources.GetString("lstMXD.ToolTip"))
        '
        'btnExport
        '
        resources.ApplyResources(Me.btnExport, "btnExport")
        Me.btnExport.Name = "btnExport"
        Me.ToolTip1.SetToolTip(Me.btnExport, resources.GetString("btnExport.ToolTip"))
        '
        'btnImport
        '
        resources.ApplyResources(Me.btnImport, "btnImport")
        Me.btnImport.Name = "btnImport"
        Me.ToolTip1.SetToolTip(Me.btnImport, resources.GetString("btnImport.ToolTip"))
        '
        'btnRemoveAll
        '
        resources.ApplyResources(Me.btnRemoveAll, "btnRemoveAll")
        Me.btnRemoveAll.Name = "btnRemoveAll"
        Me.ToolTip1.SetToolTip(Me.btnRemoveAll, resources.GetString("btnRemoveAll.ToolTip"))
        '
        'btnRemove
        '
        resources.ApplyResources(Me.btnRemove, "btnRemove")
        Me.btnRemove.Name = "btnRemove"
        Me.ToolTip1.SetToolTip(Me.btnRemove, resources.GetString("btnRemove.ToolTip"))
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.btnClose)
        Me.Panel2.Controls.Add(Me.btnExport)
        Me.Panel2.Controls.Add(Me.btnImport)
        Me.Panel2.Controls.Add(Me.btnRemoveAll)
        Me.Panel2.Controls.Add(Me.btnRemove)
        Me.Panel2.Controls.Add(Me.Panel1)
        Me.Panel2.Controls.Add(Me.lblWorkflows)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.btnWorkflow)
        Me.Panel2.Controls.Add(Me.btnMxD)
        Me.Panel2.Controls.Add(Me.edtWorkflow)
        Me.Panel2.Controls.Add(Me.edtMXD)
        Me.Panel2.Controls.Add(Me.lblWorkflow)
        Me.Panel2.Controls.Add(Me.btnAssociate)
        Me.Panel2.Controls.Add(Me.lblMXD)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Controls.Add(Me.lstWorkflows)
        Me.Panel1.Controls.Add(Me.Splitter1)
        Me.Panel1.Controls.Add(Me.lstMXD)
        Me.Panel1.Name = "Panel1"
        '
        'Splitter1
        '
        resources.ApplyResources(Me.Splitter1, "Splitter1")
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.TabStop = False
        '
        'lblWorkflows
        '
        resources.ApplyResources(Me.lblWorkflows, "lblWorkflows")
        Me.lblWorkflows.Name = "lblWorkflows"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'lblWorkflow
        '
        resources.ApplyResources(Me.lblWorkflow, "lblWorkflow")
        Me.lblWorkflow.Name = "lblWorkflow"
        '
        'lblMXD
        '
        resources.ApplyResources(Me.lblMXD, "lblMXD")
        Me.lblMXD.Name = "lblMXD"
        '
        'ctlAssociate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.Controls.Add(Me.Panel2)
        Me.Name = "ctlAssociate"
        resources.ApplyResources(Me, "$this")
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
#End Region
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Protected Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents btnExport As System.Windows.Forms.Button
    Friend WithEvents btnImport As System.Windows.Forms.Button
    Friend WithEvents btnRemoveAll As System.Windows.Forms.Button
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lstWorkflows As System.Windows.Forms.ListBox
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents lstMXD As System.Windows.Forms.ListBox
    Friend WithEvents lblWorkflows As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnWorkflow As System.Windows.Forms.Button
    Friend WithEvents btnMxD As System.Windows.Forms.Button
    Friend WithEvents edtWorkflow As System.Windows.Forms.TextBox
    Friend WithEvents edtMXD As System.Windows.Forms.TextBox
    Friend WithEvents lblWorkflow As System.Windows.Forms.Label
    Friend WithEvents btnAssociate As System.Windows.Forms.Button
    Friend WithEvents lblMXD As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
