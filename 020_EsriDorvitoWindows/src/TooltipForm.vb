Imports System.Windows.Forms

''' <summary>
''' Inherits InfoForm but hides title bar and provides a global tool tip for headless apps
''' </summary>
Public Class TooltipForm
    Inherits InfoForm
    ''' <summary>
    ''' Without a close button, only Escape or code can close it.
    ''' </summary>
    Public Sub New()
        'Hide the title bar for the tooltip
        Me.ShowTitlebar = False
    End Sub
End Class
