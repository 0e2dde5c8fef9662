<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportExportStyles
	Inherits Esri.Dorvito.Windows.BaseForm

	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		tvwStyles.ImageList = Nothing
        mpImageList.Images.Clear()
        mpImageList = Nothing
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImportExportStyles))
        Me.btnSelectAll = New System.Windows.Forms.Button()
        Me.btnClearAll = New System.Windows.Forms.Button()
        Me.btnImportExport = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.tvwStyles = New System.Windows.Forms.TreeView()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'btnSelectAll
        '
        resources.ApplyResources(Me.btnSelectAll, "btnSelectAll")
        Me.btnSelectAll.Name = "btnSelectAll"
        Me.ToolTip1.SetToolTip(Me.btnSelectAll, resources.GetString("btnSelectAll.ToolTip"))
        Me.btnSelectAll.UseVisualStyleBackColor = True
        '
        'btnClearAll
        '
        resources.ApplyResources(Me.btnClearAll, "btnClearAll")
        Me.btnClearAll.Name = "btnClearAll"
        Me.ToolTip1.SetToolTip(Me.btnClearAll, resources.GetString("btnClearAll.ToolTip"))
        Me.btnClearAll.UseVisualStyleBackColor = True
        '
        'btnImportExport
        '
        resources.ApplyResources(Me.btnImportExport, "btnImportExport")
        Me.btnImportExport.Name = "btnImportExport"
        Me.ToolTip1.SetToolTip(Me.btnImportExport, resources.GetString("btnImportExport.ToolTip"))
        Me.btnImportExport.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'tvwStyles
        '
        resources.ApplyResources(Me.tvwStyles, "tvwStyles")
        Me.tvwStyles.CheckBoxes = True
        Me.tvwStyles.Name = "tvwStyles"
        Me.ToolTip1.SetToolTip(Me.tvwStyles, resources.GetString("tvwStyles.ToolTip"))
        '
        'frmImportExportStyles
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.tvwStyles)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnImportExport)
        Me.Controls.Add(Me.btnClearAll)
        Me.Controls.Add(Me.btnSelectAll)
        Me.Name = "frmImportExportStyles"
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents btnSelectAll As Button
	Friend WithEvents btnClearAll As Button
	Friend WithEvents btnImportExport As Button
	Friend WithEvents btnClose As Button
	Friend WithEvents tvwStyles As TreeView
	Friend WithEvents ToolTip1 As ToolTip
End Class
