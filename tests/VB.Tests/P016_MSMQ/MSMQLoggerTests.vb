Imports System.Messaging
Imports Esri.Dorvito.Common.Logging

' Needs a RabbitMQ server on this machine and MONO_MESSAGING_PROVIDER=rabbitmq: .ci/run starts both.
Public Class MSMQLoggerTests
    <Fact>
    Public Sub DefaultLoggerLineArrivesOnTheQueueWithItsLabel()
        Dim sText As String = "queued " & Guid.NewGuid().ToString("N")
        NewLogger.DefaultLogger.Log("P016 label", sText)

        Dim queue As New MessageQueue(".\private$\DORVITO") With {.Formatter = New XmlMessageFormatter({GetType(String)})}
        Dim msg As Message
        Do
            msg = queue.Receive(TimeSpan.FromSeconds(10))
        Loop Until CStr(msg.Body) = sText
        Assert.Equal("P016 label", msg.Label)
    End Sub

    <Fact>
    Public Sub WithNoServerAtTheQueueLoggingFallsBackWithoutThrowing()
        Dim logger As New MSMQLogger("nohost.invalid\private$\DORVITO")
        logger.Log("label", "dropped")
        logger.LogException(New InvalidOperationException("still no server"))
        Assert.False(logger.CanConnect)
    End Sub
End Class
