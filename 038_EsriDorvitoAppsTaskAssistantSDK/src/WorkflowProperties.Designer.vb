<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WorkflowProperties
    Inherits Esri.Dorvito.Windows.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WorkflowProperties))
        Me.grpGeneral = New System.Windows.Forms.GroupBox()
        Me.edtFile = New System.Windows.Forms.TextBox()
        Me.edtSave = New System.Windows.Forms.Label()
        Me.edtAuthor = New System.Windows.Forms.TextBox()
        Me.txtHelp = New System.Windows.Forms.RichTextBox()
        Me.edtTitle = New System.Windows.Forms.Label()
        Me.lblSave = New System.Windows.Forms.Label()
        Me.lblAuthor = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.lblTitle = New System.Windows.Forms.Label()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.grpExecution = New System.Windows.Forms.GroupBox()
        Me.lblEvaluateStatus = New System.Windows.Forms.Label()
        Me.lblEnforceStatus = New System.Windows.Forms.Label()
        Me.lblLockStatus = New System.Windows.Forms.Label()
        Me.lblHistoryStatus = New System.Windows.Forms.Label()
        Me.picEnforce = New System.Windows.Forms.PictureBox()
        Me.picEvaluate = New System.Windows.Forms.PictureBox()
        Me.picLock = New System.Windows.Forms.PictureBox()
        Me.picHistory = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpGeneral.SuspendLayout()
        Me.grpExecution.SuspendLayout()
        CType(Me.picEnforce, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picEvaluate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picHistory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpGeneral
        '
        resources.ApplyResources(Me.grpGeneral, "grpGeneral")
        Me.grpGeneral.Controls.Add(Me.edtFile)
        Me.grpGeneral.Controls.Add(Me.edtSave)
        Me.grpGeneral.Controls.Add(Me.edtAuthor)
        Me.grpGeneral.Controls.Add(Me.txtHelp)
        Me.grpGeneral.Controls.Add(Me.edtTitle)
        Me.grpGeneral.Controls.Add(Me.lblSave)
        Me.grpGeneral.Controls.Add(Me.lblAuthor)
        Me.grpGeneral.Controls.Add(Me.lblDesc)
        Me.grpGeneral.Controls.Add(Me.lblTitle)
        Me.grpGeneral.Controls.Add(Me.lblFile)
        Me.grpGeneral.Name = "grpGeneral"
        Me.grpGeneral.TabStop = False
        '
        'edtFile
        '
        resources.ApplyResources(Me.edtFile, "edtFile")
        Me.edtFile.BackColor = System.Drawing.SystemColors.Control
        Me.edtFile.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edtFile.Name = "edtFile"
        '
        'edtSave
        '
        resources.ApplyResources(Me.edtSave, "edtSave")
        Me.edtSave.Name = "edtSave"
        '
        'edtAuthor
        '
        resources.ApplyResources(Me.edtAuthor, "edtAuthor")
        Me.edtAuthor.Name = "edtAuthor"
        '
        'txtHelp
        '
        resources.ApplyResources(Me.txtHelp, "txtHelp")
        Me.txtHelp.Name = "txtHelp"
        '
        'edtTitle
        '
        resources.ApplyResources(Me.edtTitle, "edtTitle")
        Me.edtTitle.Name = "edtTitle"
        '
        'lblSave
        '
        resources.ApplyResources(Me.lblSave, "lblSave")
        Me.lblSave.Name = "lblSave"
        '
        'lblAuthor
        '
        resources.ApplyResources(Me.lblAuthor, "lblAuthor")
        Me.lblAuthor.Name = "lblAuthor"
        '
        'lblDesc
        '
        resources.ApplyResources(Me.lblDesc, "lblDesc")
        Me.lblDesc.Name = "lblDesc"
        '
        'lblTitle
        '
        resources.ApplyResources(Me.lblTitle, "lblTitle")
        Me.lblTitle.Name = "lblTitle"
        '
        'lblFile
        '
        resources.ApplyResources(Me.lblFile, "lblFile")
        Me.lblFile.Name = "lblFile"
        '
        'grpExecution
        '
        resources.ApplyResources(Me.grpExecution, "grpExecution")
        Me.grpExecution.Controls.Add(Me.lblEvaluateStatus)
        Me.grpExecution.Controls.Add(Me.lblEnforceStatus)
        Me.grpExecution.Controls.Add(Me.lblLockStatus)
        Me.grpExecution.Controls.Add(Me.lblHistoryStatus)
        Me.grpExecution.Controls.Add(Me.picEnforce)
        Me.grpExecution.Controls.Add(Me.picEvaluate)
        Me.grpExecution.Controls.Add(Me.picLock)
        Me.grpExecution.Controls.Add(Me.picHistory)
        Me.grpExecution.Name = "grpExecution"
        Me.grpExecution.TabStop = False
        '
        'lblEvaluateStatus
        '
        resources.ApplyResources(Me.lblEvaluateStatus, "lblEvaluateStatus")
        Me.lblEvaluateStatus.Name = "lblEvaluateStatus"
        Me.ToolTip1.SetToolTip(Me.lblEvaluateStatus, resources.GetString("lblEvaluateStatus.ToolTip"))
        '
        'lblEnforceStatus
        '
        resources.ApplyResources(Me.lblEnforceStatus, "lblEnforceStatus")
        Me.lblEnforceStatus.Name = "lblEnforceStatus"
        Me.ToolTip1.SetToolTip(Me.lblEnforceStatus, resources.GetString("lblEnforceStatus.ToolTip"))
        '
        'lblLockStatus
        '
        resources.ApplyResources(Me.lblLockStatus, "lblLockStatus")
        Me.lblLockStatus.Name = "lblLockStatus"
        Me.ToolTip1.SetToolTip(Me.lblLockStatus, resources.GetString("lblLockStatus.ToolTip"))
        '
        'lblHistoryStatus
        '
        resources.ApplyResources(Me.lblHistoryStatus, "lblHistoryStatus")
        Me.lblHistoryStatus.Name = "lblHistoryStatus"
        Me.ToolTip1.SetToolTip(Me.lblHistoryStatus, resources.GetString("lblHistoryStatus.ToolTip"))
        '
        'picEnforce
        '
        resources.ApplyResources(Me.picEnforce, "picEnforce")
        Me.picEnforce.Name = "picEnforce"
        Me.picEnforce.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picEnforce, resources.GetString("picEnforce.ToolTip"))
        '
        'picEvaluate
        '
        resources.ApplyResources(Me.picEvaluate, "picEvaluate")
        Me.picEvaluate.Name = "picEvaluate"
        Me.picEvaluate.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picEvaluate, resources.GetString("picEvaluate.ToolTip"))
        '
        'picLock
        '
        resources.ApplyResources(Me.picLock, "picLock")
        Me.picLock.Name = "picLock"
        Me.picLock.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picLock, resources.GetString("picLock.ToolTip"))
        '
        'picHistory
        '
        resources.ApplyResources(Me.picHistory, "picHistory")
        Me.picHistory.Name = "picHistory"
        Me.picHistory.TabStop = False
        Me.ToolTip1.SetToolTip(Me.picHistory, resources.GetString("picHistory.ToolTip"))
        '
        'btnOK
        '
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        resources.ApplyResources(Me.btnCancel, "btnCancel")
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.ShowAlways = True
        '
        'WorkflowProperties
        '
        Me.AcceptButton = Me.btnOK
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grpExecution)
        Me.Controls.Add(Me.grpGeneral)
        Me.Name = "WorkflowProperties"
        Me.ShowIcon = False
        Me.grpGeneral.ResumeLayout(False)
        Me.grpGeneral.PerformLayout()
        Me.grpExecution.ResumeLayout(False)
        Me.grpExecution.PerformLayout()
        CType(Me.picEnforce, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picEvaluate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLock, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picHistory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grpGeneral As System.Windows.Forms.GroupBox
    Friend WithEvents edtSave As System.Windows.Forms.Label
    Friend WithEvents edtAuthor As System.Windows.Forms.TextBox
    Friend WithEvents txtHelp As System.Windows.Forms.RichTextBox
    Friend WithEvents edtTitle As System.Windows.Forms.Label
    Friend WithEvents lblSave As System.Windows.Forms.Label
    Friend WithEvents lblAuthor As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents grpExecution As System.Windows.Forms.GroupBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents edtFile As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents picLock As System.Windows.Forms.PictureBox
    Friend WithEvents picHistory As System.Windows.Forms.PictureBox
    Friend WithEvents picEnforce As System.Windows.Forms.PictureBox
    Friend WithEvents picEvaluate As System.Windows.Forms.PictureBox
    Friend WithEvents lblLockStatus As System.Windows.Forms.Label
    Friend WithEvents lblHistoryStatus As System.Windows.Forms.Label
    Friend WithEvents lblEnforceStatus As System.Windows.Forms.Label
    Friend WithEvents lblEvaluateStatus As System.Windows.Forms.Label
End Class
