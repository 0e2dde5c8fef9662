<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfigurationManager
    Inherits Esri.Dorvito.Windows.BaseForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not components Is Nothing Then
                    components.Dispose()
                End If
            End If
            mDesigners = Nothing
            mpUsers = Nothing
            mpAllUserProfile = Nothing
            mAssocations = Nothing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfigurationManager))
        Me.btnClose = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabSettings = New System.Windows.Forms.TabPage()
        Me.btnReset = New System.Windows.Forms.Button()
        Me.btnReRead = New System.Windows.Forms.Button()
        Me.grpApp = New System.Windows.Forms.GroupBox()
        Me.chkToggleInstallMode = New System.Windows.Forms.CheckBox()
        Me.chkAutoTranslate = New System.Windows.Forms.CheckBox()
        Me.chkShowInitDlg = New System.Windows.Forms.CheckBox()
        Me.chkAutoClose = New System.Windows.Forms.CheckBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkExecuteSteps = New System.Windows.Forms.CheckBox()
        Me.chkShowCheckboxes = New System.Windows.Forms.CheckBox()
        Me.chkShowTooltips = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.cmbDefaultTab = New System.Windows.Forms.ComboBox()
        Me.lblDefaultTab = New System.Windows.Forms.Label()
        Me.chkShowHistory = New System.Windows.Forms.CheckBox()
        Me.chkShowHelp = New System.Windows.Forms.CheckBox()
        Me.tabAssocations = New System.Windows.Forms.TabPage()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CtlAssociate1 = New Esri.Dorvito.Apps.TaskAssistantSDK.ctlAssociate()
        Me.tabDesigners = New System.Windows.Forms.TabPage()
        Me.btnRemoveUser = New System.Windows.Forms.Button()
        Me.btnAddUser = New System.Windows.Forms.Button()
        Me.lstUsers = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.TabControl1.SuspendLayout()
        Me.tabSettings.SuspendLayout()
        Me.grpApp.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.tabAssocations.SuspendLayout()
        Me.tabDesigners.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Name = "btnClose"
        Me.ToolTip1.SetToolTip(Me.btnClose, resources.GetString("btnClose.ToolTip"))
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.tabSettings)
        Me.TabControl1.Controls.Add(Me.tabAssocations)
        Me.TabControl1.Controls.Add(Me.tabDesigners)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'tabSettings
        '
        Me.tabSettings.BackColor = System.Drawing.Color.Transparent
        Me.tabSettings.Controls.Add(Me.btnReset)
        Me.tabSettings.Controls.Add(Me.btnReRead)
        Me.tabSettings.Controls.Add(Me.grpApp)
        Me.tabSettings.Controls.Add(Me.GroupBox2)
        Me.tabSettings.Controls.Add(Me.GroupBox3)
        resources.ApplyResources(Me.tabSettings, "tabSettings")
        Me.tabSettings.Name = "tabSettings"
        Me.tabSettings.UseVisualStyleBackColor = True
        '
        'btnReset
        '
        resources.ApplyResources(Me.btnReset, "btnReset")
        Me.btnReset.Name = "btnReset"
        Me.ToolTip1.SetToolTip(Me.btnReset, resources.GetString("btnReset.ToolTip"))
        Me.btnReset.UseVisualStyleBackColor = True
        '
        'btnReRead
        '
        resources.ApplyResources(Me.btnReRead, "btnReRead")
        Me.btnReRead.Name = "btnReRead"
        Me.ToolTip1.SetToolTip(Me.btnReRead, resources.GetString("btnReRead.ToolTip"))
        Me.btnReRead.UseVisualStyleBackColor = True
        '
        'grpApp
        '
        Me.grpApp.Controls.Add(Me.chkToggleInstallMode)
        Me.grpApp.Controls.Add(Me.chkAutoTranslate)
        Me.grpApp.Controls.Add(Me.chkShowInitDlg)
        Me.grpApp.Controls.Add(Me.chkAutoClose)
        resources.ApplyResources(Me.grpApp, "grpApp")
        Me.grpApp.Name = "grpApp"
        Me.grpApp.TabStop = False
        '
        'chkToggleInstallMode
        '
        resources.ApplyResources(Me.chkToggleInstallMode, "chkToggleInstallMode")
        Me.chkToggleInstallMode.Name = "chkToggleInstallMode"
        Me.ToolTip1.SetToolTip(Me.chkToggleInstallMode, resources.GetString("chkToggleInstallMode.ToolTip"))
        Me.chkToggleInstallMode.UseVisualStyleBackColor = True
        '
        'chkAutoTranslate
        '
        resources.ApplyResources(Me.chkAutoTranslate, "chkAutoTranslate")
        Me.chkAutoTranslate.Name = "chkAutoTranslate"
        Me.ToolTip1.SetToolTip(Me.chkAutoTranslate, resources.GetString("chkAutoTranslate.ToolTip"))
        Me.chkAutoTranslate.UseVisualStyleBackColor = True
        '
        'chkShowInitDlg
        '
        resources.ApplyResources(Me.chkShowInitDlg, "chkShowInitDlg")
        Me.chkShowInitDlg.Name = "chkShowInitDlg"
        Me.ToolTip1.SetToolTip(Me.chkShowInitDlg, resources.GetString("chkShowInitDlg.ToolTip"))
        Me.chkShowInitDlg.UseVisualStyleBackColor = True
        '
        'chkAutoClose
        '
        resources.ApplyResources(Me.chkAutoClose, "chkAutoClose")
        Me.chkAutoClose.Name = "chkAutoClose"
        Me.ToolTip1.SetToolTip(Me.chkAutoClose, resources.GetString("chkAutoClose.ToolTip"))
        Me.chkAutoClose.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkExecuteSteps)
        Me.GroupBox2.Controls.Add(Me.chkShowCheckboxes)
        Me.GroupBox2.Controls.Add(Me.chkShowTooltips)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'chkExecuteSteps
        '
        resources.ApplyResources(Me.chkExecuteSteps, "chkExecuteSteps")
        Me.chkExecuteSteps.Name = "chkExecuteSteps"
        Me.ToolTip1.SetToolTip(Me.chkExecuteSteps, resources.GetString("chkExecuteSteps.ToolTip"))
        Me.chkExecuteSteps.UseVisualStyleBackColor = True
        '
        'chkShowCheckboxes
        '
        resources.ApplyResources(Me.chkShowCheckboxes, "chkShowCheckboxes")
        Me.chkShowCheckboxes.Name = "chkShowCheckboxes"
        Me.ToolTip1.SetToolTip(Me.chkShowCheckboxes, resources.GetString("chkShowCheckboxes.ToolTip"))
        Me.chkShowCheckboxes.UseVisualStyleBackColor = True
        '
        'chkShowTooltips
        '
        resources.ApplyResources(Me.chkShowTooltips, "chkShowTooltips")
        Me.chkShowTooltips.Name = "chkShowTooltips"
        Me.ToolTip1.SetToolTip(Me.chkShowTooltips, resources.GetString("chkShowTooltips.ToolTip"))
        Me.chkShowTooltips.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.cmbDefaultTab)
        Me.GroupBox3.Controls.Add(Me.lblDefaultTab)
        Me.GroupBox3.Controls.Add(Me.chkShowHistory)
        Me.GroupBox3.Controls.Add(Me.chkShowHelp)
        resources.ApplyResources(Me.GroupBox3, "GroupBox3")
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.TabStop = False
        '
        'cmbDefaultTab
        '
        Me.cmbDefaultTab.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbDefaultTab.FormattingEnabled = True
        resources.ApplyResources(Me.cmbDefaultTab, "cmbDefaultTab")
        Me.cmbDefaultTab.Name = "cmbDefaultTab"
        Me.cmbDefaultTab.Sorted = True
        Me.ToolTip1.SetToolTip(Me.cmbDefaultTab, resources.GetString("cmbDefaultTab.ToolTip"))
        '
        'lblDefaultTab
        '
        resources.ApplyResources(Me.lblDefaultTab, "lblDefaultTab")
        Me.lblDefaultTab.Name = "lblDefaultTab"
        Me.ToolTip1.SetToolTip(Me.lblDefaultTab, resources.GetString("lblDefaultTab.ToolTip"))
        '
        'chkShowHistory
        '
        resources.ApplyResources(Me.chkShowHistory, "chkShowHistory")
        Me.chkShowHistory.Name = "chkShowHistory"
        Me.ToolTip1.SetToolTip(Me.chkShowHistory, resources.GetString("chkShowHistory.ToolTip"))
        Me.chkShowHistory.UseVisualStyleBackColor = True
        '
        'chkShowHelp
        '
        resources.ApplyResources(Me.chkShowHelp, "chkShowHelp")
        Me.chkShowHelp.Name = "chkShowHelp"
        Me.ToolTip1.SetToolTip(Me.chkShowHelp, resources.GetString("chkShowHelp.ToolTip"))
        Me.chkShowHelp.UseVisualStyleBackColor = True
        '
        'tabAssocations
        '
        Me.tabAssocations.BackColor = System.Drawing.Color.Transparent
        Me.tabAssocations.Controls.Add(Me.Label1)
        Me.tabAssocations.Controls.Add(Me.CtlAssociate1)
        resources.ApplyResources(Me.tabAssocations, "tabAssocations")
        Me.tabAssocations.Name = "tabAssocations"
        Me.tabAssocations.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Blue
        Me.Label1.Name = "Label1"
        '
        'CtlAssociate1
        '
        Me.CtlAssociate1.AllowClose = False
        Me.CtlAssociate1.AllowImportExport = True
        resources.ApplyResources(Me.CtlAssociate1, "CtlAssociate1")
        Me.CtlAssociate1.Name = "CtlAssociate1"
        Me.CtlAssociate1.PaintLine = False
        '
        'tabDesigners
        '
        Me.tabDesigners.BackColor = System.Drawing.Color.Transparent
        Me.tabDesigners.Controls.Add(Me.btnRemoveUser)
        Me.tabDesigners.Controls.Add(Me.btnAddUser)
        Me.tabDesigners.Controls.Add(Me.lstUsers)
        Me.tabDesigners.Controls.Add(Me.Label2)
        resources.ApplyResources(Me.tabDesigners, "tabDesigners")
        Me.tabDesigners.Name = "tabDesigners"
        Me.tabDesigners.UseVisualStyleBackColor = True
        '
        'btnRemoveUser
        '
        resources.ApplyResources(Me.btnRemoveUser, "btnRemoveUser")
        Me.btnRemoveUser.Name = "btnRemoveUser"
        Me.ToolTip1.SetToolTip(Me.btnRemoveUser, resources.GetString("btnRemoveUser.ToolTip"))
        Me.btnRemoveUser.UseVisualStyleBackColor = True
        '
        'btnAddUser
        '
        resources.ApplyResources(Me.btnAddUser, "btnAddUser")
        Me.btnAddUser.Name = "btnAddUser"
        Me.ToolTip1.SetToolTip(Me.btnAddUser, resources.GetString("btnAddUser.ToolTip"))
        Me.btnAddUser.UseVisualStyleBackColor = True
        '
        'lstUsers
        '
        Me.lstUsers.FormattingEnabled = True
        resources.ApplyResources(Me.lstUsers, "lstUsers")
        Me.lstUsers.Name = "lstUsers"
        Me.ToolTip1.SetToolTip(Me.lstUsers, resources.GetString("lstUsers.ToolTip"))
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Blue
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'frmConfigurationManager
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.CancelButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.btnClose)
        Me.Name = "frmConfigurationManager"
        Me.NeatLineHeight = 45
        Me.NeatLineMargin = 8
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.TabControl1.ResumeLayout(False)
        Me.tabSettings.ResumeLayout(False)
        Me.tabSettings.PerformLayout()
        Me.grpApp.ResumeLayout(False)
        Me.grpApp.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.tabAssocations.ResumeLayout(False)
        Me.tabDesigners.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents tabAssocations As System.Windows.Forms.TabPage
    Friend WithEvents CtlAssociate1 As Esri.Dorvito.Apps.TaskAssistantSDK.ctlAssociate
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tabDesigners As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbDefaultTab As System.Windows.Forms.ComboBox
    Friend WithEvents lblDefaultTab As System.Windows.Forms.Label
    Friend WithEvents chkShowHistory As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowHelp As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnRemoveUser As System.Windows.Forms.Button
    Friend WithEvents btnAddUser As System.Windows.Forms.Button
    Friend WithEvents lstUsers As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkExecuteSteps As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowCheckboxes As System.Windows.Forms.CheckBox
    Friend WithEvents grpApp As System.Windows.Forms.GroupBox
    Friend WithEvents chkShowTooltips As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoTranslate As System.Windows.Forms.CheckBox
    Friend WithEvents chkShowInitDlg As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoClose As System.Windows.Forms.CheckBox
    Friend WithEvents btnReset As System.Windows.Forms.Button
    Friend WithEvents btnReRead As System.Windows.Forms.Button
    Friend WithEvents chkToggleInstallMode As System.Windows.Forms.CheckBox
End Class
