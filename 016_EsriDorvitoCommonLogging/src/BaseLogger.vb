Imports System.Reflection
Imports System.Diagnostics
Imports Esri.Dorvito.Common.Exception
'-------------------------------------------------------------------------------------------=
' CLASS: BaseLogger
'-----------------------------------------------------------------------------------------
'
' Purpose: The generic base class for all logger classes
'
'-----------------------------------------------------------------------------------------
#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
'The base logger. It writes nothing by itself; derived loggers override Log to write
'to their own store.
'
'When using multi-threading, it is recommended that you either add a ThreadID
'and/or a Timestamp to you Log and LogException calls
'
'Configuration:
'--------------
'
'Bugs:
'-----
'
'Naming Standard Deviations (if any and why):
'--------------------------------------------
'See namespace comments 
'
#End Region 'Summary Comments, Standards, and Current Bugs

''' <summary>
''' Base Logger which should be used to present a Microsoft logging model and be abstract
''' </summary>
Public MustInherit Class BaseLogger

#Region "Properties"

    ''' <summary>
    ''' Property <b>DefaultLabel</b> The DefaultLabel is the name of the calling assembly.
    ''' </summary>
    ''' <value>Property DefaultLabel As String</value>
    ''' <remarks></remarks>
    Public ReadOnly Property DefaultLabel() As String
        Get
            '-- Find Calling Assembly name (assumes name is trimmed to exclude .dll)
            Dim oOwn As [Assembly] = GetType(BaseLogger).Assembly
            Dim oCaller As [Assembly] = [Assembly].GetCallingAssembly()
            Dim oFrames() As StackFrame = New StackTrace().GetFrames()
            If oFrames IsNot Nothing Then
                For Each oFrame As StackFrame In oFrames
                    Dim oMethod As MethodBase = oFrame.GetMethod()
                    If oMethod IsNot Nothing AndAlso oMethod.DeclaringType IsNot Nothing _
                        AndAlso oMethod.DeclaringType.Assembly IsNot oOwn Then
                        oCaller = oMethod.DeclaringType.Assembly
                        Exit For
                    End If
                Next
            End If
            Dim sAssem As String = oCaller.FullName()
            ' FullName begins with the simple assembly name followed by a comma, so the text
            ' before the first comma is the name alone: "MyApp, Version=..., Culture=neutral"
            ' gives "MyApp". The calling assembly is the first assembly on the call stack
            ' outside this logger library.
            sAssem = sAssem.Substring(0, sAssem.IndexOf(","))

            '-- Return Calling Assembly name 
            Return sAssem
        End Get
    End Property

    ''' <summary>
    ''' Protected so derived loggers can read it directly; False by default, so entries carry no
    ''' label unless a caller opts in.
    ''' </summary>
    Protected mbUseDefaultLabel As Boolean = False

    Public Property UseDefaultLabel() As Boolean
        Get
            Return mbUseDefaultLabel
        End Get
        Set(ByVal bUseDefaultLabel As Boolean)
            mbUseDefaultLabel = bUseDefaultLabel
        End Set
    End Property

#End Region 'Properties

#Region "Methods - Public Subs"


    ''' <summary>
    ''' Sub <b>Log</b> logs the message under the label <b>DefaultLabel</b> when UseDefaultLabel is set,
    ''' otherwise without a label.
    ''' </summary>
    ''' <param name="sMsg">The Message Sting to be logged</param>
    ''' <remarks></remarks>
    Public Overridable Sub Log(ByVal sMsg As String)
        ' Log is Overridable, so this call reaches the two-argument override of the derived
        ' logger.
        If UseDefaultLabel Then
            Log(DefaultLabel(), sMsg)
        Else
            ' An empty string rather than Nothing is passed, so the label test in the
            ' overrides sees Length 0.
            Log("", sMsg)
        End If
    End Sub 'Log - Public Sub 

    ''' <summary>
    ''' Sub <b>Log</b> logs the given message under the given label. The base implementation
    ''' writes nothing; derived loggers override it.</summary>
    '''<param name="sLabel">The Message Label under which the message is to be logged</param>
    '''<param name="sMsg">The Message message to be logged</param>
    ''' <remarks></remarks>
    Public Overridable Sub Log(ByVal sLabel As String, ByVal sMsg As String)
        ' Both branches are empty: the base class stores nothing, and a derived logger must
        ' override this method to write anywhere.
        If (Not (sLabel Is Nothing)) And (sLabel.Length > 0) Then
        Else
        End If
    End Sub 'Log - Public Sub 

    ''' <summary>
    ''' Sub <b>LogException</b> logs an exception message under the label <b>DefaultLabel</b>.
    ''' </summary>
    ''' <param name="ex">The Exception to be logged as an error</param>
    ''' <remarks></remarks>
    Public Overridable Sub LogException(ByVal ex As System.Exception)
        ' When called this way, the default label arrives in the two-argument overload as sMsg
        ' and becomes a prefix of the exception text, not a separate label.
        If UseDefaultLabel Then
            LogException(DefaultLabel(), ex)
        Else
            LogException("", ex)
        End If
    End Sub 'LogException - Public Sub 

    ''' <summary>
    ''' Sub <b>LogException</b> logs a passed-in message along with an exception. First, the given message
    ''' is logged, followed by the exception message and trace.</summary>
    ''' <param name="sMsg">The additional message to be logged</param>
    ''' <param name="ex">The Exception to be logged</param>
    ''' <remarks></remarks>
    Public Overridable Sub LogException(ByVal sMsg As String, ByVal ex As System.Exception)
        'Get the exception message and trace
        Dim sMsgEx As String = New Esri.Dorvito.Common.Exception.ExceptionWrapper(ex).ToString
        ' If the message is Nothing or empty, only the wrapped exception text is logged.
        ' Otherwise the two are joined with ", ", e.g. "Save failed, <exception text>".
        If sMsg IsNot Nothing AndAlso sMsg.Length > 0 Then
            ' This goes through the single-argument Log, so the UseDefaultLabel rule applies
            ' to the combined text.
            Log(sMsg & ", " & sMsgEx)
        Else
            Log(sMsgEx)
        End If
    End Sub 'LogException - Public Sub
#End Region 'Methods

End Class 'End BaseLogger
