Imports System.IO
Imports System.Runtime.Serialization.Formatters
Imports System.Runtime.Serialization.Formatters.Soap

Imports Esri.Dorvito.Common.Logging

Public Class ReadWriteStepInfoStyle
  Public Shared ReadOnly TMSTYLEFILEFILTER As String = "TM Style files (*.TMStyle)|*.TMStyle|All files (*.*)|*.*"

#Region "Public Methods"

  Public Shared Function MakeStyle(ByVal sStyleName As String, _
                                    ByVal bCheckIsReservedName As Boolean) As StepInfoStyle
    Dim bIsReservedName As Boolean = False
    If (bCheckIsReservedName = True) Then
      bIsReservedName = StyleManager.IsReservedStyleName(sStyleName)
    End If
    Return New StepInfoStyle(sStyleName, bIsReservedName)
  End Function
  ''' <summary>
  '''   Get a new instance of a StepInfoStyle with images for all (no 
  '''   defaults used).
  ''' </summary>
  ''' <param name="sStyleName">
  '''   The name to give the StepInfoStyle.
  ''' </param>
  ''' <param name="bCheckIsReservedName">
  '''   Indicates whether the StyleManager should test the name for use as a Reserved Name
  ''' </param>
  ''' <param name="DefaultImage">
  '''   The Default image to use.
  ''' </param>
  ''' <param name="OpenImage">
  '''   The Open image to use.
  ''' </param>
  ''' <param name="SelectedImage">
  '''   The Selected image to use.
  ''' </param>
  ''' <returns>
  '''   The new, modified style or Nothing.
  ''' </returns>
  Public Shared Function MakeStyle(ByVal sStyleName As String, _
                                    ByVal bCheckIsReservedName As Boolean, _
                                    ByVal DefaultImage As Image, _
                                    ByVal OpenImage As Image, _
                                    ByVal SelectedImage As Image) _
                           As StepInfoStyle

    Dim pStyle As StepInfoStyle = MakeStyle(sStyleName, bCheckIsReservedName)
    If Not (pStyle Is Nothing) Then
      If Not (DefaultImage Is Nothing) Then
        pStyle.DefaultImage = DefaultImage
      End If
      If Not (OpenImage Is Nothing) Then
        pStyle.OpenImage = OpenImage
      End If
      If Not (SelectedImage Is Nothing) Then
        pStyle.SelectedImage = SelectedImage
      End If
    End If
    pStyle.IsDirty = False
    Return pStyle
  End Function

  Public Shared Function ReadStylesFromFolder(ByVal sStyleFolder As String) As IList
    If sStyleFolder.IndexOf(",".ToCharArray()) > 0 Then
      Dim slResults As New StepInfoStyleList

      Dim sFolders As String() = sStyleFolder.Split(",".ToCharArray())
      For i As Integer = 0 To sFolders.Length - 1
        Dim sl As StepInfoStyleList = ReadStylesFromFolder(sFolders(i))
        For Each s As StepInfoStyle In sl
          If Not (slResults.Contains(s.Name)) Then
            slResults.Add(s)
          End If
        Next
      Next
      Return slResults
    Else
      Dim slResults As New StepInfoStyleList
      If Not Directory.Exists(sStyleFolder) Then
        Log("Warning: the folder '" & sStyleFolder & "' does not exist.")
        Return slResults
      Else
        Dim pDirInfo As New DirectoryInfo(sStyleFolder)
        Dim fiStyleFiles As FileInfo()
        fiStyleFiles = pDirInfo.GetFiles("*.*")
        For Each fiStyleFile As FileInfo In fiStyleFiles
          Dim bIsStyleFile As Boolean = False
          If (fiStyleFile.Extension.CompareTo("." & StyleManager.TaskManagerStyleExt) = 0) Then
            bIsStyleFile = True
          ElseIf (fiStyleFile.Extension.CompareTo(".xml") = 0) Then
            bIsStyleFile = IsOldStyleFile(fiStyleFile.FullName)
          End If
          If (bIsStyleFile) Then
            Dim sl As IList
            sl = ReadStylesFromFile(fiStyleFile.FullName)
            If Not (sl Is Nothing) Then
              For Each s As StepInfoStyle In sl
                If Not (slResults.Contains(s.Name)) Then
                  slResults.Add(s)
                End If
              Next
            End If
          End If
        Next
        Return slResults
      End If
    End If
  End Function

  Public Shared Function ReadStylesFromFile(ByVal sStyleFileName As String) As IList
    Dim fs As FileStream
    Try
      fs = New FileStream(sStyleFileName, FileMode.Open, FileAccess.Read, FileShare.Read)
    Catch ex As Exception
      LogException("Exception opening style file: '" & sStyleFileName & "': ", ex)
      Return Nothing
    End Try

    Dim sl As IList
    Try
      sl = ReadStylesFromStream(fs)
    Catch ex As Exception
      LogException("Exception reading '" & sStyleFileName & "'. May not be a style file: ", ex)
      sl = Nothing
    End Try

    If Not (fs Is Nothing) Then
      fs.Close()
      fs = Nothing
    End If

    Return sl
  End Function

  Public Shared Function ReadStylesFromStream( _
                    ByVal stm As Stream) As IList

    If stm.Length = 0 Then
      Return New StepInfoStyleList
    End If

    ' We are always reading an array of StepInfoStyles so, that's what should be here...
    Dim sf As New SoapFormatter
    sf.AssemblyFormat = FormatterAssemblyStyle.Simple
    sf.Binder = New StyleFileBinder

    Dim pStepInfoStyle As StepInfoStyle = Nothing

    Dim slResults As StepInfoStyleList = Nothing
    Dim fileException As Exception = Nothing
    Try
      Dim o As Object = sf.Deserialize(stm)

      Try
        slResults = o
      Catch ex As Exception
        slResults = Nothing
        fileException = ex
      End Try

      If slResults Is Nothing Then
        Try
          pStepInfoStyle = o
          pStepInfoStyle.SetDefaultFonts()
        Catch ex As Exception
          pStepInfoStyle = Nothing
          fileException = ex
        End Try
      End If
    Catch ex As Exception
      fileException = ex
    Finally
      sf = Nothing
    End Try

    If ((slResults Is Nothing) And (pStepInfoStyle Is Nothing)) Then
      Throw New ApplicationException(My.Resources.sStyleFileReadError & " ", _
                                     fileException)
    End If

    If slResults Is Nothing Then
      slResults = New StepInfoStyleList
      slResults.Add(pStepInfoStyle)
    End If

    For Each pStepInfoStyle In slResults
      If (StyleManager.IsReservedStyleName(pStepInfoStyle.Name) = True) Then
        pStepInfoStyle.SetStyleAsReserved()
      End If
      pStepInfoStyle.IsDirty = False
    Next

    Return slResults
  End Function

  ''' <summary>
  ''' Call when creating, copying, or saving a style. The caller is 
  ''' responsible for setting the FileName property of the style to the 
  ''' value returned from this function.
  ''' </summary>
  ''' <param name="pStepInfoStyle">The style to be saved.</param>
  ''' <returns>true if successful.</returns>
  Public Shared Function WriteStyleToFile(ByVal pStepInfoStyle As StepInfoStyle _
                                          ) As Boolean
    If (pStepInfoStyle Is Nothing) Then
      Return False
    End If
    'use the information in pStepInfoStyle object if anything about whether the style is reserved
    Dim sFileName As String = pStepInfoStyle.FileName
    If (sFileName Is Nothing) Then
      sFileName = ""
    End If
    Return WriteStyleToFile(pStepInfoStyle, sFileName)
  End Function


  ''' <summary>
  '''   This is the preferred function for saving and saving as, according to 
  '''   MS Dev recommendations.
  '''   The caller is responsible for setting the FileName property 
  '''   of the style to the new fully qualified value on return from 
  '''   this function.
  ''' </summary>
  ''' <param name="pStepInfoStyle">
  '''   The style to be saved.
  ''' </param>
  ''' <param name="sTargetFile">
  '''   The file to save the style into. If empty, then the StyleName 
  '''   is used to determine if the style is reserved or not, then use 
  '''   one of the default files
  ''' </param>
  ''' <returns>
  '''   True if success, else false.
  ''' </returns>
  Public Shared Function WriteStyleToFile( _
                    ByVal pStepInfoStyle As StepInfoStyle, _
                    ByVal sTargetFile As String) _
                           As Boolean
    Dim bResult As Boolean = False
    ' if no file is specified, use the defaults...
    If sTargetFile.Length = 0 Then
      If StyleManager.IsReservedStyleName(pStepInfoStyle.Name) = True Then
        pStepInfoStyle.SetStyleAsReserved()
        sTargetFile = StyleManager.ReservedStyleFile
      Else
        sTargetFile = StyleManager.CustomStyleFile
      End If
    End If

    Dim pStepInfoStyleList As StepInfoStyleList = Nothing
    Dim fs As FileStream = Nothing
    Dim sf As New SoapFormatter
    sf.AssemblyFormat = FormatterAssemblyStyle.Simple
    sf.Binder = New StyleFileBinder

    ' Since we want to be able to save into a file that already has styles 
    ' in it, we have to either deserialize the target file and add to it, 
    ' or serialize the style into a separate file...

    If IsOldStyleFile(sTargetFile) Then
      ' we have an old style or an unrecognizable file, just
      ' serialize the style into a separate file...
      Try
        fs = New FileStream(sTargetFile, FileMode.Create)
        sf.Serialize(fs, pStepInfoStyle)
        fs.Flush()
        If StyleManager.IsReservedStyleName(pStepInfoStyle.Name) = True Then
          pStepInfoStyle.SetStyleAsReserved()
        End If
        pStepInfoStyle.SetFileName(sTargetFile)
        bResult = True
      Catch ex As Exception
        LogException("Exception saving StepInfoStyle to '" & sTargetFile & "': ", ex)
        MsgBox(String.Format(My.Resources.sStyleFileSaveError, sTargetFile) & vbNewLine & _
                 vbNewLine & ex.Message, _
               MsgBoxStyle.Exclamation, _
               My.Resources.sSaveStyleCaption)
        pStepInfoStyle.SetFileName("")
      End Try
      Try
        If Not (fs Is Nothing) Then
          fs.Close()
        End If
        fs = Nothing
      Catch ex As Exception
      End Try
    Else
      Try
        ' open the file for read, then either overwrite the style instance
        ' or add to the array. If it reads to an array, then reserialize 
        ' to the same file. Otherwise, don't reserialize.
        If File.Exists(sTargetFile) Then
          fs = New FileStream(sTargetFile, FileMode.Open, FileAccess.Read)
        End If
        If Not (fs Is Nothing) AndAlso fs.Length > 0 Then
          pStepInfoStyleList = sf.Deserialize(fs)
        Else
          pStepInfoStyleList = New StepInfoStyleList
        End If

        For Each testList As StepInfoStyle In pStepInfoStyleList
          If testList.Name.ToLower.CompareTo(pStepInfoStyle.Name.ToLower) = 0 Then
            pStepInfoStyleList.Remove(testList)
            Exit For
          End If
        Next
        pStepInfoStyleList.Add(pStepInfoStyle)
      Catch ex As Exception
        LogException("Exception saving StepInfoStyle to '" & sTargetFile & "': ", ex)
        MsgBox(String.Format(My.Resources.sStyleFileSaveError, sTargetFile) & _
               vbNewLine & vbNewLine & ex.Message, _
               MsgBoxStyle.Exclamation, _
               My.Resources.sSaveStyleCaption)
      End Try

      Try
        If Not (fs Is Nothing) Then
          fs.Close()
        End If
        fs = Nothing
      Catch ex As Exception
      End Try

      Try
        If Not (pStepInfoStyleList Is Nothing) Then
          fs = New FileStream(sTargetFile, FileMode.Create)
          sf.Serialize(fs, pStepInfoStyleList)
          fs.Flush()

          pStepInfoStyle.SetFileName(sTargetFile)
          bResult = True
        End If
      Catch ex As Exception
        LogException("Exception saving StepInfoStyle to '" & sTargetFile & "': ", ex)
        MsgBox(String.Format(My.Resources.sStyleFileSaveError, sTargetFile) & _
               vbNewLine & vbNewLine & ex.Message, _
               MsgBoxStyle.Exclamation, _
               My.Resources.sSaveStyleCaption)
        pStepInfoStyle.SetFileName("")
      End Try

      Try
        If Not (fs Is Nothing) Then
          fs.Close()
        End If
        fs = Nothing
      Catch ex As Exception
      End Try
    End If

    sf = Nothing

    Return bResult
  End Function

  Public Shared Function SaveCustomStylesToFile( _
                    ByVal pStyles As StepInfoStyleList) As Boolean
    Dim sTargetFile As String = StyleManager.CustomStyleFile
    Return SaveCustomStylesToFile(pStyles, sTargetFile)
  End Function

  Public Shared Function SaveCustomStylesToFile( _
                    ByVal pStyles As StepInfoStyleList, _
                    ByVal sTargetFile As String) As Boolean
    If Not (pStyles Is Nothing) Then
      Dim pStyleList As New StepInfoStyleList
      For Each pStepInfoStyle As StepInfoStyle In pStyles
        If (pStepInfoStyle.Reserved = False) Then
          pStyleList.Add(pStepInfoStyle)
          pStepInfoStyle.SetFileName(sTargetFile)
        End If
      Next
      Return ReadWriteStepInfoStyle.ExportStylesToFile(pStyleList, sTargetFile)
    End If
    Return False
  End Function

  Public Shared Function ExportStylesToFile( _
                    ByVal pStyles As StepInfoStyleList, _
                    ByVal sTargetFile As String) As Boolean

    Dim bResult As Boolean = False

    If sTargetFile.Length = 0 Then
      Return bResult
    End If

    Dim fs As FileStream = Nothing
    Dim sf As New SoapFormatter
    sf.AssemblyFormat = FormatterAssemblyStyle.Simple
    Try
      If Not (pStyles Is Nothing) Then
        Dim sDir As String = System.IO.Path.GetDirectoryName(sTargetFile)
        If Not (IO.Directory.Exists(sDir)) Then
          IO.Directory.CreateDirectory(sDir)
        End If
        fs = New FileStream(sTargetFile, FileMode.Create)
        sf.Serialize(fs, pStyles)
        fs.Flush()
        bResult = True
      End If
    Catch ex As Exception
      LogException("Exception exporting styles to '" & sTargetFile & "': ", ex)
      MsgBox(String.Format(My.Resources.sStyleFileExportError, sTargetFile) & _
             vbNewLine & vbNewLine & ex.Message, _
             MsgBoxStyle.Exclamation, _
             My.Resources.sExportStylesCaption2)
    End Try
    Try
      If Not (fs Is Nothing) Then
        fs.Close()
      End If
      fs = Nothing
    Catch ex As Exception
    End Try

    sf = Nothing

    Return bResult
  End Function

  Public Shared Function RemoveStyleFromFile( _
                    ByVal pStepInfoStyle As StepInfoStyle) As Boolean

    Dim bResult As Boolean = False

    Dim sReadFileName As String = pStepInfoStyle.FileName
    If (sReadFileName.Length = 0) Then
      Return True
    End If

    If IsOldStyleFile(sReadFileName) Then
      ' we have an old style or an unrecognizable file, just
      ' delete the file...
      If (IO.File.Exists(sReadFileName)) Then
        IO.File.Delete(sReadFileName)
      End If
      Return True
    Else
      Dim fs As FileStream = Nothing
      Dim sf As New SoapFormatter
      sf.AssemblyFormat = FormatterAssemblyStyle.Simple
      sf.Binder = New StyleFileBinder

      ' open the file for read, then mark it to be written back to the same 
      ' file only if originally deserialized to an array...

      Dim pStepInfoStyleList As StepInfoStyleList = Nothing
      Try
        fs = New FileStream(sReadFileName, FileMode.Open, FileAccess.Read)
        If fs.Length > 0 Then
          pStepInfoStyleList = sf.Deserialize(fs)
        Else
          pStepInfoStyleList = New StepInfoStyleList
        End If

        For Each testList As StepInfoStyle In pStepInfoStyleList
          If testList.Name.ToLower.CompareTo(pStepInfoStyle.Name.ToLower) = 0 Then
            pStepInfoStyleList.Remove(testList)
            Exit For
          End If
        Next
      Catch ex As Exception
        LogException("Exception removing StepInfoStyle from '" & sReadFileName & "': ", ex)
        MsgBox(String.Format(My.Resources.sStyleFileRemoveError, pStepInfoStyle.Name) & _
               vbNewLine & vbNewLine & ex.Message, _
               MsgBoxStyle.Exclamation, _
               My.Resources.sRemoveStyleCaption2)
      End Try

      Try
        If Not (fs Is Nothing) Then
          fs.Close()
        End If
        fs = Nothing
      Catch ex As Exception
      End Try

      Try
        If Not (pStepInfoStyleList Is Nothing) Then
          fs = New FileStream(sReadFileName, FileMode.Create)
          sf.Serialize(fs, pStepInfoStyleList)
          fs.Flush()
          bResult = True
        End If
      Catch ex As Exception
        LogException("Exception removing StepInfoStyle from '" & sReadFileName & "': ", ex)
        MsgBox(String.Format(My.Resources.sStyleFileRemoveError, pStepInfoStyle.Name) & _
               vbNewLine & vbNewLine & ex.Message, _
               MsgBoxStyle.Exclamation, _
               My.Resources.sRemoveStyleCaption2)
      End Try

      Try
        If Not (fs Is Nothing) Then
          fs.Close()
        End If
        fs = Nothing
      Catch ex As Exception
      End Try

      sf = Nothing

      Return bResult
    End If
  End Function

  Public Shared Function IsOldStyleFile(ByVal sStyleFile As String _
                                        ) As Boolean
    Dim sf As New SoapFormatter
    sf.AssemblyFormat = FormatterAssemblyStyle.Simple
    sf.Binder = New StyleFileBinder

    Dim fs As FileStream = Nothing

    Dim bOldStyle As Boolean = False
    Try
      fs = New FileStream(sStyleFile, FileMode.Open, FileAccess.Read)

      Dim pStepInfoStyle As StepInfoStyle = _
                   sf.Deserialize(fs)
      bOldStyle = True
    Catch ex As Exception
    End Try

    Try
      If Not (fs Is Nothing) Then
        fs.Close()
      End If
      fs = Nothing
    Catch ex As Exception
    End Try

    sf = Nothing
    Return bOldStyle
  End Function

#End Region

#Region "Style File Binder"

  ''' <summary>
  '''   Lets a style file create only the types that the style writers put in it: the style
  '''   list, its styles and their pictures and colours. Any other type is refused.
  ''' </summary>
  Private Class StyleFileBinder
    Inherits Runtime.Serialization.SerializationBinder

    Private Shared ReadOnly mStyleFileTypes As Type() = {GetType(StepInfoStyleList), GetType(StepInfoStyle), _
                                                          GetType(ArrayList), GetType(Color), _
                                                          GetType(Bitmap), GetType(Imaging.Metafile)}

    Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
      Dim sAssembly As String = New Reflection.AssemblyName(assemblyName).Name
      For Each t As Type In mStyleFileTypes
        If t.FullName = typeName AndAlso t.Assembly.GetName().Name = sAssembly Then
          Return t
        End If
      Next
      Throw New Runtime.Serialization.SerializationException("The type '" & typeName & "' does not belong in a style file.")
    End Function
  End Class

#End Region

#Region "Shared Logging Functions"

  ''' <summary>
  '''   Write a message to the Logger, if defined
  ''' </summary>
  ''' <param name="sMsg">
  '''   The message to write
  ''' </param>
  ''' <remarks>
  '''   Calls NewLogger.DefaultLogger.Log(sMsg)
  ''' </remarks>
  Protected Shared Sub Log(ByVal sMsg As String)
    NewLogger.DefaultLogger.Log(sMsg)
  End Sub

  ''' <summary>
  '''   Log an exception to the logging facility, if defined
  ''' </summary>
  ''' <param name="sMsg">
  '''   Additional message prepended to the Exception text
  ''' </param>
  ''' <param name="ex">
  '''   The Exception to be logged
  ''' </param>
  ''' <remarks>
  '''   Calls NewLogger.DefaultLogger.LogException(sMsg, ex)
  ''' </remarks>
  Protected Shared Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
    NewLogger.DefaultLogger.LogException(sMsg, ex)
  End Sub

#End Region

End Class
