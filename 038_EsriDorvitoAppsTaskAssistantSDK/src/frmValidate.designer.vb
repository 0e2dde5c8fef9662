Partial Class frmValidate
    Inherits Esri.Dorvito.Windows.BaseForm

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnWarnings As System.Windows.Forms.ToolStripButton

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValidate))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.chkHighlightTA = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.tvwStepItems = New System.Windows.Forms.TreeView()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.tbarValidate = New System.Windows.Forms.ToolStrip()
        Me.tbtnPrevItem = New System.Windows.Forms.ToolStripButton()
        Me.tbtnNextItem = New System.Windows.Forms.ToolStripButton()
        Me.sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnFixItem = New System.Windows.Forms.ToolStripButton()
        Me.sep2 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnRefresh = New System.Windows.Forms.ToolStripButton()
        Me.sep3 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnRevalidate = New System.Windows.Forms.ToolStripButton()
        Me.tbtnReset = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.tbtnWarnings = New System.Windows.Forms.ToolStripButton()
        Me.tbarValidate.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        '
        'chkHighlightTA
        '
        resources.ApplyResources(Me.chkHighlightTA, "chkHighlightTA")
        Me.chkHighlightTA.Checked = True
        Me.chkHighlightTA.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHighlightTA.Name = "chkHighlightTA"
        Me.ToolTip1.SetToolTip(Me.chkHighlightTA, resources.GetString("chkHighlightTA.ToolTip"))
        Me.chkHighlightTA.UseVisualStyleBackColor = True
        '
        'tvwStepItems
        '
        resources.ApplyResources(Me.tvwStepItems, "tvwStepItems")
        Me.tvwStepItems.HideSelection = False
        Me.tvwStepItems.Name = "tvwStepItems"
        Me.ToolTip1.SetToolTip(Me.tvwStepItems, resources.GetString("tvwStepItems.ToolTip"))
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Error_4x16.png")
        Me.ImageList1.Images.SetKeyName(1, "Warning_4x16.png")
        '
        'tbarValidate
        '
        Me.tbarValidate.AllowMerge = False
        Me.tbarValidate.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tbarValidate.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tbtnPrevItem, Me.tbtnNextItem, Me.sep1, Me.tbtnFixItem, Me.sep2, Me.tbtnRefresh, Me.sep3, Me.tbtnRevalidate, Me.tbtnReset, Me.ToolStripSeparator1, Me.tbtnWarnings})
        resources.ApplyResources(Me.tbarValidate, "tbarValidate")
        Me.tbarValidate.Name = "tbarValidate"
        Me.tbarValidate.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        '
        'tbtnPrevItem
        '
        Me.tbtnPrevItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnPrevItem, "tbtnPrevItem")
        Me.tbtnPrevItem.Name = "tbtnPrevItem"
        '
        'tbtnNextItem
        '
        Me.tbtnNextItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnNextItem, "tbtnNextItem")
        Me.tbtnNextItem.Name = "tbtnNextItem"
        '
        'sep1
        '
        Me.sep1.Name = "sep1"
        resources.ApplyResources(Me.sep1, "sep1")
        '
        'tbtnFixItem
        '
        Me.tbtnFixItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnFixItem, "tbtnFixItem")
        Me.tbtnFixItem.Name = "tbtnFixItem"
        '
        'sep2
        '
        Me.sep2.Name = "sep2"
        resources.ApplyResources(Me.sep2, "sep2")
        '
        'tbtnRefresh
        '
        Me.tbtnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnRefresh, "tbtnRefresh")
        Me.tbtnRefresh.Name = "tbtnRefresh"
        '
        'sep3
        '
        Me.sep3.Name = "sep3"
        resources.ApplyResources(Me.sep3, "sep3")
        '
        'tbtnRevalidate
        '
        Me.tbtnRevalidate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnRevalidate, "tbtnRevalidate")
        Me.tbtnRevalidate.Name = "tbtnRevalidate"
        '
        'tbtnReset
        '
        Me.tbtnReset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.tbtnReset, "tbtnReset")
        Me.tbtnReset.Name = "tbtnReset"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'tbtnWarnings
        '
        Me.tbtnWarnings.Checked = True
        Me.tbtnWarnings.CheckState = System.Windows.Forms.CheckState.Checked
        resources.ApplyResources(Me.tbtnWarnings, "tbtnWarnings")
        Me.tbtnWarnings.Name = "tbtnWarnings"
        '
        'frmValidate
        '
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.tvwStepItems)
        Me.Controls.Add(Me.tbarValidate)
        Me.Controls.Add(Me.chkHighlightTA)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmValidate"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TopMost = True
        Me.tbarValidate.ResumeLayout(False)
        Me.tbarValidate.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chkHighlightTA As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents tbarValidate As System.Windows.Forms.ToolStrip
    Friend WithEvents tbtnPrevItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnFixItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents sep3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tbtnRevalidate As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbtnReset As System.Windows.Forms.ToolStripButton
    Friend WithEvents tvwStepItems As System.Windows.Forms.TreeView
    Friend WithEvents btnClose As System.Windows.Forms.Button
End Class
