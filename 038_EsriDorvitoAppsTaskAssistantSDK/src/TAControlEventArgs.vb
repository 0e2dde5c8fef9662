''' <summary>
''' Five EventArgs types carry data for workflow events: a workflow file name with an append flag,
''' workflow XML text with an append flag, a file name with a cancel flag, a list of validation
''' errors, and a WorkflowInfo item. Each value is fixed by the constructor and exposed read-only,
''' except Cancel, which is the only member with a setter. A handler can therefore change Cancel on
''' the same instance it was given, and the code that raised the event can read it back.
''' </summary>
Public Class WorkflowEventArgs
    Inherits EventArgs
    Protected msFileName As String
    Protected mbAppend As Boolean

    ''' <summary>
    ''' The one-argument form sets the append flag to False, so the workflow replaces rather than
    ''' appends unless the two-argument constructor is used.
    ''' </summary>
    Public Sub New(ByVal sFileName As String)
        msFileName = sFileName
        mbAppend = False
    End Sub

    Public Sub New(ByVal sFileName As String, ByVal bAppend As Boolean)
        msFileName = sFileName
        mbAppend = bAppend
    End Sub

    Public ReadOnly Property WorkflowFileName() As String
        Get
            Return (msFileName)
        End Get
    End Property

    Public ReadOnly Property AppendWorkflow() As Boolean
        Get
            Return (mbAppend)
        End Get
    End Property
End Class

Public Class WorkflowXMLEventArgs
    Inherits EventArgs
    Protected msXML As String
    Protected mbAppend As Boolean

    ''' <summary>
    ''' Same rule as the file-name form: without bAppend, AppendWorkflowXML reports False.
    ''' </summary>
    Public Sub New(ByVal sWorkflowXML As String)
        msXML = sWorkflowXML
        mbAppend = False
    End Sub

    Public Sub New(ByVal sWorkflowXML As String, ByVal bAppend As Boolean)
        msXML = sWorkflowXML
        mbAppend = bAppend
    End Sub

    Public ReadOnly Property WorkflowXML() As String
        Get
            Return (msXML)
        End Get
    End Property

    Public ReadOnly Property AppendWorkflowXML() As Boolean
        Get
            Return (mbAppend)
        End Get
    End Property
End Class

Public Class CancelWorkflowEventArgs
    Inherits EventArgs
    Protected msName As String
    Protected mbCancel As Boolean

    ''' <summary>
    ''' The sFileName argument is stored in msName, and Cancel starts as False until a handler or
    ''' the two-argument constructor sets it.
    ''' </summary>
    Public Sub New(ByVal sFileName As String)
        msName = sFileName
        mbCancel = False
    End Sub

    Public Sub New(ByVal sFileName As String, ByVal bCancel As Boolean)
        msName = sFileName
        mbCancel = bCancel
    End Sub

    Public ReadOnly Property WorkflowFileName() As String
        Get
            Return (msName)
        End Get
    End Property

    Public Property Cancel() As Boolean
        Get
            Return (mbCancel)
        End Get
        Set(ByVal Value As Boolean)
            mbCancel = Value
        End Set
    End Property

End Class

Public Class ValidateWorkflowEventArgs
    Inherits EventArgs
    Protected mValidationErrors As ArrayList

    ''' <summary>
    ''' Only the reference is stored, so the caller and every handler share the same ArrayList, and
    ''' a Nothing list passes through unchecked.
    ''' </summary>
    Public Sub New(ByVal errors As ArrayList)
        mValidationErrors = errors
    End Sub

    Public ReadOnly Property ValidationErrors() As ArrayList
        Get
            Return (mValidationErrors)
        End Get
    End Property
End Class

Public Class WorkflowInfoEventArgs
    Inherits EventArgs
    Protected mWorkflowItem As WorkflowInfo

    Public Sub New(ByVal workflowItem As WorkflowInfo)
        mWorkflowItem = workflowItem
    End Sub

    Public ReadOnly Property WorkflowInfo() As WorkflowInfo
        Get
            Return (mWorkflowItem)
        End Get
    End Property

End Class
