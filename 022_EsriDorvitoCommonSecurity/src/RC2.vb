Imports System.Security.Cryptography

''' <summary>
''' Concrete algorithm backed by RC2CryptoServiceProvider, which accepts several key lengths and
''' uses an 8-byte IV.
''' </summary>
Public Class RC2

    Inherits BaseSymmetric

    ''' <summary>
    ''' A random Key and IV are generated so the object works at once; the overloads below start
    ''' here and then replace them.
    ''' </summary>
    Public Sub New()
        mCrypto = New System.Security.Cryptography.RC2CryptoServiceProvider
        mCrypto.GenerateKey()
        mCrypto.GenerateIV()
    End Sub
    Public Sub New(ByVal Key As Byte(), ByVal IV As Byte())
        Me.New()
        ' An empty array keeps the generated value, while a length RC2 does not accept makes the
        ' setter throw.
        If Key.Length > 0 Then mCrypto.Key = Key
        If IV.Length > 0 Then mCrypto.IV = IV
    End Sub
    Public Sub New(ByVal Key As String, ByVal IV As String)
        Me.New(Base64StringToBytes(Key), Base64StringToBytes(IV))
    End Sub

    Public Overrides ReadOnly Property Name() As String
        Get
            Return "RC2"
        End Get
    End Property

End Class
