Imports Esri.Dorvito.Common.Logging

Public Class FileLoggerTests
    <Fact>
    Public Sub LoggedLineLandsInItsFile()
        Dim sFile As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"), "trace")
        Dim logger As New FileLogger(sFile)
        logger.Log("hello from the test")
        ' The line is in the file while the logger is still open, so a program that ends without
        ' Close keeps it.
        Using reader As New StreamReader(New FileStream(logger.LogFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Assert.Contains("hello from the test", reader.ReadToEnd())
        End Using
        logger.Close()
        Assert.EndsWith("trace.log", logger.LogFile)
        Assert.Contains("hello from the test", File.ReadAllText(logger.LogFile))
    End Sub
End Class
