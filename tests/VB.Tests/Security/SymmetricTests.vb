Imports Microsoft.Win32
Imports Esri.Dorvito.Common.Security

Public Class SymmetricTests
    ''' <summary>
    ''' xUnit runs the theory once for each InlineData name.
    ''' </summary>
    <Theory>
    <InlineData("DES")>
    <InlineData("RC2")>
    <InlineData("Rijndael")>
    <InlineData("TripleDES")>
    Public Sub EncryptedValueDecryptsToTheInput(ByVal sAlgorithm As String)
        Dim algo As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithm(sAlgorithm)
        Dim sEncrypted As String = algo.EncryptValue("Server=db1;Password=s3cret")
        ' The encrypted text must differ from the input and decrypt back to it exactly.
        Assert.NotEqual("Server=db1;Password=s3cret", sEncrypted)
        Assert.Equal("Server=db1;Password=s3cret", algo.DecryptValue(sEncrypted))
    End Sub

    <Fact>
    Public Sub EncryptedTextFileDecryptsToItsText()
        ' The file is encrypted in place and decrypted in place, and its CRLF line break must
        ' survive the round trip.
        Dim algo As BaseSymmetric = SymmetricFactory.GetDefaultSymmetricAlgorithm()
        Dim sFile As String = Path.GetTempFileName()
        File.WriteAllText(sFile, "line one" & vbCrLf & "line two")
        algo.EncryptTextFile(sFile)
        Assert.DoesNotContain("line one", File.ReadAllText(sFile))
        algo.DecryptTextFile(sFile)
        Assert.Equal("line one" & vbCrLf & "line two", File.ReadAllText(sFile))
    End Sub

    <Fact>
    Public Sub KeyWrittenToXmlFileDecryptsWhatItsOwnerEncrypted()
        Dim algo As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithm("TripleDES")
        Dim sFile As String = Path.GetTempFileName()
        ' The key and IV are written to XML, and a second instance built from that file must
        ' decrypt what the first encrypted.
        algo.WriteDefinitionToXMLFile(sFile)
        Dim reader As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithmUsingXMLFile("TripleDES", sFile)
        Assert.Equal("plain", reader.DecryptValue(algo.EncryptValue("plain")))
    End Sub

    <Fact>
    Public Sub KeyWrittenToRegistryDecryptsWhatItsOwnerEncrypted()
        ' A GUID-suffixed key under HKEY_LOCAL_MACHINE keeps runs apart, and writing there needs
        ' the right to change that hive.
        Dim sKey As String = "SOFTWARE\ESRI\Applications\SymmetricTest" & Guid.NewGuid().ToString("N")
        Dim algo As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithm("DES")
        algo.WriteDefinitionToRegistry(sKey)
        Try
            Dim reader As BaseSymmetric = SymmetricFactory.GetSymmetricAlgorithmUsingRegKey("DES", sKey)
            Assert.Equal("plain", reader.DecryptValue(algo.EncryptValue("plain")))
        Finally
            ' With False as the second argument, DeleteSubKeyTree does not throw when the key is
            ' already missing.
            Registry.LocalMachine.DeleteSubKeyTree(sKey, False)
        End Try
    End Sub

    <Fact>
    Public Sub AlgorithmNameIsMatchedLooselyAndUnknownNamesAreRefused()
        ' Surrounding spaces and letter case are ignored, and Name gives back "TripleDES" as
        ' written; "AES" is not among the accepted names and raises ArgumentException.
        Assert.Equal("TripleDES", SymmetricFactory.GetSymmetricAlgorithm(" tripledes ").Name)
        Assert.Throws(Of ArgumentException)(Function() SymmetricFactory.GetSymmetricAlgorithm("AES"))
    End Sub

    <Fact>
    Public Sub MissingKeySourcesAreReportedAsArgumentErrors()
        ' A missing XML file gives an ArgumentException that wraps an inner error; a missing
        ' registry key gives one that wraps an ApplicationException.
        Dim ex = Assert.Throws(Of ArgumentException)(Function() SymmetricFactory.GetDefaultSymmetricAlgorithmUsingXMLFile(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".xml")))
        Assert.NotNull(ex.InnerException)
        ex = Assert.Throws(Of ArgumentException)(Function() SymmetricFactory.GetDefaultSymmetricAlgorithmUsingRegKey("SOFTWARE\ESRI\Applications\NoSuchKey" & Guid.NewGuid().ToString("N")))
        Assert.IsType(Of ApplicationException)(ex.InnerException)
    End Sub
End Class
