Imports System.Messaging
Imports Esri.Dorvito.Common.Logging

' Needs a RabbitMQ server on this machine and MONO_MESSAGING_PROVIDER=rabbitmq: .ci/run starts both.
Public Class MSMQLoggerTests
    ''' <summary>Logs through the default logger and reads the line back off its queue.</summary>
    Public Class QueueProbe
        Inherits MarshalByRefObject

        Public Function LogAndReceiveLabel(ByVal sLabel As String, ByVal sText As String) As String
            NewLogger.DefaultLogger.Log(sLabel, sText)
            Dim queue As New MessageQueue(".\private$\DORVITO") With {.Formatter = New XmlMessageFormatter({GetType(String)})}
            Dim msg As Message
            Do
                msg = queue.Receive(TimeSpan.FromSeconds(10))
            Loop Until CStr(msg.Body) = sText
            Return msg.Label
        End Function
    End Class

    <Fact>
    Public Sub DefaultLoggerLineArrivesOnTheQueueWithItsLabel()
        ' Mono's provider keeps one pool of connections per application domain and hands a connection that another
        ' test closed back out, so the line is logged and read in a domain of its own, as in a program of its own.
        Dim domain As AppDomain = AppDomain.CreateDomain("queue", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Dim probe As QueueProbe = CType(domain.CreateInstanceAndUnwrap(GetType(QueueProbe).Assembly.FullName, GetType(QueueProbe).FullName), QueueProbe)
        Assert.Equal("P016 label", probe.LogAndReceiveLabel("P016 label", "queued " & Guid.NewGuid().ToString("N")))
    End Sub

    <Fact>
    Public Sub WithNoServerAtTheQueueLoggingFallsBackWithoutThrowing()
        Dim logger As New MSMQLogger("nohost.invalid\private$\DORVITO")
        logger.Log("label", "dropped")
        logger.LogException(New InvalidOperationException("still no server"))
        Assert.False(logger.CanConnect)
    End Sub
End Class
