Imports System.Windows.Forms

''' <summary>
''' A split container whose panel PanelToCollapse folds away and comes back with a double-click on the
''' splitter when ShowCollapse is on; ShowOrientation tells whether the user may also turn the split.
''' </summary>
Public Class BaseSplitContainer
    Inherits SplitContainer

    Public Property PanelToCollapse() As FixedPanel = FixedPanel.Panel2
    Public Property ShowCollapse() As Boolean
    Public Property ShowOrientation() As Boolean

    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        If Not ShowCollapse Then Return
        If PanelToCollapse = FixedPanel.Panel1 Then
            Panel1Collapsed = Not Panel1Collapsed
        ElseIf PanelToCollapse = FixedPanel.Panel2 Then
            Panel2Collapsed = Not Panel2Collapsed
        End If
    End Sub
End Class
