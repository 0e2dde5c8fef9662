Imports System.ComponentModel
Imports System.Windows.Forms.Design
Imports System.Drawing.Design
Imports System.ComponentModel.Design

Public Class SnappingItemEditor
    Inherits UITypeEditor

    ''' <summary>
    ''' Shared across all editors and set on every dialog display. Nothing here resets it.
    ''' </summary>
    Public Shared ControlInvoked As Boolean
    ''' <summary>
    ''' Get the value of the data contained.
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <param name="provider">Service provider</param>
    ''' <param name="value">Current item</param>
    ''' <returns>New Item</returns>
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As System.IServiceProvider, ByVal value As Object) As Object

        Dim item As StepSnappingInfo = value
        If item Is Nothing Then Return value
        Dim editedValue As StepSnappingInfo = item

        Dim editDlg As SnapAgentCollectionEditorDlg = New SnapAgentCollectionEditorDlg

        ' The dialog receives the collection that item holds, not a copy made here.
        editDlg.Snapping = item.GetItemInfo

        ' Without an editor service, no dialog appears and the original value is returned.
        Dim edSvc As IWindowsFormsEditorService = provider.GetService(GetType(IWindowsFormsEditorService))
        If Not edSvc Is Nothing Then
            SnappingItemEditor.ControlInvoked = True
            ' Any result other than Cancel counts as accepted. The new StepSnappingInfo clones
            ' what the dialog holds.
            If (edSvc.ShowDialog(editDlg) <> DialogResult.Cancel) Then
                editedValue = New StepSnappingInfo(editDlg.Snapping)
            End If
        End If

        editDlg.Dispose()
        editDlg = Nothing

        ' The original value after Cancel or when no service exists.
        Return editedValue

    End Function

    ''' <summary>
    ''' Determine if the GetEditValue method should be invoked to bring up a UI screeen to get
    ''' a new value.
    ''' </summary>
    ''' <param name="context">Context</param>
    ''' <returns>Edit Style Modal</returns>
    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Modal only when a component instance is being edited. Otherwise the base style
        ' applies.
        If (Not context Is Nothing) AndAlso (Not context.Instance Is Nothing) Then
            Return UITypeEditorEditStyle.Modal
        End If
        Return MyBase.GetEditStyle(context)
    End Function
End Class
