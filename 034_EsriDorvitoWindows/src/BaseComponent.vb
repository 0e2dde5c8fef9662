Imports System.ComponentModel

''' <summary>
''' Base class of the non-visual components (menu skinner, step executer) that are dropped on a form.
''' </summary>
Public Class BaseComponent
    Inherits Component

End Class
