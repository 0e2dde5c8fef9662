Imports Esri.Dorvito.Common.Logging

Public Class LoggerRuleTests
    <Fact>
    Public Sub FileLoggerAppendsLabelledLinesAndExceptionsToAnExistingFile()
        ' The GUID folder does not exist yet, so the test also expects FileLogger to create it.
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "trace.txt")
        Dim first As New FileLogger(sFile)
        first.Log("first run")
        first.Close()

        ' A second logger on the same file appends after "first run", and UseDefaultLabel adds the
        ' "VB.Tests: " prefix to each line.
        Dim logger As New FileLogger(sFile) With {.UseDefaultLabel = True}
        logger.Log("")
        logger.Log("second run")
        logger.LogException("Save failed", New InvalidOperationException("disk full"))
        logger.Close()
        ' Logging after Close must neither throw nor reach the file.
        logger.Log("after close")

        Assert.Equal(sFile, logger.LogFile)
        Dim sLines() As String = File.ReadAllLines(sFile)
        Assert.Equal("first run", sLines(0))
        Assert.Equal("VB.Tests: second run", sLines(1))
        ' An exception line holds the label, a comma, then the exception's type and message.
        Assert.StartsWith("VB.Tests: Save failed, System.InvalidOperationException: disk full", sLines(2))
        Assert.DoesNotContain("after close", File.ReadAllText(sFile))
    End Sub

    <Fact>
    Public Sub FileLoggerWithoutANameWritesLogLogInTheTempFolderWithTimes()
        ' With no file name the logger writes log.log in the temp folder, and True adds a stamp
        ' after ": " on each line.
        Dim logger As New FileLogger(True)
        logger.Log("stamped")
        logger.Close()
        Assert.Equal(Path.Combine(Path.GetTempPath(), "log.log"), logger.LogFile)
        Assert.Matches("stamped: \S+", File.ReadAllLines(logger.LogFile).Last())
    End Sub

    <Fact>
    Public Sub SimpleLoggerTakesLinesAndExceptionsWithoutFailing()
        ' SimpleLogger is checked only for not throwing on each kind of call.
        Dim logger As BaseLogger = New SimpleLogger With {.UseDefaultLabel = True}
        logger.Log("a line")
        logger.Log("label", "a labelled line")
        logger.LogException(New InvalidOperationException("failed"))
    End Sub
End Class
