' Shows, edits and saves the task assistant settings held in the TAFormConfig and TAConfig
' singletons, along with a designer user list. Load takes a snapshot of the current config values,
' reads the all-users profile and the user list, then fills the controls. Changes are saved only
' in FormClosing, and only for administrators; anyone else gets a message and nothing is written.
' The default tab is stored as a raw name ("Help", "History", "Designer", "Properties") but shown
' as localized resource text, and FindTab and GetRawTab convert between the two forms. mbIgnore
' stops the checkbox handlers from reacting while the form fills its own controls.
Imports System.Collections.Specialized
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap
Imports System.Drawing.Drawing2D


Public Class frmConfigurationManager
    Inherits Esri.Dorvito.Windows.BaseForm

    ''' <summary>
    ''' Snapshot of the config values as read in Load; btnReRead copies them back. For a
    ''' non-designer install, PopulateControlsFromConfig overwrites mbExecuteSteps with True.
    ''' </summary>
    Private mbExecuteSteps As Boolean
    Private mbShowCheckboxes As Boolean
    Private mbShowTooltips As Boolean
    Private mbAutoClose As Boolean
    Private mbShowInitDlg As Boolean
    Private mbShowHelp As Boolean
    Private mbShowHistory As Boolean
    Private msDefaultTab As String
    Private mbAutoTranslate As Boolean

    Private mAssocations As HashTable
    Private mpAllUserProfile As UserProfileParameters
    Private mpUsers As TAMUsers
    Private mDesigners As StringCollection
    ''' <summary>
    ''' Both flags start False and are set once in the constructor. If a check throws, its flag
    ''' stays False, so the form acts as non-admin or non-designer.
    ''' </summary>
    Private mbIsAdministrator As Boolean = False
    Private mbIsDesigner As Boolean = False
    Private msCaption As String = ""
    ''' <summary>
    ''' While True, the CheckedChanged handlers do nothing, so they don't add duplicate combo items
    ''' while PopulateControlsFromConfig sets the checkboxes.
    ''' </summary>
    Private mbIgnore As Boolean
    
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Any exception here is swallowed and leaves mbIsAdministrator False, so the user cannot
        ' save changes.
        Try
            Dim pSecurity As Esri.Dorvito.Common.Security.UserUtil
            pSecurity = New Esri.Dorvito.Common.Security.UserUtil
            If Not pSecurity Is Nothing Then mbIsAdministrator = pSecurity.CurrentUserIsAdministrator()
            pSecurity = Nothing
        Catch ex As Exception

        End Try

        ' A failing registry read leaves mbIsDesigner False, and the form then treats the install
        ' as execute-only.
        Try
            Dim pRegistryHelper As TAMRegistryHelper = New TAMRegistryHelper()
            mbIsDesigner = pRegistryHelper.IsDesignerInstall()
            pRegistryHelper = Nothing
        Catch ex As Exception

        End Try
        ' The caption is taken before Load adds the administrator prefix, so message boxes use the
        ' plain title.
        msCaption = Me.Text
    End Sub

    Private Sub frmConfigurationManager_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Owner-draw mode is needed for TabControl1_DrawItem to be raised at all.
        TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed

        ' These fields must be filled before PopulateControlsFromConfig runs, because that call
        ' can change ExecuteSteps.
        mbExecuteSteps = TAFormConfig.Instance.ExecuteSteps
        mbShowCheckboxes = TAConfig.Instance.ShowCheckBoxes
        mbAutoClose = TAFormConfig.Instance.AutoCloseWorkflows
        mbShowInitDlg = TAFormConfig.Instance.ShowInitProgressDlg
        mbShowTooltips = TAFormConfig.Instance.ShowTooltips
        mbShowHelp = TAFormConfig.Instance.ShowHelp
        mbShowHistory = TAFormConfig.Instance.ShowHistory
        msDefaultTab = TAFormConfig.Instance.DefaultTabOnOpen
        mbAutoTranslate = TAConfig.Instance.AutoTranslateWorkflows

        ' FormClosing writes this profile and mpUsers back through WriteParams.
        mpAllUserProfile = New UserProfileParameters(TAMCommon.AllUsersDataPath)
        mAssocations = mpAllUserProfile.MxdAssociations
        mpUsers = New TAMUsers()
        mDesigners = mpUsers.Designers
        If mbIsAdministrator = True Then
            Me.Text = "(" & My.Resources.sAdministrator & ") " & Me.Text
        End If
        PopulateControlsFromConfig()
        ' The designers tab is taken out of view, but lstUsers is still filled, and its contents
        ' are written back to mpUsers on close.
        TabControl1.TabPages.Remove(tabDesigners)
    End Sub


    Private Sub frmConfigurationManager_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If mbIsAdministrator Then
            ' An empty default tab blocks closing. This happens when a checkbox handler cleared
            ' the selection because the selected tab was removed.
            If cmbDefaultTab.Text.Length = 0 Then
                MessageBox.Show(My.Resources.sTabActivate, msCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                e.Cancel = True
                Exit Sub
            End If
            ' Control values are copied first, so the product-switch branch below can override
            ' ExecuteSteps and DefaultTabOnOpen.
            UpdateConfigFromControls()

            ' True only when the checkbox differs from the installed mode. For example, if
            ' mbIsDesigner is True and the box is unchecked, both bracketed terms are False, both
            ' "= False" tests pass, and the install switches to execute-only.
            If (mbIsDesigner And chkToggleInstallMode.Checked = True) = False AndAlso (mbIsDesigner = False And chkToggleInstallMode.Checked = False) = False Then
                Dim pRegistryHelper As TAMRegistryHelper = New TAMRegistryHelper()
                pRegistryHelper.SetProductType(chkToggleInstallMode.Checked)
                If chkToggleInstallMode.Checked = True Then
                    TAFormConfig.Instance.ShowDesigner = True
                    TAConfig.Instance.ExecuteOnlyMode = False
                Else
                    TAFormConfig.Instance.ShowDesigner = False
                    TAConfig.Instance.ExecuteOnlyMode = True
                    ' Execute-only mode forces ExecuteSteps on. Because the Designer tab is no
                    ' longer offered, the default becomes the first shown tab among Help, History
                    ' and Properties.
                    TAFormConfig.Instance.ExecuteSteps = True
                    If TAFormConfig.Instance.ShowHelp = True Then
                        TAFormConfig.Instance.DefaultTabOnOpen = "Help"
                    Else
                        If TAFormConfig.Instance.ShowHistory = True Then
                            TAFormConfig.Instance.DefaultTabOnOpen = "History"
                        Else
                            TAFormConfig.Instance.DefaultTabOnOpen = "Properties"
                        End If
                    End If
                End If
            End If

            ' The saves run whether or not the product type changed.
            TAFormConfig.Instance.Save()
            TAConfig.Instance.Save()
            mpAllUserProfile.WriteParams()
            mpUsers.WriteParams()
        Else
            ' For non-admins the close goes ahead, and any edits made in the form are lost.
            MessageBox.Show(My.Resources.sNoUpdatePrivileges, msCaption, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Fills each tab with the system control colours and centres its text. The selected tab's
    ''' rectangle grows by 2 on every side. Left- or right-aligned tabs are drawn rotated about the
    ''' tab centre.
    ''' </summary>
    Private Sub TabControl1_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles TabControl1.DrawItem

        Dim oTabPage As TabPage
        Dim oRect As Rectangle
        Dim pBackBrush As SolidBrush
        Dim pForeBrush As SolidBrush
        oTabPage = TabControl1.TabPages(e.Index)
        oRect = TabControl1.GetTabRect(e.Index)
        pBackBrush = New SolidBrush(Color.FromKnownColor(KnownColor.Control))
        pForeBrush = New SolidBrush(Color.FromKnownColor(KnownColor.ControlText))
        oTabPage.BackColor = Color.FromKnownColor(KnownColor.Control)

        Dim oStringFormat As StringFormat = New StringFormat()
        oStringFormat.Alignment = StringAlignment.Center
        oStringFormat.LineAlignment = StringAlignment.Center

        If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
            oRect.Inflate(2, 2)
        End If

        If TabControl1.Alignment = TabAlignment.Left Or TabControl1.Alignment = TabAlignment.Right Then
            Dim fltAngle As Single = 90

            If TabControl1.Alignment = TabAlignment.Left Then
                fltAngle = 270
            End If

            ' Integer division. A 20x80 tab at (0,0) has its centre at (10,40). After translating
            ' there and rotating 270 degrees for left alignment, the rectangle becomes
            ' (-40,-10,80,20), so the text runs along the tab's length.
            Dim oPoint As PointF = New PointF(oRect.Left + (oRect.Width \ 2), oRect.Top + (oRect.Height \ 2))
            e.Graphics.TranslateTransform(oPoint.X, oPoint.Y)
            e.Graphics.RotateTransform(fltAngle)
            oRect = New Rectangle(-(oRect.Height \ 2), -(oRect.Width \ 2), oRect.Height, oRect.Width)
            oPoint = Nothing
        End If

        e.Graphics.FillRectangle(pBackBrush, oRect)
        e.Graphics.DrawString(oTabPage.Text, e.Font, pForeBrush, oRect, oStringFormat)
        ' Without this reset, later tabs would be drawn with the translation and rotation still
        ' applied.
        e.Graphics.ResetTransform()
        oStringFormat.Dispose()
        oStringFormat = Nothing

        pBackBrush.Dispose()
        pForeBrush.Dispose()

    End Sub

    Private Sub btnClose_Click(sender As System.Object, e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the combo in the order Designer (designer installs only), Help and History (if
    ''' shown), then Properties. FindTab returns positions in this list.
    ''' </summary>
    Private Sub PopulateControlsFromConfig()

        mbIgnore = True
        cmbDefaultTab.Items.Clear()
        If mbIsDesigner Then
            cmbDefaultTab.Items.Add(My.Resources.sDesignerTab)
        End If
        If TAFormConfig.Instance.ShowHelp = True Then
            cmbDefaultTab.Items.Add(My.Resources.sHelpTab)
        End If
        If TAFormConfig.Instance.ShowHistory = True Then
            cmbDefaultTab.Items.Add(My.Resources.sHistoryTab)
        End If
        cmbDefaultTab.Items.Add(My.Resources.sPropertiesTab)

        chkExecuteSteps.Checked = TAFormConfig.Instance.ExecuteSteps
        chkShowCheckboxes.Checked = TAConfig.Instance.ShowCheckBoxes
        chkAutoClose.Checked = TAFormConfig.Instance.AutoCloseWorkflows
        chkShowInitDlg.Checked = TAFormConfig.Instance.ShowInitProgressDlg
        chkShowTooltips.Checked = TAFormConfig.Instance.ShowTooltips

        chkShowHelp.Checked = TAFormConfig.Instance.ShowHelp
        chkShowHistory.Checked = TAFormConfig.Instance.ShowHistory
        ' If the stored tab is not in the list, FindTab returns -1 and nothing is selected.
        cmbDefaultTab.SelectedIndex = FindTab(TAFormConfig.Instance.DefaultTabOnOpen)
        chkAutoTranslate.Checked = TAConfig.Instance.AutoTranslateWorkflows

        CtlAssociate1.Init(mpAllUserProfile.UserParams, "")
        LoadUsers()
        btnRemoveUser.Enabled = False
        ' The install-mode checkbox shows the installed product, not a stored setting. A
        ' non-designer install forces ExecuteSteps on in the control, the snapshot and the config.
        If mbIsDesigner Then
            chkExecuteSteps.Enabled = True
            chkToggleInstallMode.Checked = True
        Else
            chkExecuteSteps.Enabled = False
            chkToggleInstallMode.Checked = False
            mbExecuteSteps = True
            TAFormConfig.Instance.ExecuteSteps = True
        End If
        mbIgnore = False
    End Sub

    ''' <summary>
    ''' Copies the designer names from mpUsers into the list box; the list box is then the working
    ''' copy until the form closes.
    ''' </summary>
    Private Sub LoadUsers()
        lstUsers.Items.Clear()
        Dim pIter As StringEnumerator = mpUsers.Designers.GetEnumerator
        While pIter.MoveNext
            lstUsers.Items.Add(pIter.Current)
        End While
    End Sub

    ''' <summary>
    ''' Copies every control into the config singletons without saving them. The designer entries
    ''' are then rebuilt from scratch, each list entry added as a one-pair dictionary mapping the
    ''' name to "Designer". The same name listed twice gives two entries.
    ''' </summary>
    Private Sub UpdateConfigFromControls()
        TAFormConfig.Instance.ExecuteSteps = chkExecuteSteps.Checked
        TAConfig.Instance.ShowCheckBoxes = chkShowCheckboxes.Checked
        TAFormConfig.Instance.AutoCloseWorkflows = chkAutoClose.Checked
        TAFormConfig.Instance.ShowInitProgressDlg = chkShowInitDlg.Checked
        TAFormConfig.Instance.ShowTooltips = chkShowTooltips.Checked

        TAFormConfig.Instance.ShowHelp = chkShowHelp.Checked
        TAFormConfig.Instance.ShowHistory = chkShowHistory.Checked
        ' Turns the displayed localized text back into the raw name that the config stores.
        TAFormConfig.Instance.DefaultTabOnOpen = GetRawTab(cmbDefaultTab.Text)
        TAConfig.Instance.AutoTranslateWorkflows = chkAutoTranslate.Checked

        mpUsers.RemoveDesigners()
        For Each sName As String In lstUsers.Items
            Dim pNVs As New HybridDictionary
            pNVs.Add(sName, "Designer")
            mpUsers.Params.Add(pNVs)
        Next
    End Sub

    ''' <summary>
    ''' Maps a raw tab name, matched without regard to case, to its localized text, then returns
    ''' that text's position in the combo. For example, "HISTORY" on a non-designer install with
    ''' Help shown matches index 1 of [Help, History, Properties]. Unknown names, or tabs not in the
    ''' combo, return -1.
    ''' </summary>
    Private Function FindTab(sTab As String) As Integer
        Dim sMatch As String = ""

        If sTab.ToLower.CompareTo("help") = 0 Then
            sMatch = My.Resources.sHelpTab
        ElseIf sTab.ToLower.CompareTo("history") = 0 Then
            sMatch = My.Resources.sHistoryTab
        ElseIf sTab.ToLower.CompareTo("designer") = 0 Then
            sMatch = My.Resources.sDesignerTab
        ElseIf sTab.ToLower.CompareTo("properties") = 0 Then
            sMatch = My.Resources.sPropertiesTab
        End If

        If sMatch.Length > 0 Then
            For i As Integer = 0 To cmbDefaultTab.Items.Count - 1
                ' This comparison is case-sensitive, so it relies on the combo items being the
                ' exact resource strings.
                If cmbDefaultTab.Items.Item(i).ToString.CompareTo(sMatch) = 0 Then
                    Return i
                End If
            Next
        End If

        Return -1
    End Function

    ''' <summary>
    ''' Matches localized text without regard to case. Any text that doesn't match, including empty
    ''' text, falls back to "Properties".
    ''' </summary>
    Private Function GetRawTab(sTranslatedTab As String) As String
        If sTranslatedTab.ToLower.CompareTo(My.Resources.sHelpTab.ToLower) = 0 Then
            Return "Help"
        ElseIf sTranslatedTab.ToLower.CompareTo(My.Resources.sHistoryTab.ToLower) = 0 Then
            Return "History"
        ElseIf sTranslatedTab.ToLower.CompareTo(My.Resources.sDesignerTab.ToLower) = 0 Then
            Return "Designer"
        ElseIf sTranslatedTab.ToLower.CompareTo(My.Resources.sPropertiesTab.ToLower) = 0 Then
            Return "Properties"
        Else
            Return "Properties"
        End If
    End Function

    ''' <summary>
    ''' Turns every control on the three tabs and the two config buttons on or off, but always
    ''' leaves the tab control and Close enabled so the form can still be browsed and closed.
    ''' </summary>
    Private Sub UpdateControls(ByVal bEnable As Boolean)

        For Each ctl As Control In tabDesigners.Controls
            ctl.Enabled = bEnable
        Next

        For Each ctl As Control In tabAssocations.Controls
            ctl.Enabled = bEnable
        Next

        For Each ctl As Control In tabSettings.Controls
            ctl.Enabled = bEnable
        Next

        btnReRead.Enabled = bEnable
        btnReset.Enabled = bEnable
        TabControl1.Enabled = True
        btnClose.Enabled = True

    End Sub

    ''' <summary>
    ''' Descends into container controls before enabling or disabling the container itself, so
    ''' nested controls get the same state.
    ''' </summary>
    Private Sub UpdateControls(ByVal controls As Form.ControlCollection, ByVal bEnable As Boolean)

        For Each ctlGroupBox As Control In controls
            If ctlGroupBox.Controls.Count > 0 Then
                UpdateControls(ctlGroupBox.Controls, bEnable)
            End If
            ctlGroupBox.Enabled = bEnable
        Next
    End Sub


    ''' <summary>
    ''' Puts the Load-time snapshot back into the singletons without saving, then repopulates. The
    ''' user list also reverts, because LoadUsers rereads mpUsers, which is only changed on close.
    ''' </summary>
    Private Sub btnReRead_Click(sender As System.Object, e As System.EventArgs) Handles btnReRead.Click
        TAFormConfig.Instance.ExecuteSteps = mbExecuteSteps
        TAConfig.Instance.ShowCheckBoxes = mbShowCheckboxes
        TAFormConfig.Instance.AutoCloseWorkflows = mbAutoClose
        TAFormConfig.Instance.ShowInitProgressDlg = mbShowInitDlg
        TAFormConfig.Instance.ShowTooltips = mbShowTooltips

        TAFormConfig.Instance.ShowHelp = mbShowHelp
        TAFormConfig.Instance.ShowHistory = mbShowHistory
        TAFormConfig.Instance.DefaultTabOnOpen = msDefaultTab
        TAConfig.Instance.AutoTranslateWorkflows = mbAutoTranslate

        PopulateControlsFromConfig()
    End Sub

    ''' <summary>
    ''' Writes the defaults into the singletons, which are saved only when the form closes.
    ''' AutoCheckOnSelect has no control on this form, so this reset is its only change here. The
    ''' default tab is Designer on designer installs and Help otherwise.
    ''' </summary>
    Private Sub btnReset_Click(sender As System.Object, e As System.EventArgs) Handles btnReset.Click
        TAFormConfig.Instance.ExecuteSteps = True
        TAConfig.Instance.ShowCheckBoxes = False
        TAConfig.Instance.AutoCheckOnSelect = False
        TAFormConfig.Instance.AutoCloseWorkflows = True
        TAFormConfig.Instance.ShowInitProgressDlg = True
        TAFormConfig.Instance.ShowTooltips = False

        TAFormConfig.Instance.ShowHelp = True
        TAFormConfig.Instance.ShowHistory = True
        TAConfig.Instance.AutoTranslateWorkflows = True
        If mbIsDesigner = True Then
            TAFormConfig.Instance.DefaultTabOnOpen = "Designer"
        Else
            TAFormConfig.Instance.DefaultTabOnOpen = "Help"
        End If
        PopulateControlsFromConfig()

    End Sub

    ''' <summary>
    ''' Keeps the combo items in step with the Help and History checkboxes. Re-added items go to the
    ''' end, so the order can differ from PopulateControlsFromConfig until the next repopulate.
    ''' </summary>
    Private Sub chkTab_CheckChanged(sender As Object, e As System.EventArgs) Handles chkShowHelp.CheckedChanged, chkShowHistory.CheckedChanged
        If Not mbIgnore Then
            If sender Is chkShowHelp Then
                If chkShowHelp.Checked = True Then
                    cmbDefaultTab.Items.Add(My.Resources.sHelpTab)
                Else
                    ' The selection is cleared before the item is removed, so a tab that is no
                    ' longer offered cannot stay the default, and FormClosing will ask for a new
                    ' choice.
                    If Not cmbDefaultTab.SelectedItem Is Nothing Then
                        If cmbDefaultTab.SelectedItem.ToString.CompareTo(My.Resources.sHelpTab) = 0 Then
                            cmbDefaultTab.SelectedIndex = -1
                        End If
                    End If
                    cmbDefaultTab.Items.Remove(My.Resources.sHelpTab)
                End If
            ElseIf sender Is chkShowHistory Then
                If chkShowHistory.Checked = True Then
                    cmbDefaultTab.Items.Add(My.Resources.sHistoryTab)
                Else
                    If Not cmbDefaultTab.SelectedItem Is Nothing Then
                        If cmbDefaultTab.SelectedItem.ToString.CompareTo(My.Resources.sHistoryTab) = 0 Then
                            cmbDefaultTab.SelectedIndex = -1
                        End If
                    End If
                    cmbDefaultTab.Items.Remove(My.Resources.sHistoryTab)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Adds or removes the Designer tab option as the install mode is toggled. Leaving designer
    ''' mode forces Execute Steps checked and disabled, as PopulateControlsFromConfig does for
    ''' non-designer installs.
    ''' </summary>
    Private Sub chkToggleInstallMode_CheckedChanged(sender As Object, e As System.EventArgs) Handles chkToggleInstallMode.CheckedChanged
        If Not mbIgnore Then
            If chkToggleInstallMode.Checked Then
                cmbDefaultTab.Items.Add(My.Resources.sDesignerTab)
                chkExecuteSteps.Enabled = True
            Else
                If Not cmbDefaultTab.SelectedItem Is Nothing Then
                    If cmbDefaultTab.SelectedItem.ToString.CompareTo(My.Resources.sDesignerTab) = 0 Then
                        cmbDefaultTab.SelectedIndex = -1
                    End If
                End If
                cmbDefaultTab.Items.Remove(My.Resources.sDesignerTab)
                chkExecuteSteps.Enabled = False
                chkExecuteSteps.Checked = True
            End If
        End If
    End Sub

    Private Sub lstUsers_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstUsers.SelectedIndexChanged
        ' Remove is enabled only while an item is selected, and btnRemoveUser_Click depends on
        ' that to avoid RemoveAt(-1).
        btnRemoveUser.Enabled = (lstUsers.SelectedIndex >= 0)
    End Sub

    Private Sub btnRemoveUser_Click(sender As System.Object, e As System.EventArgs) Handles btnRemoveUser.Click
        ' Changes only the list box; mpUsers is updated from it in UpdateConfigFromControls on
        ' close.
        lstUsers.Items.RemoveAt(lstUsers.SelectedIndex)
    End Sub

    ''' <summary>
    ''' The name returned by the frmUser dialog is added only when the dialog closes with OK. It is
    ''' not checked against existing entries.
    ''' </summary>
    Private Sub btnAddUser_Click(sender As System.Object, e As System.EventArgs) Handles btnAddUser.Click
        Dim pUser As New frmUser
        If pUser.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            lstUsers.Items.Add(pUser.User)
        End If
        pUser.Dispose()
        pUser = Nothing
    End Sub

    ''' <summary>
    ''' A public way to switch the product type that uses the same difference test and overrides as
    ''' FormClosing. It saves both configs at once, but does not touch the profile or user
    ''' parameters. It compares against mbIsDesigner as read in the constructor and does not update
    ''' that flag, and any exception is swallowed.
    ''' </summary>
    Public Sub ChangeProduct(ByVal bIsDesigner As Boolean)
        If mbIsAdministrator = False Then
            MessageBox.Show(My.Resources.sNoUpdatePrivileges, msCaption, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            If (mbIsDesigner And bIsDesigner = True) = False AndAlso (mbIsDesigner = False And bIsDesigner = False) = False Then
                Dim pRegistryHelper As TAMRegistryHelper = New TAMRegistryHelper()
                pRegistryHelper.SetProductType(bIsDesigner)
                If bIsDesigner = True Then
                    TAFormConfig.Instance.ShowDesigner = True
                    TAConfig.Instance.ExecuteOnlyMode = False
                Else
                    TAFormConfig.Instance.ShowDesigner = False
                    TAConfig.Instance.ExecuteOnlyMode = True
                    TAFormConfig.Instance.ExecuteSteps = True
                    If TAFormConfig.Instance.ShowHelp = True Then
                        TAFormConfig.Instance.DefaultTabOnOpen = "Help"
                    Else
                        If TAFormConfig.Instance.ShowHistory = True Then
                            TAFormConfig.Instance.DefaultTabOnOpen = "History"
                        Else
                            TAFormConfig.Instance.DefaultTabOnOpen = "Properties"
                        End If
                    End If
                End If
                TAFormConfig.Instance.Save()
                TAConfig.Instance.Save()
            End If
        Catch ex As Exception

        End Try
    End Sub


End Class
