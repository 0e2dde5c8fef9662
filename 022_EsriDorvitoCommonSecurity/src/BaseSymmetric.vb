Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.IO
Imports System.Text

''' <summary>
''' Base for the algorithm classes below, which each assign mCrypto in their constructor. Key and IV
''' can be set through the properties, an XML file or the registry, and every later encrypt or
''' decrypt call uses whatever values are current.
''' </summary>
Public MustInherit Class BaseSymmetric
    Private Shared ReadOnly DEFREGISTRYKEY As String = "SOFTWARE\ESRI\Applications\Symmetric"
    ''' <summary>
    ''' Nothing until a subclass constructor assigns it, so every member of this class needs a
    ''' constructed subclass instance.
    ''' </summary>
    Protected mCrypto As SymmetricAlgorithm

    '************ Other Properties and Methods ***********

    '-------------------- Public Read-Write Properties ------------------------------
    Public Property IV() As Byte()
        Get
            Return mCrypto.IV
        End Get
        Set(ByVal Value As Byte())
            mCrypto.IV = Value
        End Set
    End Property
    Public Property Key() As Byte()
        Get
            Return mCrypto.Key
        End Get
        Set(ByVal Value As Byte())
            mCrypto.Key = Value
        End Set
    End Property
    ''' <summary>
    ''' Setting KeyString or IVString decodes Base64 first, so malformed text throws FormatException
    ''' and leaves the algorithm unchanged.
    ''' </summary>
    Public Property KeyString() As String
        Get
            Return BytesToBase64String(Key)
        End Get
        Set(ByVal Value As String)
            Key = Base64StringToBytes(Value)
        End Set
    End Property
    Public Property IVString() As String
        Get
            Return BytesToBase64String(IV)
        End Get
        Set(ByVal Value As String)
            IV = Base64StringToBytes(Value)
        End Set
    End Property


    '-------------------- Public Read-only Properties ------------------------------
    Public MustOverride ReadOnly Property Name() As String

    '--------------------- Public Functions & Sub's --------------------------------

    ' Encryption of byte arrays
    Public Function EncryptShort(ByVal shortToEncrypt As Short) As Byte()
        ' Numbers are encrypted as the text CStr produces under the current culture; for example
        ' 1.5 may become "1,5", so the matching Decrypt method must run under a culture that
        ' parses it back.
        Return EncryptString(CStr(shortToEncrypt))
    End Function
    Public Function EncryptInteger(ByVal intToEncrypt As Integer) As Byte()
        Return EncryptString(CStr(intToEncrypt))
    End Function
    Public Function EncryptDouble(ByVal dblToEncrypt As Double) As Byte()
        Return EncryptString(CStr(dblToEncrypt))
    End Function
    Public Function EncryptString(ByVal strToEncrypt As String) As Byte()
        Return EncryptBytes(Encoding.UTF8.GetBytes(strToEncrypt))
    End Function
    ''' <summary>
    ''' EncryptValue returns Base64 text of the cipher bytes and is undone by DecryptValue.
    ''' </summary>
    Public Function EncryptValue(ByVal strValue As String) As String
        Return BytesToBase64String(EncryptString(strValue))
    End Function
    ''' <summary>
    ''' BinaryWriter.Write of a byte array writes the raw bytes with no length prefix, so decrypting
    ''' the output gives back exactly the input.
    ''' </summary>
    Public Function EncryptBytes(ByVal bytesToEncrypt As Byte()) As Byte()
        Dim ms As New MemoryStream
        Dim cs As New CryptoStream(ms, mCrypto.CreateEncryptor, CryptoStreamMode.Write)
        Dim bw As New BinaryWriter(cs)
        bw.Write(bytesToEncrypt)
        ' FlushFinalBlock pads and writes the last block; without it the final partial block would
        ' be missing from ms.
        cs.FlushFinalBlock()
        ' ToArray copies the whole stream whatever its Position, so this reset does not change the
        ' result.
        ms.Position = 0
        Return ms.ToArray()
    End Function

    ' Encryption of text files
    Public Sub EncryptTextFile(ByVal sFileNameIn As String, ByVal sFileNameEncryptedOut As String)
        ' The input is read fully and closed before FileMode.Create truncates the output, which
        ' lets the one-argument overload encrypt a file in place.
        Dim sr As New StreamReader(sFileNameIn)
        Dim str As String = sr.ReadToEnd
        sr.Close()

        Dim fs As New FileStream(sFileNameEncryptedOut, FileMode.Create)
        Dim cs As New CryptoStream( _
            fs, _
            mCrypto.CreateEncryptor, _
            CryptoStreamMode.Write)
        Dim sw As New StreamWriter(cs)
        sw.Write(str)
        ' Flush pushes the writer's buffered text into the CryptoStream before the final block is
        ' written; closing the writer then closes cs and fs.
        sw.Flush()
        cs.FlushFinalBlock()
        sw.Close()
    End Sub
    Public Sub EncryptTextFile(ByVal sFileName As String)
        EncryptTextFile(sFileName, sFileName)
    End Sub


    ' Decryption of byte arrays
    Public Function DecryptShort(ByVal shortToDecrypt As Byte()) As Short
        ' CShort, CInt and CDbl throw if the decrypted text is not a number or, for example, if
        ' "40000" is too large for a Short.
        Return CShort(DecryptString(shortToDecrypt))
    End Function
    Public Function DecryptInteger(ByVal intToDecrypt As Byte()) As Integer
        Return CInt(DecryptString(intToDecrypt))
    End Function
    Public Function DecryptDouble(ByVal dblToDecrypt As Byte()) As Double
        Return CDbl(DecryptString(dblToDecrypt))
    End Function
    Public Function DecryptString(ByVal strToDecrypt As Byte()) As String
        Return Encoding.UTF8.GetString(DecryptBytes(strToDecrypt))
    End Function
    Public Function DecryptBase64String(ByVal strBase64ToDecrypt As String) As String
        Return DecryptString(Base64StringToBytes(strBase64ToDecrypt))
    End Function
    Public Function DecryptValue(ByVal strValue As String) As String
        Return DecryptBase64String(strValue)
    End Function
    ''' <summary>
    ''' All plaintext is copied through a decrypting CryptoStream into msout; ciphertext whose last
    ''' block does not unpad under the current Key and IV throws CryptographicException during the
    ''' copy.
    ''' </summary>
    Public Function DecryptBytes(ByVal bytesToDecrypt As Byte()) As Byte()
        Dim ms As New MemoryStream(bytesToDecrypt)
        Dim msout As New MemoryStream
        Dim cs As New CryptoStream( _
            ms, _
            mCrypto.CreateDecryptor, _
            CryptoStreamMode.Read)
        cs.CopyTo(msout)
        cs.Close()
        ms.Close()
        msout.Position = 0
        Return msout.ToArray
    End Function

    ' Decryption of text files
    Public Sub DecryptTextFile(ByVal sFileNameIn As String, ByVal sFileNameDecryptedOut As String)
        Dim fs As New FileStream(sFileNameIn, FileMode.Open)
        Dim cs As New CryptoStream( _
            fs, _
            mCrypto.CreateDecryptor, _
            CryptoStreamMode.Read)
        Dim sr As New StreamReader(cs)
        Dim str As String = sr.ReadToEnd
        ' Closing the reader also closes cs and fs, so the whole plaintext is in memory and the
        ' input is released before the output opens, which allows in-place decryption.
        sr.Close()

        Dim sw As New StreamWriter(sFileNameDecryptedOut)
        sw.Write(str)
        sw.Flush()
        sw.Close()

    End Sub
    Public Sub DecryptTextFile(ByVal sFileName As String)
        DecryptTextFile(sFileName, sFileName)
    End Sub

    ' Working with the defintion on disk
    Public Sub ReadDefinitionFromXMLFile(ByVal sKeyXMLFile As String)

        ' DataSet.ReadXml infers the root element as a table whose first row holds key and iv
        ' columns, matching the layout WriteToXMLString produces; a missing column throws
        ' ArgumentException.
        Dim ds As New DataSet
        ds.ReadXml(sKeyXMLFile)
        mCrypto.Key = Base64StringToBytes(ds.Tables(0).Rows(0).Item("key").ToString)
        mCrypto.IV = Base64StringToBytes(ds.Tables(0).Rows(0).Item("iv").ToString)

    End Sub
    Public Sub WriteDefinitionToXMLFile(ByVal sKeyXMLFile As String)
        Dim tw As New StreamWriter(sKeyXMLFile)
        tw.Write(WriteToXMLString)
        tw.Flush()
        tw.Close()
    End Sub
    ''' <summary>
    ''' Key and IV are written as Base64 inside CDATA, in the form ReadDefinitionFromXMLFile reads
    ''' back.
    ''' </summary>
    Private Function WriteToXMLString() As String
        Return "<?xml version=""1.0"" encoding=""UTF-8""?>" & vbCrLf & _
            "<root>" & vbCrLf & _
            vbTab & "<key><![CDATA[" & BytesToBase64String(Key) & "]]></key>" & vbCrLf & _
            vbTab & "<iv><![CDATA[" & BytesToBase64String(IV) & "]]></iv>" & vbCrLf & _
            "</root>"
    End Function

    Public Sub ReadDefinitionFromRegistry()
        ReadDefinitionFromRegistry(DEFREGISTRYKEY)
    End Sub
    ''' <summary>
    ''' The CurrentUser hive is checked before LocalMachine, so a per-user key with the same path
    ''' wins. Every failure is rethrown as ApplicationException with the cause inside, including
    ''' this method's own exception, a missing Key or IV value (GetValue returns Nothing, so
    ''' ToString fails) and bad Base64.
    ''' </summary>
    Public Sub ReadDefinitionFromRegistry(ByVal sRegKey As String)
        Dim regKey As RegistryKey = Nothing

        Try
            ' Open the key in the user hive
            regKey = Registry.CurrentUser.OpenSubKey(sRegKey)

            ' Try again in the local machine hive
            If regKey Is Nothing Then
                regKey = Registry.LocalMachine.OpenSubKey(sRegKey)
            End If

            ' If we still can't open it throw an error
            If regKey Is Nothing Then
                Throw New ApplicationException("Encryption Key Registry Key '" & sRegKey & "' can not be opened")
            End If

            mCrypto.Key = Base64StringToBytes(regKey.GetValue("Key").ToString)
            mCrypto.IV = Base64StringToBytes(regKey.GetValue("IV").ToString)

        Catch ex As Exception
            Throw New ApplicationException("Encryption Key Registry Key '" & sRegKey & "' can not be opened", ex)
        Finally
            ' Runs on success and failure, closing whichever hive's key was opened.
            If Not regKey Is Nothing Then regKey.Close()
        End Try
    End Sub
    Public Sub WriteDefinitionToRegistry()
        WriteDefinitionToRegistry(DEFREGISTRYKEY)
    End Sub
    ''' <summary>
    ''' Deletes and recreates the key only under LocalMachine, so a same-named CurrentUser key would
    ''' still take precedence in ReadDefinitionFromRegistry.
    ''' </summary>
    Public Sub WriteDefinitionToRegistry(ByVal sRegKey As String)
        Dim regKey As RegistryKey
        Try
            ' With throwOnMissingSubKey set to False, a key that does not exist yet is not an
            ' error.
            Registry.LocalMachine.DeleteSubKeyTree(sRegKey, False)
        Catch ex As NullReferenceException
        Catch ex As Exception
            Throw New ApplicationException("WriteDefinitionToRegistry: Unable to delete the key '" & sRegKey & "'", ex)
        End Try
        Try
            regKey = Registry.LocalMachine.CreateSubKey(sRegKey)
        Catch ex As Exception
            Throw New ApplicationException("WriteDefinitionToRegistry: Unable to create the key '" & sRegKey & "'", ex)
        End Try
        ' Stored as Base64 strings under the value names Key and IV that the reader expects.
        regKey.SetValue("Key", BytesToBase64String(Key))
        regKey.SetValue("IV", BytesToBase64String(IV))
        regKey.Close()
    End Sub

    ''' <summary>
    ''' These two shared helpers are the only Base64 conversion used by this class and its
    ''' subclasses.
    ''' </summary>
    Public Shared Function BytesToBase64String(ByVal bytes As Byte()) As String
        Return Convert.ToBase64String(bytes)
    End Function
    Public Shared Function Base64StringToBytes(ByVal str As String) As Byte()
        Return Convert.FromBase64String(str)
    End Function
End Class
