Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Modal property-grid editor for choosing a feature template and its construction tool.
''' </summary>
Public Class TemplateItemEditor
    Inherits UITypeEditor

    ' Set while the dialog edits the value, so that the StepInfo setter accepts it.
    Public Shared ControlInvoked As Boolean

    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object
        Dim oTemplate As StepTemplateInfo = CType(value, StepTemplateInfo)
        Dim edSvc As IWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        If edSvc Is Nothing Then Return value

        Dim dlg As New TemplateItemEditorDlg
        dlg.AddDataFrameConfig(StepConfiguration.Instance.GetAllDataFrames)
        dlg.SetTemplate(If(oTemplate, New StepTemplateInfo()))
        If edSvc.ShowDialog(dlg) = System.Windows.Forms.DialogResult.OK Then
            ControlInvoked = True
            value = dlg.GetSelectedTemplate
        End If
        dlg.Dispose()
        Return value
    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then Return UITypeEditorEditStyle.Modal
        Return MyBase.GetEditStyle(context)
    End Function
End Class
