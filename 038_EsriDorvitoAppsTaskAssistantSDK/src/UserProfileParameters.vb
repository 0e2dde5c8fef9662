Imports Esri.Dorvito.Common.Config
Imports Esri.Dorvito.Common.IO
Imports System.Collections.Specialized
Imports System.IO


''' <summary>
''' Class for managing user profile parameters. Used for writing XML
''' </summary>
Public Class UserProfileParameters
    Private Shared UserProfileFileName As String = "TaskAssistantUserProfile.xml"

    Private mpUserParams As ConfigParameters = Nothing
    Private msFolder As String

    ''' <summary>
    ''' Constructor which accepts a folder parameter used for reading and writing the user profile
    ''' </summary>
    ''' <param name="sFolder">Folder in which to read and write user profile</param>
    Public Sub New(ByVal sFolder As String)
        mpUserParams = Nothing
        msFolder = sFolder
    End Sub

    ''' <summary>
    ''' Returns the user profile file, consisting of the folder and filename
    ''' </summary>
    Private ReadOnly Property UserProfileFile() As String
        Get
            Return msFolder & "\" & UserProfileFileName
        End Get
    End Property

    ''' <summary>
    ''' Provides the current user parameters. If the user parameters do not exist in the file then an empty parameter instance is returned. If bRefresh
    ''' is true then the parameter instance is reread from the file before being returned.
    ''' </summary>
    ''' <param name="bRefresh">True to refresh parameter collection from file</param>
    Public ReadOnly Property UserParams(Optional ByVal bRefresh As Boolean = False) As ConfigParameters
        Get
            ' Dropping the cache forces a reread from disk, which also reruns the copy and version
            ' steps below.
            If bRefresh AndAlso Not (mpUserParams Is Nothing) Then
                mpUserParams = Nothing
            End If
            If mpUserParams Is Nothing Then
                Dim bWriteRequired As Boolean = False

                If File.Exists(UserProfileFile) Then
                    mpUserParams = ConfigParameters.ReadFromXMLFile("UserProfile", UserProfileFile)
                Else 'see if a prior version of TAM has been loaded and the user profile is not upgraded

                    Dim sPreviousTAMs As StringCollection = Nothing

                    ' A substring match on the folder picks the per-user or the all-users list of
                    ' earlier installs.
                    If msFolder.Contains(TAMCommon.CurrentUserDataPath) Then
                        sPreviousTAMs = TAMCommon.PreviousTAMs_CurrentUserDataPath
                    Else
                        sPreviousTAMs = TAMCommon.PreviousTAMs_AllUsersDataPath
                    End If


                    ' The first earlier data folder holding a profile wins, so the list order
                    ' decides which copy is taken. The copy is then written here, so later loads
                    ' skip this search.
                    For Each oTAMVersionDataPath As String In sPreviousTAMs
                        If File.Exists(oTAMVersionDataPath & "\" & UserProfileFileName) Then
                            mpUserParams = ConfigParameters.ReadFromXMLFile("UserProfile", oTAMVersionDataPath & "\" & UserProfileFileName)
                            bWriteRequired = True
                            Exit For
                        End If
                    Next
                End If


                ' With no profile here or in any earlier folder, an empty one is created and
                ' saved.
                If mpUserParams Is Nothing Then
                    mpUserParams = New ConfigParameters("UserProfile")
                    bWriteRequired = True
                End If

                Dim sVersion As String = New TAMRegistryHelper().GetMajorMinorProductVersion

                If mpUserParams.HasParameter("version") Then
                    ' Any difference from the installed major.minor version, older or newer, drops
                    ' OverwriteStyles so a stored choice does not carry over to another version,
                    ' then stamps the new version.
                    If mpUserParams.RawParameters("version").ToString().CompareTo(sVersion) <> 0 Then
                        mpUserParams.Remove("OverwriteStyles")
                        mpUserParams.RawParameters("version") = sVersion
                        bWriteRequired = True
                    End If
                Else
                    mpUserParams.RawParameters.Add("version", sVersion)
                    bWriteRequired = True
                End If

                ' The file is written only when it was copied, created or restamped. A failed
                ' write raises ApplicationException out of this getter.
                If bWriteRequired Then
                    WriteParams()
                End If
            End If
            Return mpUserParams
        End Get
    End Property

    ''' <summary>
    ''' Add association between map document and workflow
    ''' </summary>
    ''' <param name="sMxdName">Map document name</param>
    ''' <param name="sWorkflowName">Workflow name</param>
    Public Sub AddMxdAssocation(ByVal sMxdName As String, ByVal sWorkflowName As String)

        Dim sAssociation As HybridDictionary
        sAssociation = New HybridDictionary()
        sAssociation.Add(sMxdName, sWorkflowName)
        UserParams.Add(sAssociation)

    End Sub

    ''' <summary>
    ''' Provides the complete set of MXD-workflow associations
    ''' </summary>
    ''' <returns>Hashtable of associations. MXD is key, workflow is value</returns>
    Public Function MxdAssociations() As Hashtable
        Dim pMxdAssocations As Hashtable
        pMxdAssocations = New Hashtable()

        Try


            For Each oDictEnt As DictionaryEntry In UserParams.RawParameters
                Dim sKey As String = oDictEnt.Key.ToString()
                ' Associations are the keys ending in ".mxd", matched case-sensitively. Only the
                ' returned key is trimmed.
                If sKey.EndsWith(".mxd") Then
                    pMxdAssocations.Add(sKey.Trim(), oDictEnt.Value.ToString())
                End If
            Next
        Catch ex As Exception

        End Try

        Return pMxdAssocations

    End Function

    ''' <summary>
    ''' Remove all MXD-workflow associations
    ''' </summary>
    Public Sub RemoveMxdAssocations()

        For Each sKey As String In New ArrayList(Me.UserParams.RawParameters.Keys)

            If sKey.EndsWith(".mxd") Then
                UserParams.Remove(sKey)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Write the user parameters out to XML file
    ''' </summary>
    Public Sub WriteParams()

        Dim sUPText As String = ""
        Dim sErr As String = ""

        Try
            If Not (mpUserParams Is Nothing) Then
                sUPText = mpUserParams.WriteToXML(True)
            End If

        Catch ex As Exception
            sErr = My.Resources.sUserProfileWriteError
        End Try

        ' Empty text means nothing was serialised, so no file is touched. A serialisation error is
        ' still raised below.
        If (sUPText.Length > 0) Then
            Try
                If Not Directory.Exists(msFolder) Then
                    Directory.CreateDirectory(msFolder)
                End If
                TextFileIO.PutFileAsString(UserProfileFile, sUPText)
            Catch ex As Exception
                ' This message replaces any serialisation message and names the target path.
                sErr = String.Format(My.Resources.sUserProfileWriteError2, UserProfileFile) & ex.Message
            End Try
        End If

        If (sErr.Length > 0) Then
            Throw New ApplicationException(sErr)
        End If

    End Sub

End Class
