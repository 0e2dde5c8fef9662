''' ---------------------------------------------------------------------------------------------------------------------
''' <summary>
''' A Mini Button control with a TextBox and a Drop-Down button.
''' Click the button and raises a special event
''' </summary>
''' ---------------------------------------------------------------------------------------------------------------------
Public Class MiniButtonControl
  Inherits BaseControl

  ''' -------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Ctor.
  ''' </summary>
  ''' -------------------------------------------------------------------------------------------------------------------
  Public Sub New()
    InitializeComponent()
    ' Sizes the control to the button plus 6 pixels, so a 20x20 button gives a 26x26 control; the
    ' next lines place the button at 3,3, leaving an even 3-pixel margin.
    Height = btnDropDown.Size.Height + 6
    Width = btnDropDown.Size.Width + 6
    btnDropDown.Left = 3
    btnDropDown.Top = 3
  End Sub

  Public Delegate Sub ClickEventHandler(ByVal sender As Object, ByVal e As EventArgs)

#Region " Implementation "
  Private Sub btnDropDown_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDropDown.Click
    ' ContextMenuStrip wins over ContextMenu, and either menu opens at a point given in the
    ' button's own coordinates.
    If Not ContextMenuStrip Is Nothing Then
      TextBox1.Focus()
      ContextMenuStrip.Show(btnDropDown, New Drawing.Point(btnDropDown.Left, btnDropDown.Bottom))
    ElseIf Not ContextMenu Is Nothing Then
      TextBox1.Focus()
      ContextMenu.Show(btnDropDown, New Drawing.Point(btnDropDown.Left, btnDropDown.Bottom))
    Else
      ' Reached only when no menu is attached.
      RaiseEvent Click(sender, e)
    End If
  End Sub
#End Region

#Region " Events "
  ''' <summary>
  ''' Raised with the drop-down button as sender.
  ''' </summary>
  Public Event Click As ClickEventHandler
#End Region
End Class
