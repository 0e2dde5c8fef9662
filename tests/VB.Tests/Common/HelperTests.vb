Imports System.Collections.Specialized
Imports Microsoft.Win32
Imports Esri.Dorvito.Common

Public Class HelperTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so each test gets its own fresh key and runs
    ''' cannot collide.
    ''' </summary>
    Private ReadOnly msKey As String = "SOFTWARE\ESRI\Applications\HelperTest" & Guid.NewGuid().ToString("N")

    <Fact>
    Public Sub RegistryHelperCreatesUnderTheUserAndFindsTheMachineKeyOtherwise()
        Try
            Dim rh As New RegistryHelper(msKey)
            ' On a missing key, Open(False, False) returns False and GetValue then gives Nothing.
            Assert.False(rh.Open(False, False))
            Assert.Null(rh.GetValue("InstallDir"))
            ' Open(True, True) creates the key under HKEY_CURRENT_USER, as the next assertion
            ' checks.
            Assert.True(rh.Open(True, True))
            Assert.True(rh.SetValue("InstallDir", "/opt/wmx"))
            Assert.NotNull(Registry.CurrentUser.OpenSubKey(msKey))

            Dim reader As New RegistryHelper(msKey)
            Assert.True(reader.Open(False, False))
            ' HasValue matches the value's name without regard to case.
            Assert.True(reader.HasValue("installdir"))
            Assert.Equal("/opt/wmx", reader.GetValue("InstallDir"))
            Assert.False(reader.SetValue("InstallDir", "/other"))

            ' After the user key is deleted, the reader's Open falls back to the machine key that
            ' HKLMOpen created.
            Assert.True(rh.HKCUDelete())
            Assert.True(rh.HKLMOpen(True, True))
            rh.SetValue("InstallDir", "/machine")
            Assert.True(reader.Open(False, False))
            Assert.Equal("/machine", reader.GetValue("InstallDir"))
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(msKey, False)
            Registry.LocalMachine.DeleteSubKeyTree(msKey, False)
        End Try
    End Sub

    <Fact>
    Public Sub NameValuesWrittenToTheRegistryReadBackAndTheUserKeyWins()
        Try
            Dim nvc As New NameValueCollection From {{"Server", " db1 "}, {"Port", "5151"}}
            ' Server is written as " db1 " and is read back trimmed, as "db1".
            NVCHelper.WriteNVCToRegistry(nvc, msKey)
            Dim read As NameValueCollection = NVCHelper.ReadNVCFromRegistry(msKey)
            Assert.Equal("db1", read("Server"))
            Assert.Equal("5151", read("Port"))

            ' Once a user key exists it wins over the other key: only its Server value is read,
            ' and Port comes back Nothing.
            Registry.CurrentUser.CreateSubKey(msKey).SetValue("Server", "user")
            read = NVCHelper.ReadNVCFromRegistry(msKey)
            Assert.Equal("user", read("Server"))
            Assert.Null(read("Port"))
        Finally
            Registry.CurrentUser.DeleteSubKeyTree(msKey, False)
            Registry.LocalMachine.DeleteSubKeyTree(msKey, False)
        End Try
        ' With both keys deleted, reading throws ApplicationException.
        Assert.Throws(Of ApplicationException)(Function() NVCHelper.ReadNVCFromRegistry(msKey))
    End Sub

    <Fact>
    Public Sub MultiValuedKeysGiveTheFirstValueOrAllJoined()
        Dim nvc As New NameValueCollection From {{"a", "x"}, {"a", "y"}, {"b", "z"}}
        ' With True, the first of the repeated values, "x", is kept; with False, all of them are
        ' joined by commas into "x,y".
        Assert.Equal("x", DictionaryHelper.NVCToDict(nvc, True)("a"))
        Assert.Equal("x,y", DictionaryHelper.NVCToDict(nvc, False)("a"))
        Assert.Empty(DictionaryHelper.NVCToDict(Nothing, True))
        ' A key whose value is Nothing is kept, with Nothing as its value.
        Assert.Null(DictionaryHelper.NVCToDict(New NameValueCollection From {{"c", Nothing}}, True)("c"))
    End Sub

    <Fact>
    Public Sub MergeKeepsAKeyThatHasNoValue()
        Dim merged As NameValueCollection = NVCHelper.MergeAndOverwriteNVC(
            New NameValueCollection From {{"Comment", Nothing}, {"Server", "db1"}},
            New NameValueCollection From {{"Server", "db2"}, {"Port", "5151"}})
        ' The keys keep the first collection's order, followed by new keys from the second;
        ' Comment is kept even though its value is Nothing, and the first collection's Server
        ' wins.
        Assert.Equal({"Comment", "Server", "Port"}, merged.AllKeys)
        Assert.Null(merged("Comment"))
        Assert.Equal("db1", merged("Server"))
    End Sub

    <Fact>
    Public Sub ImagesAreIdenticalOnlyWhenEveryPixelMatches()
        Using bmp1 As New Drawing.Bitmap(4, 4), bmp2 As New Drawing.Bitmap(4, 4)
            ' Two new 4×4 bitmaps start with identical pixels.
            Assert.True(ImageHelper.ImagesIdentical(bmp1, bmp2))
            bmp2.SetPixel(3, 3, Drawing.Color.Red)
            Assert.False(ImageHelper.ImagesIdentical(bmp1, bmp2))
            ' An image compared with Nothing is not identical, while two Nothing values are.
            Assert.False(ImageHelper.ImagesIdentical(bmp1, Nothing))
            Assert.True(ImageHelper.ImagesIdentical(Nothing, Nothing))
        End Using
    End Sub
End Class
