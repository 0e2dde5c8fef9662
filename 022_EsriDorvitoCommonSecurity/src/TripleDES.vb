' Supplies the TripleDES algorithm as a BaseSymmetric, always starting from a provider with a
' freshly generated key and IV; the overloads that take a key and IV then replace them.
Option Strict On
Option Explicit On

' *******************************************************************************
'
' NAME:			TripleDES
'	
'
' PURPOSE:		The TripleDES Object
'
' ASSUMPTIONS:	None
'
' *******************************************************************************
Public Class TripleDES
	Inherits BaseSymmetric

	Public sub New()
		mCrypto = New System.Security.Cryptography.TripleDESCryptoServiceProvider()
		mCrypto.GenerateKey()
		mCrypto.GenerateIV()
	End Sub

	Public Sub New(ByVal Key() As Byte, ByVal IV() As Byte)
			Me.New()
			' A zero-length array keeps the randomly generated value from Me.New(), so a caller
			' can supply only a key or only an IV.
			If Key.Length > 0 Then mCrypto.Key = Key
			If IV.Length > 0 Then mCrypto.IV = IV
	End Sub

	Public Sub New(ByVal Key As String, ByVal IV As String)
			' Both strings are decoded, then handed to the byte-array constructor, so any string
			' that decodes to zero bytes keeps the generated value.
			Me.New(BaseSymmetric.Base64StringToBytes(Key), BaseSymmetric.Base64StringToBytes(IV))
	End Sub

	Public Overrides ReadOnly Property Name() As String
		Get
				Return "TripleDES"
		End Get
	End Property

End Class
