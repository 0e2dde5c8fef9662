' *******************************************************************************
'
' NAME:			SymmetricFactory
'
' PURPOSE:		Provides Factory methods for all the Security related Classes.
'
' ASSUMPTIONS:	None
'
' *******************************************************************************
Public Class SymmetricFactory

	''' <summary>
	''' Must be one of the names GetSymmetricAlgorithm accepts, or every GetDefault method throws
	''' ArgumentException.
	''' </summary>
	Public Shared ReadOnly sDefaultAlgorithm As String = "Rijndael"

	''' <summary>
	''' Lists the names GetSymmetricAlgorithm accepts. Keep it in step with the branches there and
	''' with the exception messages.
	''' </summary>
	Public Shared arrSymmetricAlgorithms() As String = New String() {"DES", "RC2", "Rijndael", "TripleDES"}

	'***********************************************************************
	'Simply returns fresh new crypto object of one of supported algorithm
	'***********************************************************************
	Public Shared Function GetSymmetricAlgorithm(ByVal sCryptoType As String) _
		As BaseSymmetric
		' Matching trims and lowercases the name, so " TripleDES " and "tripledes" both select
		' TripleDES. A Nothing name throws NullReferenceException here instead of
		' ArgumentException.
		If sCryptoType.Trim.ToLower.CompareTo("des") = 0 Then
			GetSymmetricAlgorithm = New DES()
		ElseIf sCryptoType.Trim.ToLower.CompareTo("rc2") = 0 Then
			GetSymmetricAlgorithm = New RC2()
		ElseIf sCryptoType.Trim.ToLower.CompareTo("rijndael") = 0 Then
			GetSymmetricAlgorithm = New Rijndael()
		ElseIf sCryptoType.Trim.ToLower.CompareTo("tripledes") = 0 Then
			GetSymmetricAlgorithm = New TripleDES()
		Else
			' Any other name, including an empty or blank one, throws ArgumentException listing
			' the four accepted names.
			Throw New ArgumentException(sCryptoType & " is not a supported Symmetric Algorithm. Use one of DES, RC2, Rijndael, TripleDES")
		End If
	End Function

	'***********************************************************************
	'Returns fresh new crypto object of one of supported algorithm in its initiated state
	'Returned crypto object is similar to the one initiated by call to Domain.GenerateKey() and Domain.GenerateIV()
	'***********************************************************************
	Public Shared Function GetSymmetricAlgorithm(ByVal sCryptoType As String, ByVal Key() As Byte, ByVal IV() As Byte) _
		As BaseSymmetric
		' The arrays are passed through unchanged. TripleDES keeps its generated key or IV when
		' given an empty array.
		If sCryptoType.Trim.ToLower.CompareTo("des") = 0 Then
			GetSymmetricAlgorithm = New DES(Key, IV)
		ElseIf sCryptoType.Trim.ToLower.CompareTo("rc2") = 0 Then
			GetSymmetricAlgorithm = New RC2(Key, IV)
		ElseIf sCryptoType.Trim.ToLower.CompareTo("rijndael") = 0 Then
			GetSymmetricAlgorithm = New Rijndael(Key, IV)
		ElseIf sCryptoType.Trim.ToLower.CompareTo("tripledes") = 0 Then
			GetSymmetricAlgorithm = New TripleDES(Key, IV)
		Else
			Throw New ArgumentException(sCryptoType & " is not a supported Symmetric Algorithm. Use one of DES, RC2, Rijndael, TripleDES")
		End If
	End Function

	'***********************************************************************
	'Returns fresh new crypto object of one of supported algorithm in its initiated state
	'Returned crypto object is similar to the one initiated by call to Domain.GenerateKey() and Domain.GenerateIV()
	'***********************************************************************
	Public Shared Function GetSymmetricAlgorithm(ByVal sCryptoType As String, ByVal Key As String, ByVal IV As String) _
		As BaseSymmetric
		' Key and IV are Base64 text. TripleDES decodes them with
		' BaseSymmetric.Base64StringToBytes before applying them.
		If sCryptoType.Trim.ToLower.CompareTo("des") = 0 Then
			GetSymmetricAlgorithm = New DES(Key, IV)
		ElseIf sCryptoType.Trim.ToLower.CompareTo("rc2") = 0 Then
			GetSymmetricAlgorithm = New RC2(Key, IV)
		ElseIf sCryptoType.Trim.ToLower.CompareTo("rijndael") = 0 Then
			GetSymmetricAlgorithm = New Rijndael(Key, IV)
		ElseIf sCryptoType.Trim.ToLower.CompareTo("tripledes") = 0 Then
			GetSymmetricAlgorithm = New TripleDES(Key, IV)
		Else
			Throw New ArgumentException(sCryptoType & " is not a supported Symmetric Algorithm. Use one of DES, RC2, Rijndael, TripleDES")
		End If
	End Function

	'***********************************************************************
	'Creates BaseSymmetric object based on the protection specified in a XML file.
	'***********************************************************************
	Public Shared Function GetSymmetricAlgorithmUsingXMLFile(ByVal sCryptoType As String, ByVal sXMLFile As String) As BaseSymmetric
		' An unsupported algorithm throws here, outside the Try, so that error names the algorithm
		' rather than the file.
		Dim objAlgo As BaseSymmetric = GetSymmetricAlgorithm(sCryptoType)
		Try
			' Any failure reading the file, a missing file included, is rethrown as
			' ArgumentException with the original as InnerException.
			objAlgo.ReadDefinitionFromXMLFile(sXMLFile)
		Catch ex As System.Exception
			Throw New ArgumentException("The xml file '" & sXMLFile & "' was invalid.", ex)
		End Try

		Return objAlgo
	End Function

	'***********************************************************************
	'Creates BaseSymmetric object based on the protection specified in Windows Registry.
	'***********************************************************************
	Public Shared Function GetSymmetricAlgorithmUsingRegKey(ByVal sCryptoType As String, ByVal sRegKey As String) As BaseSymmetric
		Dim objAlgo As BaseSymmetric = GetSymmetricAlgorithm(sCryptoType)
		Try
			' Any failure reading the key is rethrown as ArgumentException with the original as
			' InnerException.
			objAlgo.ReadDefinitionFromRegistry(sRegKey)
		Catch ex As System.Exception
			Throw New ArgumentException("The registry key '" & sRegKey & "' was invalid.", ex)
		End Try

		Return objAlgo
	End Function


	'************************************************************************
	' Same methods as above using the default algorithm
	'************************************************************************
	Public Shared Function GetDefaultSymmetricAlgorithm() As BaseSymmetric
		Return GetSymmetricAlgorithm(sDefaultAlgorithm)
	End Function

	Public Shared Function GetDefaultSymmetricAlgorithm(ByVal Key() As Byte, ByVal IV() As Byte) As BaseSymmetric
		Return GetSymmetricAlgorithm(sDefaultAlgorithm, Key, IV)
	End Function

	Public Shared Function GetDefaultSymmetricAlgorithm(ByVal Key As String, ByVal IV As String) As BaseSymmetric
		Return GetSymmetricAlgorithm(sDefaultAlgorithm, Key, IV)
	End Function

	Public Shared Function GetDefaultSymmetricAlgorithmUsingXMLFile(ByVal sXMLFile As String) As BaseSymmetric
		Return GetSymmetricAlgorithmUsingXMLFile(sDefaultAlgorithm, sXMLFile)
	End Function

	Public Shared Function GetDefaultSymmetricAlgorithmUsingRegKey(ByVal sRegKey As String) As BaseSymmetric
		Return GetSymmetricAlgorithmUsingRegKey(sDefaultAlgorithm, sRegKey)
	End Function

End Class
