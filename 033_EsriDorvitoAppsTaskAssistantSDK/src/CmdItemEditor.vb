Option Explicit On

Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing.Design
Imports System.Windows.Forms.Design
Imports System.Runtime.Serialization.Formatters.Soap

''' <summary>
'''Common editor class for the list of command items in Step Info.
''' </summary>
''' <remarks>
''' </remarks>
Public Class CmdItemEditor
    Inherits System.Drawing.Design.UITypeEditor

    ''' <summary>
    ''' Shared, so it is one flag for the whole process. It is set whenever the dialog is shown and
    ''' never cleared here.
    ''' </summary>
    Public Shared ControlInvoked As Boolean
    Public Overloads Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As [Object]) As [Object]
        Dim stpCmdInfo As StepCmdInfo = CType(value, StepCmdInfo)
        Dim newStpCmdInfo As StepCmdInfo = Nothing
        ' The edited object must be a StepInfo, otherwise this cast throws.
        Dim stpInfo As StepInfo = CType(context.Instance, StepInfo)
        ' UsingEditTemplates
        Dim cmdEditor As New CmdItemEditorDlg

        cmdEditor.AddCmdItemCategoriesForSelection(StepConfiguration.Instance.GetAllCommandItemCategories)
        cmdEditor.AddCmdItemsPreSelected(stpCmdInfo.GetItemInfo)

        cmdEditor.UsingEditTemplates = stpInfo.UsingEditTemplates

        ' Uses the IWindowsFormsEditorService to display a 
        ' dialog box for selecting new toolbar items
        Dim edSvc As IWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If Not edSvc Is Nothing Then
            ControlInvoked = True
            ' Any result other than Cancel counts as accepting the selection.
            If edSvc.ShowDialog(cmdEditor) <> DialogResult.Cancel Then
                newStpCmdInfo = New StepCmdInfo(cmdEditor.GetCommandItemsSelected)
            End If
        End If
        cmdEditor.Dispose()
        cmdEditor = Nothing
        ' The original value is returned when the dialog is cancelled or no editor service is
        ' available.
        If newStpCmdInfo Is Nothing Then Return value
        Return newStpCmdInfo
    End Function
    Public Overloads Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle

        ' Without a context instance, the base style is returned.
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return UITypeEditorEditStyle.Modal
        End If

        ' Can still show modal using PropertyGrid, so default to Modal
        Return MyBase.GetEditStyle(context)
    End Function
End Class
