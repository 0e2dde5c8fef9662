Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.esriSystem

''' <summary>
''' Base of the task assistant's host commands. A command sets the m_ fields in its constructor and overrides
''' OnClick, and Enabled where that depends on its state; OnCreate keeps the host application that the host
''' hands in.
''' </summary>
Public MustInherit Class DorvitoBaseCommand
    Inherits BaseFrameworkObject
    Implements ICommand

    Protected m_App As AppHelper
    Protected m_caption As String = ""
    Protected m_category As String = ""
    Protected m_message As String = ""
    Protected m_name As String = ""
    Protected m_toolTip As String = ""
    Protected m_bitmap As System.Drawing.Bitmap

    Public Overridable Sub OnCreate(ByVal hook As Object) Implements ICommand.OnCreate
        m_App = New AppHelper(CType(hook, IApplication))
    End Sub

    Public Overridable Sub OnClick() Implements ICommand.OnClick
    End Sub

    Public Overridable ReadOnly Property Enabled() As Boolean Implements ICommand.Enabled
        Get
            Return True
        End Get
    End Property

    Public Overridable ReadOnly Property Checked() As Boolean Implements ICommand.Checked
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ICommand.Name
        Get
            Return m_name
        End Get
    End Property

    Public ReadOnly Property Caption() As String Implements ICommand.Caption
        Get
            Return m_caption
        End Get
    End Property

    Public ReadOnly Property Tooltip() As String Implements ICommand.Tooltip
        Get
            Return m_toolTip
        End Get
    End Property

    Public ReadOnly Property Message() As String Implements ICommand.Message
        Get
            Return m_message
        End Get
    End Property

    Public ReadOnly Property Category() As String Implements ICommand.Category
        Get
            Return m_category
        End Get
    End Property

    Public ReadOnly Property HelpFile() As String Implements ICommand.HelpFile
        Get
            Return ""
        End Get
    End Property

    Public ReadOnly Property HelpContextID() As Integer Implements ICommand.HelpContextID
        Get
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' A handle to the command's image, 0 when it has none.
    ''' </summary>
    Public ReadOnly Property Bitmap() As Integer Implements ICommand.Bitmap
        Get
            If m_bitmap Is Nothing Then Return 0
            Return m_bitmap.GetHbitmap().ToInt32()
        End Get
    End Property

    ''' <summary>
    ''' Nothing until the host has called OnCreate.
    ''' </summary>
    Protected Function GetApplication() As IApplication
        If m_App Is Nothing Then Return Nothing
        Return m_App.Application
    End Function

    Protected Function GetDocument() As IMxDocument
        If m_App Is Nothing Then Return Nothing
        Return m_App.Document
    End Function

End Class
