Imports Esri.Dorvito.Common.Logging

Public Class FileLoggerTests
    <Fact>
    Public Sub LoggedLineLandsInItsFile()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "trace")
        Dim logger As New FileLogger(sFile)
        logger.Log("hello from the test")
        logger.Close()
        Assert.EndsWith("trace.log", logger.LogFile)
        Assert.Contains("hello from the test", File.ReadAllText(logger.LogFile))
    End Sub
End Class
