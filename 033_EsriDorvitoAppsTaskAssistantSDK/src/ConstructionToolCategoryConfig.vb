Imports System
Imports System.Collections
Imports System.Collections.Generic
Imports System.Windows.Forms
Imports System.Xml
Imports System.IO
Imports System.Collections.Specialized


''' <summary>
''' Contains a reference to an existing configured category of construction tools
''' </summary>
''' <remarks></remarks>
Public Class ConstructionToolCategoryConfig
    Inherits CollectionBase

    'Keeps track of items by Guid
    Dim mdictGuids As HybridDictionary

    'Simply used to store the construction tool category name as defined in the task assistant xml file
    Private msName As String

    Public Sub New(ByVal sCategoryName As String)
        msName = sCategoryName
        ' Keys ignore case, so Guids differing only in letter case count as one tool.
        mdictGuids = New HybridDictionary(True)
    End Sub

    Public ReadOnly Property Category() As String
        Get
            Return msName
        End Get
    End Property

    Public Sub Add(ByVal cmdTool As ConstructionToolItemConfig)

        ' The tool always joins the list, even when its Guid repeats; the Guid dictionary keeps
        ' only the first tool added for each Guid.
        List.Add(cmdTool)

        If mdictGuids.Contains(cmdTool.msGuid) = False Then
            mdictGuids.Add(cmdTool.msGuid, cmdTool)
        End If

    End Sub


    Public Function ConstructionTools() As IList
        Return List
    End Function

    Private Function ContainsGuid(ByVal sGuid As String) As Boolean
        Return mdictGuids.Contains(sGuid)
    End Function

    Public Overrides Function ToString() As String
        Return msName
    End Function
End Class
