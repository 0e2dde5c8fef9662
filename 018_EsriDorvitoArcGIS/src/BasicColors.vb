' Supplies ready-made ArcGIS RGB colors. Each shared property builds a fresh RgbColor through
' GetRGBColor, so callers can change a returned color without affecting later calls.
Imports ESRI.ArcGIS.Display

Public Class BasicColors

    ''' <summary>
    ''' Assigned once, when the class is first used, so it holds its own RgbColor instance.
    ''' Reassigning it changes the shared default for every caller.
    ''' </summary>
    Public Shared DefaultColor As IColor = Green

    Public Shared ReadOnly Property Green() As IColor
        Get
            Return GetRGBColor(0, 255, 0)
        End Get
    End Property

    Public Shared ReadOnly Property Red() As IColor
        Get
            Return GetRGBColor(255, 0, 0)
        End Get
    End Property

    Public Shared ReadOnly Property Blue() As IColor
        Get
            Return GetRGBColor(0, 0, 255)
        End Get
    End Property

    Public Shared ReadOnly Property Black() As IColor
        Get
            Return GetRGBColor(0, 0, 0)
        End Get
    End Property

    Public Shared ReadOnly Property White() As IColor
        Get
            Return GetRGBColor(255, 255, 255)
        End Get
    End Property

    Public Shared Function GetRGBColor(ByVal red As Short, ByVal green As Short, ByVal blue As Short) As IColor
        Dim newColor As New RgbColor
        newColor.Red = red
        newColor.Green = green
        newColor.Blue = blue
        Return newColor
    End Function

End Class
