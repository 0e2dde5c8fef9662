Imports System.Windows.Forms

''' <summary>
''' A menu item that stands for an ArcGIS command (ProgID or UID with its parameters) or a geoprocessing
''' tool, and tells which one it is when it is clicked.
''' </summary>
Public Class ArcGISToolStripMenuItem
    Inherits ToolStripMenuItem

    Private ReadOnly msArcGISID As String
    Private ReadOnly msParams As String
    Private ReadOnly mbIsCommand As Boolean

    Public Event ArcGISToolStripMenuItemClicked(ByVal sender As Object, ByVal e As ArcGISToolStripMenuItemEventArgs)

    ''' <param name="sArcGISID">The command's ProgID or UID, or the tool's name.</param>
    ''' <param name="bIsCommand">True for a command, False for a geoprocessing tool.</param>
    Public Sub New(ByVal sArcGISID As String, ByVal sText As String, ByVal sToolTip As String, ByVal sParams As String, ByVal bIsCommand As Boolean)
        MyBase.New(sText)
        msArcGISID = sArcGISID
        ToolTipText = sToolTip
        msParams = sParams
        mbIsCommand = bIsCommand
    End Sub

    Public ReadOnly Property ToolTip() As String
        Get
            Return ToolTipText
        End Get
    End Property

    Public ReadOnly Property IsCommand() As Boolean
        Get
            Return mbIsCommand
        End Get
    End Property

    Protected Overrides Sub OnClick(ByVal e As EventArgs)
        MyBase.OnClick(e)
        RaiseEvent ArcGISToolStripMenuItemClicked(Me, New ArcGISToolStripMenuItemEventArgs(Me, msArcGISID, Text, msParams))
    End Sub
End Class

Public Class ArcGISToolStripMenuItemEventArgs
    Inherits EventArgs

    Public ReadOnly Property ArcGISToolStripMenuItem() As ArcGISToolStripMenuItem
    Public ReadOnly Property ArcGISID() As String
    Public ReadOnly Property ArcGISItemText() As String
    Public ReadOnly Property CommandParams() As String

    Public Sub New(ByVal pItem As ArcGISToolStripMenuItem, ByVal sArcGISID As String, ByVal sText As String, ByVal sParams As String)
        ArcGISToolStripMenuItem = pItem
        ArcGISID = sArcGISID
        ArcGISItemText = sText
        CommandParams = sParams
    End Sub
End Class
