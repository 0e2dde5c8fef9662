Option Strict On
Option Explicit On

Imports System.Security.Principal
Imports System.Collections.Specialized
Imports System.DirectoryServices
'Necessary to add "Reference" to System.DirectoryServices to access this namespace

' *******************************************************************************
'
' NAME:			UserUtil
'
' PURPOSE:		Utility object for getting user information.
'
' ASSUMPTIONS:	None
'
' * NOTES : pay attention to current versus process things. they are not the same.
' *******************************************************************************
Public Class UserUtil

'Get User Name using environment.
Public Function CurrentUserName() As String
	' Returns the bare account name without a domain.
	CurrentUserName = System.Environment.UserName
End Function

'Get FULL User Name using windows Identity
Public Function FullCurrentUserName() As String
	FullCurrentUserName = WindowsIdentity.GetCurrent.Name
End Function

'***********************************************************************
'this gets all of the users in the "users" group within the current local machine
'***********************************************************************
Public Function GetComputerUsers() As StringCollection

	Dim cmpcollection As StringCollection
	Dim entry As DirectoryEntry

	cmpcollection = New StringCollection
	'NOTE: for the "allUsers option, it is "everyone" not "users"
	entry = New DirectoryEntry("WinNT://" & System.Environment.MachineName)
	Try
		Dim Domusers As DirectoryEntry
		' Find throws if the machine has no group named "users".
		Domusers = entry.Children.Find("users", "group")
		Try
			Dim members As Object
			members = Domusers.Invoke("members", Nothing)

			For Each Member As Object In CType(members, IEnumerable)
				' Each member is a raw ADSI object and is wrapped only to read its Name.
				Using user As New DirectoryEntry(Member)
					cmpcollection.Add(user.Name)
				End Using
			Next
		Finally
			Domusers.Dispose()
		End Try
	Finally
		entry.Dispose()
	End Try

	GetComputerUsers = cmpcollection

End Function

'***********************************************************************
'this gets all of the users in All groups within the Current Domain
'***********************************************************************
Public Function GetDomainUsers() As StringCollection

	Dim dmncollection As New StringCollection
	Using SearchRoot As New DirectoryEntry("LDAP://" & System.Environment.UserDomainName)
	Using ADSearcher As New DirectorySearcher(SearchRoot)
	' Computer objects also match this class, but they usually have no DisplayName and are dropped
	' below.
	ADSearcher.Filter = "(objectClass=user)"

	Dim result As SearchResult
	' An entry that throws while loading or reading is skipped, so the result can be partial or
	' empty instead of failing.
	Using results As SearchResultCollection = ADSearcher.FindAll()
	For Each result In results
		Try
			Dim entry As DirectoryEntry = result.GetDirectoryEntry
			' Both properties must be set, so accounts without a display name are left out. Each
			' item has the form "admin01 - Build Admin".
			If (entry.Properties("DisplayName").Value IsNot Nothing) And _
			   (entry.Properties("sAMAccountName").Value IsNot Nothing) Then

				Dim sUserName As String = entry.Properties("sAMAccountName").Value.ToString() & " - " _
										   & entry.Properties("DisplayName").Value.ToString()
				dmncollection.Add(sUserName)
			End If
			entry.Dispose()
		Catch ex As Exception
		End Try
	Next
	End Using
	End Using
	End Using

	GetDomainUsers = dmncollection

End Function

'***********************************************************************
'determine if the Windows user is an Administrator
'***********************************************************************
Public Function CurrentUserIsAdministrator() As Boolean

	'get current user info :
	Dim identity As WindowsIdentity = WindowsIdentity.GetCurrent()
	'test the user 
	Dim principal As WindowsPrincipal = New WindowsPrincipal(identity)

	'tell us if the current user is an administrator 
	CurrentUserIsAdministrator = principal.IsInRole(WindowsBuiltInRole.Administrator)

End Function


End Class
