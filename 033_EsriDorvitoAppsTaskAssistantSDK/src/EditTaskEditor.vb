Imports System.ComponentModel
Imports System.Drawing.Design
Imports System.Windows.Forms.Design

''' <summary>
''' Drop-down property-grid editor for choosing an edit task from all configured categories.
''' </summary>
Public Class EditTaskEditor
    Inherits System.Drawing.Design.UITypeEditor

    ' Indicates whether the UITypeEditor supports painting on a value.
    '   used to prevent a canceled rema drop down control message from being resent after the user clicks cancel
    '   in the collection editor
    Public Shared ControlInvoked As Boolean

    ' Displays a UI and returns an updated object.
    Public Overrides Function EditValue(ByVal context As ITypeDescriptorContext, ByVal provider As IServiceProvider, ByVal value As Object) As Object

        Dim oEditorService As IWindowsFormsEditorService = DirectCast(provider.GetService(GetType(IWindowsFormsEditorService)), IWindowsFormsEditorService)
        Dim sEditTask As String = CStr(value)

        Dim Editor As New EditTaskEditorCtl(oEditorService)

        ' The control is filled before the service check, so it is built even when no drop-down
        ' can be shown.
        Editor.InitEditTaskSelections(StepConfiguration.Instance.GetAllEditTaskCategories, If(sEditTask, String.Empty))
        If Not oEditorService Is Nothing Then
            EditTaskEditor.ControlInvoked = True
            oEditorService.DropDownControl(Editor)
            ' Without an editor service, the incoming value is returned unchanged.
            If Editor.SelectedEditTask IsNot Nothing Then
                sEditTask = Editor.SelectedEditTask
            End If
        End If
        Editor.Dispose()

        Editor = Nothing

        Return sEditTask

    End Function

    Public Overrides Function GetEditStyle(ByVal context As ITypeDescriptorContext) As UITypeEditorEditStyle
        ' Shows a drop-down only when the grid supplies an instance. Otherwise the base style
        ' applies.
        If context IsNot Nothing AndAlso context.Instance IsNot Nothing Then
            Return UITypeEditorEditStyle.DropDown
        End If
        Return MyBase.GetEditStyle(context)
    End Function

End Class
