Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Modal property-grid editor that edits a DescriptionItem's RTF in DescriptionEditorDlg.
''' </summary>
Public Class DescriptionEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' Indicates whether the UITypeEditor supports painting on a value.
    '   used to prevent a canceled rema drop down control message from being resent after the user clicks cancel
    '   in the collection editor
    Public Shared ControlInvoked As Boolean

    ' Displays a UI and returns an updated object.
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        ' A null value is edited as an empty description, so MyValue is never Nothing.
        Dim MyValue As DescriptionItem = If(CType(value, DescriptionItem), New DescriptionItem())
        Dim DescObj As DescriptionItem = Nothing

        Dim DescriptionDlg As New DescriptionEditorDlg
        DescriptionDlg.Description = MyValue.Description

        Dim Editor As IWindowsFormsEditorService = CType(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)

        If (Not Editor Is Nothing) Then
            DescriptionEditor.ControlInvoked = True
            If Editor.ShowDialog(DescriptionDlg) <> System.Windows.Forms.DialogResult.Cancel Then
                DescObj = New DescriptionItem(DescriptionDlg.Description)
            End If
        End If
        DescriptionDlg.Dispose()
        DescriptionDlg = Nothing
        ' Returns the original value when the dialog is cancelled or no editor
        ' service is available.
        If DescObj Is Nothing Then Return value
        Return DescObj

    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Modal only when the grid supplies an instance. Otherwise the base style (None) applies.
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return UITypeEditorEditStyle.Modal
        End If
        Return MyBase.GetEditStyle(context)
    End Function

End Class
