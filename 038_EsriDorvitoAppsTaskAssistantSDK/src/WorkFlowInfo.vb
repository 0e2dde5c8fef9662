' Holds one workflow's metadata (author, GUID, version, file name, title, last-save text,
' description) and four behaviour flags. Init sets the defaults and runs on construction and on
' Clear. PopulateFromWorkflowXmlNode reads the flags, author, GUID and version from a node's child
' elements. WriteToWorkflowXMLString writes those same fields back under the same element names,
' so the two methods round-trip. FileName, Title, LastSaved and Description are neither read nor
' written by these two methods.
Imports System
Imports System.Xml
Imports System.Text
Imports Esri.Dorvito.Common.ConfigFile

Public Class WorkflowInfo

#Region "Member Variables"
    Dim msFileName As String
    Dim msTitle As String
    Dim mDesc As DescriptionItem
    Dim msAuthor As String
    Dim msLastSave As String
    Dim mbLogHistory As Boolean
    Dim mbLockStep As Boolean
    Dim mbEvaluateSteps As Boolean
    Dim mbEnforceStepOrder As Boolean


    Dim msGuid As String
    Dim msVersion As String

#End Region

    Public Sub New()
        Init()
    End Sub

    ''' <summary>
    ''' Only drops the description reference; no other field is touched.
    ''' </summary>
    Public Sub Dispose()

        mDesc = Nothing

    End Sub

    ''' <summary>
    ''' Empties all string fields and gives the object a fresh DescriptionItem, so no description
    ''' shared by an earlier Description assignment stays attached.
    ''' </summary>
    Private Sub Init()
        msFileName = ""
        msTitle = ""
        msAuthor = ""
        msLastSave = ""
        msGuid = ""
        msVersion = ""
        If Not mDesc Is Nothing Then
            mDesc = Nothing
        End If
        mDesc = New DescriptionItem

        ' A new or cleared object logs history by default, while PopulateFromWorkflowXmlNode
        ' treats a missing log element as False.
        mbLogHistory = True
        mbLockStep = False
        mbEvaluateSteps = False
        mbEnforceStepOrder = False
    End Sub

    ''' <summary>
    ''' Restores the constructor defaults, so a reused instance keeps nothing from a previously
    ''' loaded workflow.
    ''' </summary>
    Public Sub Clear()
        Init()
    End Sub

#Region "properties"

    Public Property FileName() As String
        Get
            FileName = msFileName
        End Get
        Set(ByVal Value As String)
            msFileName = Value
        End Set
    End Property

    Public Property Title() As String
        Get
            Title = msTitle
        End Get
        Set(ByVal Value As String)
            msTitle = Value
        End Set
    End Property

    Public Property Author() As String
        Get
            Author = msAuthor
        End Get
        Set(ByVal Value As String)
            msAuthor = Value
        End Set
    End Property
    Public Property Description() As DescriptionItem
        Get
            Description = mDesc
        End Get
        Set(ByVal Value As DescriptionItem)
            mDesc = Nothing
            mDesc = Value
        End Set
    End Property
    Public Property LastSaved() As String
        Get
            LastSaved = msLastSave
        End Get
        Set(ByVal Value As String)
            msLastSave = Value
        End Set
    End Property

    Public Property Guid() As String
        Get
            Guid = msGuid
        End Get
        Set(ByVal Value As String)
            msGuid = Value
        End Set
    End Property

    Public Property Version() As String
        Get
            Version = msVersion
        End Get
        Set(ByVal Value As String)
            msVersion = Value
        End Set
    End Property
    Public Property LogHistory() As Boolean
        Get
            LogHistory = mbLogHistory
        End Get
        Set(ByVal Value As Boolean)
            mbLogHistory = Value
        End Set
    End Property
    Public Property LockSteps() As Boolean
        Get
            LockSteps = mbLockStep
        End Get
        Set(ByVal Value As Boolean)
            mbLockStep = Value
        End Set
    End Property
    Public Property EvaluateSteps() As Boolean
        Get
            EvaluateSteps = mbEvaluateSteps
        End Get
        Set(ByVal Value As Boolean)
            mbEvaluateSteps = Value
        End Set
    End Property
    Public Property EnforceStepOrder() As Boolean
        Get
            EnforceStepOrder = mbEnforceStepOrder
        End Get
        Set(ByVal Value As Boolean)
            mbEnforceStepOrder = Value
        End Set
    End Property

#End Region
    ''' <summary>
    ''' Fields whose elements are absent keep their current values, except the four flags, which are
    ''' reset first.
    ''' </summary>
    Public Sub PopulateFromWorkflowXmlNode(ByVal pRootNode As XmlNode)
        Dim childNodelist As XmlNodeList
        Dim childNode As XmlNode

        ' Each flag becomes True only if its element is present, so a missing element means False
        ' even when LogHistory was True.
        mbLogHistory = False
        mbLockStep = False
        mbEvaluateSteps = False
        mbEnforceStepOrder = False

        Dim sNodeName As String = ""

        ' Selects only element children that have a non-empty text node; empty elements are
        ' skipped and leave their fields as they were.
        childNodelist = pRootNode.SelectNodes("*[text()!='']")

        For Each childNode In childNodelist

            sNodeName = childNode.Name
            ' Names are matched exactly and case-sensitively; unknown elements are ignored, and if
            ' an element repeats, the last one wins.
            Select Case sNodeName

                Case "Author"
                    msAuthor = childNode.InnerText.Trim
                Case "log"
                    ' VB converts the trimmed text implicitly: "True" or "False" as written by
                    ' WriteToWorkflowXMLString, or a number such as "1" (True) or "0" (False);
                    ' other text raises InvalidCastException.
                    mbLogHistory = childNode.InnerText.Trim
                Case "LockSteps"
                    mbLockStep = childNode.InnerText.Trim
                Case "EvalSteps"
                    mbEvaluateSteps = childNode.InnerText.Trim
                Case "EnforceStepOrder"
                    mbEnforceStepOrder = childNode.InnerText.Trim
                Case "GUID"
                    msGuid = childNode.InnerText.Trim
                Case "Version"
                    msVersion = childNode.InnerText.Trim
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Appends bare elements, each on its own line prefixed by StepInfoGlobal.sTab; the caller must
    ''' supply the enclosing root element.
    ''' </summary>
    Public Sub WriteToWorkflowXMLString(ByVal sBuf As StringBuilder)
        ' SecurityElement.Escape replaces <, >, &, quotes and apostrophes, so the text cannot
        ' break the XML.
        sBuf.Append(StepInfoGlobal.sTab + "<Author>" + System.Security.SecurityElement.Escape(msAuthor) + "</Author>" + vbCrLf)
        sBuf.Append(StepInfoGlobal.sTab + "<GUID>" + System.Security.SecurityElement.Escape(msGuid) + "</GUID>" + vbCrLf)
        sBuf.Append(StepInfoGlobal.sTab + "<Version>" + System.Security.SecurityElement.Escape(msVersion) + "</Version>" + vbCrLf)
        ' Boolean.ToString yields "True" or "False", which needs no escaping and converts back
        ' when read.
        sBuf.Append(StepInfoGlobal.sTab + "<log>" + mbLogHistory.ToString + "</log>" + vbCrLf)
        sBuf.Append(StepInfoGlobal.sTab + "<LockSteps>" + mbLockStep.ToString + "</LockSteps>" + vbCrLf)
        sBuf.Append(StepInfoGlobal.sTab + "<EvalSteps>" + mbEvaluateSteps.ToString + "</EvalSteps>" + vbCrLf)
        sBuf.Append(StepInfoGlobal.sTab + "<EnforceStepOrder>" + mbEnforceStepOrder.ToString + "</EnforceStepOrder>" + vbCrLf)
    End Sub

End Class
