' Loads, holds, saves and resets the step-info styles of a session, and assigns their tree images
' to an image list. Initialize carries a custom style file forward from a previous user style
' folder if there is none yet, then reads the system folder before the custom folder and fills in
' any missing reserved styles. Styles enter through Add, which assigns image indices first and
' then raises StyleAdded. Removals and saves are recorded in the session lists RemovedStyles and
' SavedStyles, which ResetSessionStyleLists empties. The current folder is Shared, so it is common
' to every instance and holds whichever folder any instance read last.
Imports System.Collections
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Common.IO
Imports Esri.Dorvito.Common.Logging
Imports Esri.Dorvito.Windows

Partial Public Class StyleManager

#Region "vars"

    ''' <summary>
    ''' Master list of loaded styles; every read, add, remove, save and reset works on this list,
    ''' and a non-zero Count marks the manager as initialized.
    ''' </summary>
    Private mpStyles As New StepInfoStyleList
    ''' <summary>
    ''' Shared by all instances; ReadStylesInternal overwrites it with each folder it reads, and
    ''' StepInfoStyleFolder falls back to configuration when it is empty.
    ''' </summary>
    Private Shared msCurrentFolder As String = ""
    ''' <summary>
    ''' Read from configuration once, when the type is first initialized; later configuration
    ''' changes are not picked up.
    ''' </summary>
    Private Shared msSystemStylePath As String = StyleManagerConfig.Instance.StepInfoStyleFolder
    ''' <summary>
    ''' Receives every style image; a style's image indices are positions in this list.
    ''' </summary>
    Private mpImageList As ImageList

#End Region

#Region "default style name constants"

    ''' <summary>
    ''' Names of the reserved styles; these are also the entries of msDefaultStyles.
    ''' </summary>
    Public Const RootStyleName As String = "Root"
    Public Const ParentStyleName As String = "Parent"
    Public Const TaskStyleName As String = "Task"
    Public Const HelpStyleName As String = "Help"
    Public Const MandatoryStyleName As String = "Mandatory"
    Public Const WarningStyleName As String = "Warning"
    Public Const InformationStyleName As String = "Information"

#End Region

#Region "style file extensions"

    ''' <summary>
    ''' Extension used both to find style files in a folder (*.TMStyle) and to build the reserved
    ''' and custom file names.
    ''' </summary>
    Public Shared TaskManagerStyleExt As String = "TMStyle"
    Private Shared sReservedStyleFile As String = "Default." & TaskManagerStyleExt
    Private Shared sCustomStyleFile As String = "Custom." & TaskManagerStyleExt

#End Region

#Region "style arraylist of steps to save"
    ''' <summary>
    ''' Styles saved this session; OnStyleSaved adds to it and ResetSessionStyleLists empties it.
    ''' </summary>
    Private mpSavedStyles As StepInfoStyleList
    ''' <summary>
    ''' Styles removed this session; OnStyleRemoved adds to it, including the removals done by an
    ''' overwriting Add.
    ''' </summary>
    Private mpRemovedStyles As StepInfoStyleList
#End Region

#Region "default style array"
    ''' <summary>
    ''' Order matters only to CreateDefaultStyles, which adds any missing reserved style in this
    ''' order.
    ''' </summary>
    Public Shared ReadOnly msDefaultStyles() As String = {RootStyleName, _
                                                          ParentStyleName, _
                                                          TaskStyleName, _
                                                          HelpStyleName, _
                                                          MandatoryStyleName, _
                                                          WarningStyleName, _
                                                          InformationStyleName}

    ''' <summary>
    ''' Ignores case and surrounding spaces, so " help " matches Help.
    ''' </summary>
    Public Shared Function IsReservedStyleName(ByVal sStyleName As String) As Boolean
        Dim listReservedStyleNames As New ArrayList(msDefaultStyles)
        For Each sReserved As String In listReservedStyleNames
            If sReserved.Trim.ToLower.CompareTo(sStyleName.Trim.ToLower) = 0 Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Covers only Root, Parent and Task, the three styles of the tree itself, not the other
    ''' reserved names.
    ''' </summary>
    Public Shared Function IsTATreeStyleName(ByVal sStyleName As String) As Boolean
        If sStyleName.Trim.ToLower.CompareTo(RootStyleName.ToLower) = 0 Then Return True
        If sStyleName.Trim.ToLower.CompareTo(ParentStyleName.ToLower) = 0 Then Return True
        If sStyleName.Trim.ToLower.CompareTo(TaskStyleName.ToLower) = 0 Then Return True
        Return False
    End Function
#End Region

#Region "style file directories"

    ''' <summary>
    ''' Collapses doubled backslashes and drops one trailing backslash, so a configured
    ''' "C:\\Styles\\" becomes "C:\Styles", ready to be joined into the comma list in Initialize.
    ''' </summary>
    Public Shared Function SystemStylePath() As String
        Dim s As String = msSystemStylePath.Replace("\\", "\")
        If s.EndsWith("\") Then Return s.Substring(0, s.Length - 1)
        Return s
    End Function

    Public Shared ReadOnly Property CustomStylePath() As String
        Get
            ' Per-user folder, as opposed to the system folder returned by SystemStylePath.
            Return TAMCommon.CurrentUserStylePath
        End Get
    End Property

    Public Shared ReadOnly Property ReservedStyleFile() As String
        Get
            ' A separator is ensured before the file name is appended, and doubled backslashes
            ' from the configured path are then collapsed.
            Return (FileName.EnsureHasTrailingSeparator(msSystemStylePath) & sReservedStyleFile).Replace("\\", "\")
        End Get
    End Property

    Public Shared ReadOnly Property CustomStyleFile() As String
        Get
            ' Joined with a single backslash; the path from CurrentUserStylePath is used as it is.
            Return CustomStylePath & "\" & sCustomStyleFile
        End Get
    End Property

    ''' <summary>
    ''' Compares full paths as strings, ignoring case only, so an equivalent path written
    ''' differently does not match.
    ''' </summary>
    Public Shared Function IsTAStyleFile(ByVal sStyleFile As String) As Boolean
        If sStyleFile.ToLower.CompareTo(StyleManager.ReservedStyleFile.ToLower) = 0 Then Return True
        If sStyleFile.ToLower.CompareTo(StyleManager.CustomStyleFile.ToLower) = 0 Then Return True
        Return False
    End Function

#End Region

#Region "create a new stylemanager object"

    ''' <summary>
    ''' Uses an image list of its own, so the image indices refer to a list nobody else holds unless
    ''' they read the ImageList property.
    ''' </summary>
    Public Sub New()
        mpImageList = New ImageList()
        ResetSessionStyleLists()
    End Sub

    ''' <summary>
    ''' Shares the caller's image list, so the style image indices can be used directly by the
    ''' control that owns that list.
    ''' </summary>
    Public Sub New(ByVal pImageList As System.Windows.Forms.ImageList)
        mpImageList = pImageList
        ' Creates the session lists up front, because OnStyleRemoved and OnStyleSaved add to them
        ' without a null check.
        ResetSessionStyleLists()
    End Sub


#End Region

#Region "initialize the style manager and associated list of styles for this session"

    Public Sub Initialize(ByVal bCreateDefaultStyles As Boolean)
        ' The list is empty only before the first load, so a second call changes nothing.
        If mpStyles.Count > 0 Then
            'just returning because we have initialized - no need to do it again
            Log("Initialize - already called. Exiting.")
            Return
        End If

        Dim bCopyFailed As Boolean = False
        ' The custom style file is missing: take the first Custom.TMStyle found in the previous
        ' user style paths, creating the current folder first.
        If Not File.Exists(CustomStyleFile) Then
            'copy any existing custom style file
            For Each sPrev As String In TAMCommon.PreviousTAMs_CurrentUserStylePath
                Try
                    Dim sFilePrev As String = sPrev & "\" & sCustomStyleFile
                    If File.Exists(sFilePrev) Then
                        If Not Directory.Exists(TAMCommon.CurrentUserStylePath) Then Directory.CreateDirectory(TAMCommon.CurrentUserStylePath)
                        File.Copy(sFilePrev, CustomStyleFile)
                        Exit For
                    End If
                Catch ex As Exception
                    LogException("Exception copying custom style file from '" & sPrev & "': ", ex)
                    ' An exception for one path does not stop the loop, so a later path may still
                    ' be copied; the flag only prevents the empty file below from being written.
                    bCopyFailed = True
                End Try
            Next
        End If

        ' mpStyles is still empty at this point because of the early return, so the file is
        ' created from an empty list.
        If Not bCopyFailed AndAlso Not File.Exists(CustomStyleFile) Then
            'create an empty custom style file
            ReadWriteStepInfoStyle.SaveCustomStylesToFile(mpStyles)
        End If

        Log("System style folder : " & SystemStylePath)
        Log("Custom style folder : " & CustomStylePath)

        ' The system folder is read before the custom folder and append is on; because duplicate
        ' names are skipped, a system style wins over a custom style with the same name.
        ReadStyles(SystemStylePath() & "," & CustomStylePath, True, False)
        ' Adds only the reserved names that neither folder supplied.
        If bCreateDefaultStyles Then CreateDefaultStyles()
        ' Loading can remove styles and record them, so the tracking lists are emptied to start
        ' the session clean.
        ResetSessionStyleLists()
    End Sub

    '' "prepare" this style manager for a new task, plan, or session
    Public Sub ResetSessionStyleLists()
        'save
        If mpSavedStyles Is Nothing Then mpSavedStyles = New StepInfoStyleList
        ' Clear is still needed when the list already exists, so repeated resets reuse the same
        ' objects.
        mpSavedStyles.Clear()

        'reset
        If mpRemovedStyles Is Nothing Then mpRemovedStyles = New StepInfoStyleList
        mpRemovedStyles.Clear()

    End Sub

    Public Sub ClearAll()
        ' Empties the list without raising StyleRemoved and without recording anything in
        ' RemovedStyles.
        mpStyles.Clear()
    End Sub

#End Region

#Region "read styles"
    ''' <summary>
    ''' Accepts one folder or a comma-separated list, for example "C:\Sys,C:\User", and reads each
    ''' in order; StylesLoaded is raised once at the end, and the return value is the total number
    ''' of styles, not the number read.
    ''' </summary>
    Public Overridable Function ReadStyles(ByVal sStyleFolder As String, ByVal bAppend As Boolean, ByVal bDisplayMsg As Boolean) As Integer

        ' The split is used only when a comma appears after the first character.
        If sStyleFolder.IndexOf(",".ToCharArray) > 0 Then
            Dim sFolder As String
            Dim arrFolders As String() = sStyleFolder.Split(",".ToCharArray)
            For x As Integer = 0 To arrFolders.Length - 1
                sFolder = arrFolders(x)
                ReadStylesInternal(sFolder, bAppend, bDisplayMsg)
            Next
        Else
            ReadStylesInternal(sStyleFolder, bAppend, bDisplayMsg)
        End If

        OnStylesLoaded(EventArgs.Empty)
        Return mpStyles.Count
    End Function

    ''' <summary>
    ''' Reads every *.TMStyle file in a single folder into mpStyles, keeping the style already
    ''' loaded whenever a name repeats.
    ''' </summary>
    Private Sub ReadStylesInternal(ByVal sStyleFolder As String, ByVal bAppend As Boolean, ByVal bDisplayMsg As Boolean)
        ' A missing folder is only logged, so one bad entry in the comma list does not stop the
        ' others.
        If Not Directory.Exists(sStyleFolder) Then
            Log("Warning: the folder '" & sStyleFolder & "' does not exist.")
            Return
        End If

        '' set the current folder
        msCurrentFolder = FileName.EnsureHasTrailingSeparator(sStyleFolder)

        '' extract the list of relevant files from the folder 
        Dim dir As New DirectoryInfo(sStyleFolder)
        ' Replacing the list happens only when the folder actually holds style files, so an empty
        ' folder leaves the current styles in place.
        If Not bAppend Then
            If dir.GetFiles("*." & TaskManagerStyleExt).GetLength(0) > 0 Then
                ClearAll()
            End If
        End If

        'read the style files
        Dim bStyleAlreadyInList As Boolean = False
        ' A file that fails to parse is logged and skipped; the styles it yielded before the
        ' failure stay in the list.
        For Each f As FileInfo In dir.GetFiles("*." & TaskManagerStyleExt)
            Dim fs As System.IO.FileStream = f.OpenRead
            Try
                Dim listStyles As IList = ReadWriteStepInfoStyle.ReadStylesFromStream(fs)
                For Each pStyle As StepInfoStyle In listStyles
                    ' First loaded wins: the duplicate is dropped and only flagged, so a single
                    ' message can be shown after all files are read.
                    If StyleExists(pStyle.Name) Then
                        bStyleAlreadyInList = True
                    Else
                        ' The source file is recorded before the add, so a later SaveStyle writes
                        ' the style back to the same file.
                        pStyle.SetFileName(f.FullName)
                        Me.Add(pStyle)
                    End If
                Next
            Catch ex As Exception
                LogException("Exception reading >>'" & f.Name & "'<<. May not be a style file: " & vbCrLf, ex)
            End Try
            ' Placed after the Try block, so the stream is closed whether or not parsing failed.
            If Not fs Is Nothing Then fs.Close()
        Next

        ''tell the users if there is an issue reading a style from a file
        If bStyleAlreadyInList And bDisplayMsg Then
            ' Shown once per folder, however many duplicates there were.
            MsgBox(My.Resources.sStyleLoadError, MsgBoxStyle.Information, My.Resources.sStyleLoadErrorCaption)
        End If
    End Sub

    ''' <summary>
    ''' Comma-separated form of ReadStyleFile, with messages always on; the Boolean from each file
    ''' is ignored and the total style count is returned.
    ''' </summary>
    Public Function ReadStyleFiles(ByVal sFileName As String, ByVal bOverwrite As Boolean) As Integer
        If sFileName.IndexOf(",".ToCharArray) > 0 Then
            Dim sFile As String
            Dim arrFiles As String() = sFileName.Split(",".ToCharArray)
            For x As Integer = 0 To arrFiles.Length - 1
                sFile = arrFiles(x)
                ReadStyleFile(sFile, bOverwrite, True)
            Next
        Else
            ReadStyleFile(sFileName, bOverwrite, True)
        End If

        Me.OnStylesLoaded(EventArgs.Empty)

        '' return count
        Return mpStyles.Count
    End Function

    ''' <summary>
    ''' Returns False for a missing file, a Nothing result or an exception, and True once every
    ''' style in the file has been processed, even if some were skipped as duplicates.
    ''' </summary>
    Public Function ReadStyleFile(ByVal sFileName As String, ByVal bOverwrite As Boolean, ByVal bShowMsg As Boolean) As Boolean
        If Not File.Exists(sFileName) Then
            Log("Warning: the file '" & sFileName & "' does not exist.")
            Return False
        End If

        Dim bRet As Boolean
        Try
            Dim listStyles As IList = ReadWriteStepInfoStyle.ReadStylesFromFile(sFileName)
            If listStyles Is Nothing Then
                Log("Exception reading >>'" & sFileName & "'<<. May not be a style file")
                Return False
            End If

            For Each pStyle As StepInfoStyle In listStyles
                ' Set even on styles that are then skipped as duplicates.
                pStyle.SetFileName(sFileName)
                Dim bAdd As Boolean = True
                ' When overwriting, every style is added with replace; otherwise a name already
                ' present is skipped and a message is shown for each one.
                If Not bOverwrite Then
                    If StyleExists(pStyle.Name) Then
                        bAdd = False
                        If bShowMsg Then MsgBox(My.Resources.sStyleLoadNameError & vbCrLf & vbCrLf & _
                                                My.Resources.sStyleLoadingError, _
                                                MsgBoxStyle.Information, _
                                                My.Resources.sStyleLoadErrorCaption)
                    Else
                        bAdd = True
                    End If
                End If

                ' Replace mode in Add removes an existing style of the same name and raises
                ' StyleRemoved, so that style is recorded in RemovedStyles.
                If bAdd Then Me.Add(pStyle, True)
            Next
            bRet = True
        Catch ex As Exception
            LogException("Exception reading >>'" & sFileName & "'<<. May not be a style file: " & vbCrLf, ex)
            bRet = False
        End Try

        Return bRet
    End Function

#End Region

    ''' <summary>
    ''' Writes one style to its own file, or to the reserved or custom file if it has never been
    ''' saved, and returns whether the write succeeded.
    ''' </summary>
    Public Function SaveStyle(ByVal pStepInfoStyle As StepInfoStyle, _
                              ByVal bSaveAs As Boolean) As Boolean
        If pStepInfoStyle Is Nothing Then Return False

        Dim bSavedOK As Boolean = False
        Dim sFileNameToSave As String = pStepInfoStyle.FileName
        ' An empty FileName means the style was never loaded or saved; reserved styles go to
        ' Default.TMStyle in the system folder and all others to Custom.TMStyle in the user
        ' folder.
        If sFileNameToSave.Length = 0 Then
            If pStepInfoStyle.Reserved Then
                '' save reserved styles to the reserved style file
                sFileNameToSave = StyleManager.ReservedStyleFile
            Else
                '' save custom styles to the custom style file
                sFileNameToSave = StyleManager.CustomStyleFile
            End If
            bSaveAs = True

        End If
        ' If WriteStyleToFile returns False, the result is False with no message; only an
        ' exception is logged and shown to the user.
        Try
            '' save the custom styles to the custom style file
            If ReadWriteStepInfoStyle.WriteStyleToFile(pStepInfoStyle, sFileNameToSave) Then
                pStepInfoStyle.IsDirty = False
                ' Records the target file, so a style saved for the first time is later written
                ' back to the same file.
                pStepInfoStyle.SetFileName(sFileNameToSave)
                ' Gives image indices to any images added since the style was loaded.
                UpdateStyleImageIndeces(pStepInfoStyle)
                ' OnStyleSaved also records the style in SavedStyles.
                Me.OnStyleSaved(New StepInfoStyleEventArgs(pStepInfoStyle))
                bSavedOK = True
            End If
        Catch ex As Exception
            LogException("Exception saving StepInfoStyle to '" & sFileNameToSave & "': ", ex)
            MsgBox(String.Format(My.Resources.sStyleFileSaveError, _
                                 sFileNameToSave) & _
                    vbCrLf & vbCrLf & ex.Message, _
                    MsgBoxStyle.Exclamation, _
                    My.Resources.sSaveStyleCaption)
        End Try
        Return bSavedOK
    End Function

    ''' <summary>
    ''' Does no reset itself; handlers of StyleReset restore the style. False marks a style with no
    ''' file that is not reserved, which callers remove instead.
    ''' </summary>
    Public Function ResetStyle(ByVal pStepInfoStyle As StepInfoStyle) As Boolean

        If pStepInfoStyle.Reserved Or pStepInfoStyle.FileName.Length > 0 Then
            '' reset the style if it has been saved to a file previously
            '' or is a reserved style
            Me.OnStyleReset(New StepInfoStyleEventArgs(pStepInfoStyle))
            Return True
        Else
            Return False
        End If

    End Function
    ''' <summary>
    ''' Saves, or with the user's choice discards, every dirty style; returns True when nothing is
    ''' dirty, False when the prompt is cancelled or any save fails or is skipped.
    ''' </summary>
    Public Function SaveAllStyles(ByVal bPrompt As Boolean) As Boolean
        Dim bSaveChanges As Boolean = True
        If Me.StylesAreDirty() Then
            If bPrompt Then
                Select Case MsgBox(My.Resources.sStyleFileSaveChanges, _
                        MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, _
                        My.Resources.sStyleFileSaveChangesCaption)
                    Case MsgBoxResult.Cancel : Return False
                    Case MsgBoxResult.No : bSaveChanges = False
                End Select
            End If
        Else
            Return True
        End If

        Dim bSaveOK As Boolean = True
        Dim bSkipNewStyle As Boolean = False
        Dim pStyle As StepInfoStyle
        Dim listToRemove As New Collection
        ' Styles to drop are collected first and removed after the loop, because removing inside
        ' For Each would change the list being enumerated.
        For Each pStyle In mpStyles
            '' save all styles if necessary
            If pStyle.IsDirty Then
                If bSaveChanges Then
                    ' A style still named "new style" (in any case) is never saved; the user is
                    ' told once after the loop.
                    If pStyle.Name.ToLower.CompareTo("new style") = 0 Then
                        bSkipNewStyle = True
                    Else
                        If Me.SaveStyle(pStyle, False) = False Then
                            bSaveOK = False
                        End If
                    End If
                Else
                    'reset this style and remove from the StepInfoStyleList
                    'mpStyles
                    If Me.ResetStyle(pStyle) = False Then
                        listToRemove.Add(pStyle)
                    End If
                End If
            End If
        Next
        ' A VB Collection is indexed from 1.
        For i As Integer = 1 To listToRemove.Count
            pStyle = listToRemove(i)
            Try
                mpStyles.Remove(pStyle)
                ' Raised per style, so the style is also recorded in RemovedStyles.
                OnStyleRemoved(New StepInfoStyleEventArgs(pStyle))
            Catch
                ' A failed removal is logged, and the rest of the list is still processed.
                Log("error removing style " & pStyle.Name)
            End Try
        Next
        '' tell the user why the New Style wasn't saved
        If bSkipNewStyle Then
            bSaveOK = False
            MsgBox(My.Resources.sStylesNotSaved, MsgBoxStyle.Information, My.Resources.sSaveStyleCaption)
        End If

        Return bSaveOK
    End Function

    ''' <summary>
    ''' Discards changes to every dirty style without prompting, using the same reset-or-remove rule
    ''' as SaveAllStyles.
    ''' </summary>
    Public Function DoStyleResetForAll() As Boolean
        Dim bResetOK As Boolean = True
        Dim pStyle As StepInfoStyle
        Dim listToRemove As New Collection
        For Each pStyle In mpStyles
            If pStyle.IsDirty Then
                If Not Me.ResetStyle(pStyle) Then
                    '' if style has no file, then just remove it from 
                    '' the style list
                    listToRemove.Add(pStyle)
                End If
            End If
        Next
        For i As Integer = 1 To listToRemove.Count
            pStyle = listToRemove(i)
            Try
                mpStyles.Remove(pStyle)
                OnStyleRemoved(New StepInfoStyleEventArgs(pStyle))
            Catch
                Log("error removing style " & pStyle.Name)
            End Try
        Next
        Return bResetOK
    End Function
    ''' <summary>
    ''' Stops at the first dirty style; an empty list counts as clean.
    ''' </summary>
    Public Function StylesAreDirty() As Boolean
        For Each pStyle As StepInfoStyle In mpStyles
            If pStyle.IsDirty Then Return True
        Next
        Return False
    End Function


#Region "access to special styles"

    ''' <summary>
    ''' Each reserved-style property goes through DefaultStyle, so the style is created on first
    ''' access if it is missing.
    ''' </summary>
    Public ReadOnly Property RootStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(RootStyleName)
        End Get
    End Property

    Public ReadOnly Property ParentStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(ParentStyleName)
        End Get
    End Property

    Public ReadOnly Property TaskStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(TaskStyleName)
        End Get
    End Property

    Public ReadOnly Property HelpStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(HelpStyleName)
        End Get
    End Property

    Public ReadOnly Property MandatoryStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(MandatoryStyleName)
        End Get
    End Property

    Public ReadOnly Property WarningStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(WarningStyleName)
        End Get
    End Property

    Public ReadOnly Property InformationStyle() As StepInfoStyle
        Get
            Return Me.DefaultStyle(InformationStyleName)
        End Get
    End Property

#Region "access by name"

    ''' <summary>
    ''' Default property, so manager("Task") works; a missing name first triggers creation of all
    ''' missing reserved styles, and a name that is not reserved still returns Nothing.
    ''' </summary>
    Default Public ReadOnly Property DefaultStyle(ByVal sName As String) As StepInfoStyle
        Get
            Dim pStyle As StepInfoStyle = Me.FindStyle(sName)
            If pStyle Is Nothing Then
                '' Create the default styles if they don't yet exist
                CreateDefaultStyles()
                pStyle = Me.FindStyle(sName)
            End If
            Return pStyle
        End Get
    End Property

    Public Function FindStyle(ByVal sStyleName As String) As StepInfoStyle
        Return mpStyles.FindStyle(sStyleName)
    End Function

    Public Function StyleExists(ByVal sStyleName As String) As Boolean
        ' Lookup is by name, not by object, which is how the loaders detect duplicate names.
        Return mpStyles.Contains(sStyleName)
    End Function

#End Region


#End Region

#Region "adding and removing from the style list"

    ''' <summary>
    ''' Images are indexed before the style joins the list, so StyleAdded handlers already see valid
    ''' image indices; no duplicate check is made.
    ''' </summary>
    Public Sub Add(ByVal pStepInfoStyle As StepInfoStyle)
        UpdateStyleImageIndeces(pStepInfoStyle)
        mpStyles.Add(pStepInfoStyle)
        Me.OnStyleAdded(New StepInfoStyleEventArgs(pStepInfoStyle))
    End Sub

    Public Sub Add(ByVal pStepInfoStyle As StepInfoStyle, _
                   ByVal bOverWrite As Boolean)

        ' An existing style of the same name is replaced when bOverWrite is set and otherwise left
        ' alone; in that case the new style is dropped with no event.
        Dim pExistingStyle As StepInfoStyle = Me.FindStyle(pStepInfoStyle.Name)
        If Not pExistingStyle Is Nothing Then
            If bOverWrite Then
                mpStyles.Remove(pExistingStyle)
                Me.OnStyleRemoved(New StepInfoStyleEventArgs(pExistingStyle))
            Else
                Exit Sub
            End If
        End If
        Me.Add(pStepInfoStyle)

    End Sub

    Public Sub Remove(ByVal sStyleName As String)
        ' An unknown name yields Nothing, which the other overload ignores.
        Dim pS As StepInfoStyle = Me.FindStyle(sStyleName)
        Me.Remove(pS)
    End Sub

    Public Sub Remove(ByVal pStepInfoStyleExisting As StepInfoStyle)
        If Not pStepInfoStyleExisting Is Nothing Then
            mpStyles.Remove(pStepInfoStyleExisting)
            Me.OnStyleRemoved(New StepInfoStyleEventArgs(pStepInfoStyleExisting))
        End If
    End Sub

#End Region

#Region "handle the image list and indeces"

    ''' <summary>
    ''' An index of -1 means not yet assigned; each slot is filled only once, so calling this again
    ''' adds no images for slots already set.
    ''' </summary>
    Public Sub UpdateStyleImageIndeces(ByVal pStepInfoStyle As StepInfoStyle)
        ' The plain default image goes first, because the open and selected variants pass
        ' ImageIndex as their fallback.
        If pStepInfoStyle.ImageIndex = -1 And Not pStepInfoStyle.DefaultImage Is Nothing Then
            pStepInfoStyle.ImageIndex = AddImageToImageList(pStepInfoStyle.DefaultImage, -1)
        End If
        If pStepInfoStyle.OpenImageIndex = -1 And Not pStepInfoStyle.OpenImage Is Nothing Then
            pStepInfoStyle.OpenImageIndex = AddImageToImageList(pStepInfoStyle.OpenImage, pStepInfoStyle.ImageIndex)
        End If
        If pStepInfoStyle.SelectedImageIndex = -1 And Not pStepInfoStyle.SelectedImage Is Nothing Then
            pStepInfoStyle.SelectedImageIndex = AddImageToImageList(pStepInfoStyle.SelectedImage, pStepInfoStyle.ImageIndex)
        End If

        ' Executed and invalid-evaluated states use greyscale copies of the same three images;
        ' each slot makes its own call to add an image, so a style with only a DefaultImage fills
        ' ImageIndex, ExecutedImageIndex and InvalidEvaluatedImageIndex and leaves the open and
        ' selected slots at -1.
        If pStepInfoStyle.ExecutedImageIndex = -1 And Not pStepInfoStyle.DefaultImage Is Nothing Then
            pStepInfoStyle.ExecutedImageIndex = AddImageToImageList(ImageUtils.Convert2Greyscale(pStepInfoStyle.DefaultImage), -1)
        End If
        If pStepInfoStyle.ExecutedOpenImageIndex = -1 And Not pStepInfoStyle.OpenImage Is Nothing Then
            pStepInfoStyle.ExecutedOpenImageIndex = AddImageToImageList(ImageUtils.Convert2Greyscale(pStepInfoStyle.OpenImage), pStepInfoStyle.ImageIndex)
        End If
        If pStepInfoStyle.ExecutedSelectedImageIndex = -1 And Not pStepInfoStyle.SelectedImage Is Nothing Then
            pStepInfoStyle.ExecutedSelectedImageIndex = AddImageToImageList(ImageUtils.Convert2Greyscale(pStepInfoStyle.SelectedImage), pStepInfoStyle.ImageIndex)
        End If

        If pStepInfoStyle.InvalidEvaluatedImageIndex = -1 And Not pStepInfoStyle.DefaultImage Is Nothing Then
            pStepInfoStyle.InvalidEvaluatedImageIndex = AddImageToImageList(ImageUtils.Convert2Greyscale(pStepInfoStyle.DefaultImage), -1)
        End If
        If pStepInfoStyle.InvalidEvaluatedOpenImageIndex = -1 And Not pStepInfoStyle.OpenImage Is Nothing Then
            pStepInfoStyle.InvalidEvaluatedOpenImageIndex = AddImageToImageList(ImageUtils.Convert2Greyscale(pStepInfoStyle.OpenImage), pStepInfoStyle.ImageIndex)
        End If
        If pStepInfoStyle.InvalidEvaluatedSelectedImageIndex = -1 And Not pStepInfoStyle.SelectedImage Is Nothing Then
            pStepInfoStyle.InvalidEvaluatedSelectedImageIndex = AddImageToImageList(ImageUtils.Convert2Greyscale(pStepInfoStyle.SelectedImage), pStepInfoStyle.ImageIndex)
        End If

    End Sub

    ''' <summary>
    ''' Useful after the image list has changed; StylesUpdated is raised once after all styles are
    ''' processed.
    ''' </summary>
    Public Sub UpdateAllStyleImageIndeces()
        For Each pStepInfoStyle As StepInfoStyle In mpStyles
            Me.UpdateStyleImageIndeces(pStepInfoStyle)
        Next
        Me.OnStylesUpdated(EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Returns the given fallback index when there is no image; otherwise returns the position
    ''' ImageListUtilities gives the image in this manager's list.
    ''' </summary>
    Private Function AddImageToImageList(ByVal img As Image, ByVal DefaultIndex As Integer) As Integer
        If img Is Nothing Then
            Return DefaultIndex
        Else
            Return ImageListUtilities.AddImageToList(mpImageList, img)
        End If
    End Function

#End Region

#Region "properties"

    ''' <summary>
    ''' Returns the last folder read by any instance; if none, the configured folder, and if that is
    ''' empty too, the application startup path, always with a trailing separator.
    ''' </summary>
    Public Shared Property StepInfoStyleFolder() As String
        Get
            If msCurrentFolder.Length = 0 Then
                msCurrentFolder = StyleManagerConfig.Instance.StepInfoStyleFolder
                If msCurrentFolder.Length = 0 Then msCurrentFolder = Application.StartupPath
            End If
            msCurrentFolder = FileName.EnsureHasTrailingSeparator(msCurrentFolder)
            Return msCurrentFolder
        End Get
        Set(ByVal value As String)
            msCurrentFolder = FileName.EnsureHasTrailingSeparator(value)
        End Set
    End Property

    Public ReadOnly Property ImageList() As ImageList
        Get
            Return mpImageList
        End Get
    End Property

    ''' <summary>
    ''' Returns mpStyles itself, so changes made through it bypass the Add and Remove events.
    ''' </summary>
    Public ReadOnly Property StepInfoStyles() As IList
        Get
            Return mpStyles
        End Get
    End Property

    Public ReadOnly Property SavedStyles() As StepInfoStyleList
        Get
            Return mpSavedStyles
        End Get
    End Property

    Public ReadOnly Property RemovedStyles() As StepInfoStyleList
        Get
            Return mpRemovedStyles
        End Get
    End Property

#End Region

#Region "events"

    Public Event StyleAdded(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs)
    Public Event StyleRemoved(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs)
    Public Event StylesLoaded(ByVal sender As Object, ByVal e As EventArgs)
    Public Event StylesUpdated(ByVal sender As Object, ByVal e As EventArgs)
    Public Event StyleReset(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs)
    Public Event StyleSaved(ByVal sender As Object, ByVal e As StepInfoStyleEventArgs)

    ''' <summary>
    ''' The raise helpers are Protected, so a subclass raises events through them.
    ''' </summary>
    Protected Sub OnStyleAdded(ByVal e As StepInfoStyleEventArgs)
        RaiseEvent StyleAdded(Me, e)
    End Sub

    Protected Sub OnStyleRemoved(ByVal e As StepInfoStyleEventArgs)
        ' Recorded before the event is raised, so handlers already find the style in
        ' RemovedStyles.
        mpRemovedStyles.Add(e.StepInfoStyle)
        RaiseEvent StyleRemoved(Me, e)
    End Sub

    Protected Sub OnStylesLoaded(ByVal e As EventArgs)
        RaiseEvent StylesLoaded(Me, e)
    End Sub

    Protected Sub OnStylesUpdated(ByVal e As EventArgs)
        RaiseEvent StylesUpdated(Me, e)
    End Sub

    Protected Sub OnStyleReset(ByVal e As StepInfoStyleEventArgs)
        RaiseEvent StyleReset(Me, e)
    End Sub

    Protected Sub OnStyleSaved(ByVal e As StepInfoStyleEventArgs)
        ' Recorded before raising, as in OnStyleRemoved.
        mpSavedStyles.Add(e.StepInfoStyle)
        RaiseEvent StyleSaved(Me, e)
    End Sub

#End Region

#Region "create default styles"

    ''' <summary>
    ''' Adds each reserved name that is missing as a new reserved StepInfoStyle through Add, which
    ''' indexes its images and raises StyleAdded.
    ''' </summary>
    Private Sub CreateDefaultStyles()
        Dim listReservedStyleNames As New ArrayList(msDefaultStyles)
        For Each sReserved As String In listReservedStyleNames
            If Not mpStyles.Contains(sReserved) Then
                Me.Add(New StepInfoStyle(sReserved, True))
                Log("Created default style '" & sReserved & "'")
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' All logging in this class goes to the default logger of NewLogger.
    ''' </summary>
    Protected Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub
    Protected Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
