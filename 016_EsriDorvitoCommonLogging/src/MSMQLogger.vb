Imports Esri.Dorvito.Common.Exception
Imports System.Messaging

#Region "Documentor Info - Summary Comments, Standards, and Current Bugs "
'Summary Comments
'----------------
'A Message Queue Logger. Just in case the Server is being rebooted, the queue could remain
'alive for about 5 minutes.
'
'In order to
'send and receive messages from Message Queues, make sure the Message Queues Add-on
'is installed correctly. In a server machine, it probably comes precisely as an Add-on, while
'in windows 2000 machines etc., one has to go: Control Panel -> Add or Remove Programs ->
'Add - Remove -> Windows Components Wizard -> Message Queuing -> Next -> Finish. Once the
'Message Queues Add-on is installed, make sure the Logging queue : ".\private$\DORVITO" is
'present when the Computer Management queue (go: start --> right click on My Computer
'--> in the drop down option choose Manage).
'
'The logging queue ".\private$\DORVITO" is the default queue of this logger; another queue name
'can be passed into the constructor. The logging queue cannot be used
'once the machine is rebooted, instead there a number of free Message Queuing add-ons listed on the
'net under freeware. Once any free or purchased Message Queue add-on is purcahsed, make sure the LOGGING
'queue is permanent (flaged as Persistent).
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
''' A Message Queue Logger. Just in case the Server is being rebooted, the queue could remain
''' alive for about 5 minutes. <b>This logger logs debuging information</b> The passed in message
''' can be any String containing all send of debuging information. The Debug class does not need to
''' check whether this logging is actually ON or OFF. This is the actual Logging mechanism that can
''' work without the Database connection.
''' 
''' <p>The logging queue ".\private$\DORVITO" is the default queue of this logger; another queue name
''' can be passed into the constructor. The logging queue cannot be used
''' once the machine is rebooted, instead there a number of free Message Queuing add-ons listed on the
''' net under freeware. Once any free or purchased Message Queue add-on is purcahsed, make sure the LOGGING
''' queue is permanent (flaged as Persistent).</p>
''' 
''' </summary> 
Public Class MSMQLogger
    Inherits BaseLogger

#Region "Constants"
    ''' <summary>
    ''' In the queue path, "." is the local machine and private$ is the private queue namespace.
    ''' </summary>
    Private ReadOnly DEFAULTQUEUE As String = ".\private$\DORVITO"
#End Region 'Constants

#Region "Variables"
    Private msQueueName As String = ""
    Private WithEvents mq As MessageQueue
    ''' <summary>
    ''' Shared across all instances, so failures on one logger's queue count toward dropping the
    ''' queue of every other instance.
    ''' </summary>
    Private Shared NumTries As Int32 = 0
    ''' <summary>
    ''' A queue is dropped only once NumTries exceeds this value, meaning at the sixth uncleared
    ''' failure or later.
    ''' </summary>
    Private Shared ReadOnly MaxAttempts As Int32 = 5
    ''' <summary>
    ''' Set once a send to this instance's queue fails; read only where the queue provider has no CanWrite.
    ''' </summary>
    Private mbSendFailed As Boolean = False
#End Region 'Variables

#Region "Constructors"
    Sub New()
        msQueueName = DEFAULTQUEUE
        ' Connect never throws. On failure mq is Nothing, and every Log call then takes the
        ' CanConnect-is-False path.
        Connect()
    End Sub


    Sub New(ByVal sQueueName As String)
        Me.msQueueName = sQueueName
        Connect()
    End Sub


#End Region 'Constructors

#Region "Properties"

    ''' <summary>
    ''' Readonly property that returns the name of the associated message queue
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property QueueName() As String
        Get
            ' Once mq has been dropped, the stored name is returned instead of asking the
            ' queue.
            If mq IsNot Nothing Then
                Dim s As String

                Try
                    s = mq.QueueName
                Catch ex As System.Exception
                    s = ""
                    ' A failing read is logged and reported as an empty name, never thrown.
                    LogException("QueueName exception:", ex)
                End Try

                Return s
            Else
                Return msQueueName
            End If
        End Get
    End Property

    ''' <summary>
    ''' Readonly property that returns whether one can currently send messages to the queue. This is useful since sending
    ''' messages from an ASP application causes a failure if IIS and SQL Server are restarted out of order, or one
    ''' restarts and the other does not.
    ''' </summary>
    ''' <value></value>
    ''' <remarks></remarks>
    Public ReadOnly Property CanConnect() As Boolean
        Get
            ' Any other exception from CanWrite counts as a failed attempt toward MaxAttempts and
            ' reports False. A plain False from CanWrite is not counted.
            Dim bCanWrite As Boolean = False
            If mq IsNot Nothing Then
                Try
                    bCanWrite = mq.CanWrite
                Catch ex As NotImplementedException
                    ' Mono's queue providers have no CanWrite: the queue counts as writable until a send to it fails.
                    bCanWrite = Not mbSendFailed
                Catch ex As System.Exception
                    NumTries = NumTries + 1
                    bCanWrite = False
                End Try

            End If
            Return bCanWrite
        End Get

    End Property
#End Region 'Properties

#Region "Methods"

    ''' <summary>
    ''' Writes a possibly empty String to Message Queue. Useful since writing an empty or null message
    ''' to a queue constructs an error. Under this method the label is automatically set to default.
    ''' </summary> 
    ''' <param name="sMsg">Message that needs to be logged</param>
    ''' <remarks></remarks>
    Public Overrides Sub Log(ByVal sMsg As String)
        If UseDefaultLabel Then
            Log(DefaultLabel(), sMsg)
        Else
            Log("", sMsg)
        End If
    End Sub 'Log - Public Overrides Sub

    ''' <summary>
    ''' Writes a possibly empty String to Message Queue. Useful since writing an empty or null message
    ''' to a queue constructs an error. There is only one label and that is given by the user. </summary> 
    ''' <param name="sLabel">Label Name</param>
    ''' <param name="sMsg">Message to be logged</param>
    ''' <remarks></remarks>
    Public Overrides Sub Log(ByVal sLabel As String, ByVal sMsg As String)
        ' Nothing or empty messages are never sent to the queue.
        If sMsg Is Nothing OrElse sMsg.Length = 0 Then Return

        If CanConnect Then
            Try
                ' The label becomes the queue message's Label, which is empty unless
                ' UseDefaultLabel is set or a label is passed.
                mq.Send(sMsg, sLabel)
                ' One successful send resets the shared failure count for all instances.
                NumTries = 0
            Catch ex As System.Exception
                mbSendFailed = True
                ' Both reports go back through this class's Log overrides, so they are
                ' themselves attempted on the same queue (not where CanWrite is missing: see mbSendFailed).
                MyBase.LogException("Exception sending to queue '" & QueueName & "'", ex)
                MyBase.Log("Check that the Windows Message Queue Add-on is installed and the specified private queue '" & msQueueName & "'is enabled.")
                NumTries = NumTries + 1
            End Try
        Else
            'In the process of reboot. Give me a break.
            MyBase.Log(sLabel, sMsg)
            ' Once mq is Nothing it is never recreated, because Connect runs only in the
            ' constructors. From then on CanConnect stays False.
            If NumTries > MaxAttempts Then
                If mq IsNot Nothing Then mq.Dispose()
                mq = Nothing
            End If
        End If
    End Sub 'Log - Public Overrides Sub


    ''' <summary>
    ''' log exception using default label
    ''' </summary>
    ''' <param name="ex">exception to log</param>
    Public Overrides Sub LogException(ByVal ex As System.Exception)
        If UseDefaultLabel Then
            LogException(DefaultLabel(), ex)
        Else
            LogException("", ex)
        End If
    End Sub 'LogException - Public Overrides Sub


    ''' <summary>
    ''' Log exception and message using the given label
    ''' </summary>
    ''' <param name="sMsg">optionally empty message</param>
    ''' <param name="ex">exception to log</param>
    Public Overrides Sub LogException(ByVal sMsg As String, ByVal ex As System.Exception)
        'Get the exception message and trace
        Dim sMsgEx As String = New Esri.Dorvito.Common.Exception.ExceptionWrapper(ex).ToString
        ' The message and exception text are joined with ", ". A Nothing or empty message
        ' sends the exception text alone.
        If sMsg IsNot Nothing AndAlso sMsg.Length > 0 Then
            Log(sMsg & ", " & sMsgEx)
        Else
            Log(sMsgEx)
        End If
    End Sub 'LogException - Public Overrides Sub

#End Region 'Methods

#Region "Helper Methods"
    ''' <summary>
    ''' When there is a problem connecting to the queue don't throw, just log the exception.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Connect()
        Try
            ' If construction fails, mq is left Nothing so that later calls skip the queue
            ' instead of throwing.
            mq = New MessageQueue(msQueueName)
        Catch ex As System.Exception
            mq = Nothing
            ' mq is Nothing here, so QueueName returns the stored name. The report reaches Log
            ' with CanConnect False and ends in BaseLogger.Log.
            LogException("Exception connecting to queue '" & QueueName, ex)
        End Try

    End Sub

#End Region 'Helper Methods

End Class 'class MSMQLogger
