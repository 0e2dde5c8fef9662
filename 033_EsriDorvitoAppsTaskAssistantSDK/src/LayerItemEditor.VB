Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

Public Class LayerItemEditor
    Inherits UITypeEditor
    Public Overrides Function EditValue(context As System.ComponentModel.ITypeDescriptorContext, _
                                 provider As System.IServiceProvider, value As Object) _
                                 As Object

        StepInfoLogger.Log("LayerItemEditor - EditValue")

        'See if there is an existing star
        Dim oStepLayers As StepLayerInfo = DirectCast(value, StepLayerInfo)
        Dim oStepLayersRead As StepLayerInfo = Nothing

        ' Access the property browser's UI display service,
        Dim oStepInfo As StepInfo = context.Instance

        Dim olayerItemEditor As New LayerItemEditorDlg
        olayerItemEditor.AddDataFrameConfig(StepConfiguration.Instance.GetAllDataFrames)
        olayerItemEditor.UsingClassicSnapping = oStepInfo.UsingClassicSnapping
        olayerItemEditor.InitializeStepLayerSelections(oStepLayers)


        ' Uses the IWindowsFormsEditorService to display a
        ' drop-down UI in the Properties Window.
        Dim edSvc As IWindowsFormsEditorService = _
            CType(provider.GetService( _
            GetType(IWindowsFormsEditorService)), _
                  IWindowsFormsEditorService)

        If Not edSvc Is Nothing Then

            If edSvc.ShowDialog(olayerItemEditor) <> System.Windows.Forms.DialogResult.Cancel Then
                oStepLayersRead = olayerItemEditor.GetSelectedStepLayerInfo
            End If
        End If
        olayerItemEditor.Dispose()
        olayerItemEditor = Nothing

        'Vigilance: this gets confusing. When we first fire the Layer ItemEditor it appears it 
        'returns a new instance of StepLayerInfo 
        If oStepLayersRead Is Nothing Then Return value
        Return oStepLayersRead

    End Function
    Public Overloads Overrides Function GetEditStyle(context As System.ComponentModel.ITypeDescriptorContext) As UITypeEditorEditStyle
        If (Not context Is Nothing) AndAlso (Not context.Instance Is Nothing) Then
            Return UITypeEditorEditStyle.Modal
        Else
            Return MyBase.GetEditStyle(context)
        End If
    End Function

End Class
