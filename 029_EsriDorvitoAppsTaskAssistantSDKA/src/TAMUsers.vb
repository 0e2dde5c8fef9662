Imports System.IO
Imports Esri.Dorvito.Common.Security
Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.IO

''' <summary>
''' Administrator class to control which users are allowed Step Designer access
''' </summary>
''' <remarks></remarks>
Public Class TAMUsers
       Private Const msFileName As String = "TaskAssistantUsers.xml"
       Private msUserFile As String = ""
       Private mbReadFile As Boolean
       Private mpParams As ConfigParameters = Nothing
       Private mUserUtil As UserUtil = New UserUtil

	''' <summary>
	''' default constructor assigns input file name
	''' </summary>
	''' <remarks></remarks>
	Sub New()
           mpParams = Nothing
           Dim sInstallPath As String = New TAMRegistryHelper().GetInstallPath
           msUserFile = sInstallPath + "\\Data\\resources\\Config\\TaskAssistantUsers.xml"
           mbReadFile = False
       End Sub

	''' <summary>
	''' checks to see if user is an administrator or a designer
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
	ReadOnly Property CurrentUserIsDesigner() As Boolean
		Get
               'make sure to check windows Administrator role - return true if that is true
               Dim bAdmin As Boolean = mUserUtil.CurrentUserIsAdministrator()
               If bAdmin = False Then
                   ReadParams()
                   If mpParams IsNot Nothing Then
                       ' Only an entry keyed by the full user name whose value is "Designer"
                       ' grants access, matching what Designers lists. Windows
                       ' administrators always count as designers.
                       If mpParams.HasParameter(mUserUtil.FullCurrentUserName()) AndAlso mpParams.ReadString(mUserUtil.FullCurrentUserName()) = "Designer" Then
                           bAdmin = True
                       End If
                   End If
               End If

               Return bAdmin
           End Get
       End Property

	ReadOnly Property Params() As ConfigParameters
		Get
               ReadParams()
               Return mpParams
           End Get
       End Property

	''' <summary>
	''' Returns the users whose stored role is Designer
	''' </summary>
	''' <value></value>
	''' <returns></returns>
	''' <remarks></remarks>
       ReadOnly Property Designers() As Collections.Specialized.StringCollection
           Get
               Dim sc As New Collections.Specialized.StringCollection
               ReadParams()
               If mpParams IsNot Nothing Then
                   For Each sUser As String In mpParams.RawParameters.Keys
                       ' The comparison is case-sensitive, so a value of "designer" is not
                       ' counted.
                       If mpParams.ReadString(sUser) = "Designer" Then
                           sc.Add(sUser)
                       End If
                   Next
               End If

               Return sc
           End Get
       End Property
       Public Sub RemoveDesigners()
           Dim sDesigner As String
           ' Designers returns a new collection, so removing entries while iterating it is
           ' allowed. With no parameters it is empty and nothing is removed. Removal stays in
           ' memory until WriteParams runs.
           Dim it As Collections.Specialized.StringEnumerator = Designers.GetEnumerator()
           While it.MoveNext
               sDesigner = it.Current
               mpParams.Remove(sDesigner)
           End While
       End Sub
	Private Sub ReadParams()
           ' The file is read at most once per instance. If it is missing, mpParams stays Nothing
           ' and a file created later is not picked up.
           If (mbReadFile = False) And (mpParams Is Nothing) Then
               If File.Exists(msUserFile) Then
                   mpParams = ConfigParameters.ReadFromXMLFile("Users", msUserFile)
               End If
               mbReadFile = True
           End If
       End Sub

	''' <summary>
	''' Saves the stored user parameters to disk.
	''' </summary>
	''' <remarks></remarks>
	Public Sub WriteParams()
		Dim sDoc As String = ""
		Dim sError As String = ""

		' Serialization errors are swallowed; write errors are reported. With no parameters or a failed
		' serialization, the file on disk is left as it was.
		Try
               If mpParams IsNot Nothing Then
                   sDoc = mpParams.WriteToXML(True)
               End If
		Catch ex As Exception
		End Try
		If sDoc.Length > 0 Then
               Try
                   TextFileIO.PutFileAsString(msUserFile, sDoc)
               Catch ex As Exception
                   sError = ex.Message
               End Try
		End If
		If sError.Length > 0 Then
			Throw New ApplicationException(sError)
		End If
	End Sub
End Class
