' Shows open and save file dialogs and returns the chosen path, or an empty string when nothing is
' chosen. Shared fields carry state between calls: after each successful pick, the file is kept in
' msPickedFile and its folder in msInitialFolder, so the next dialog opens there. A filter passed
' in replaces the default filter for that call only. The dialog object is disposed before each
' function returns.
Imports System.Windows.Forms
'''' <summary>
'''' Manages the common dialogs intended for loading and saving files
'''' </summary>
''' <summary>
''' All state is Shared, so the remembered folder and last picked file are common to every caller in
''' the application.
''' </summary>
Public Class CommonDlgSupport

#Region "Class constants - common file filters"

    ''' <summary>
    ''' Filter strings use the dialog's format of label|pattern pairs separated by bars; these
    ''' constants can be passed as sFileFilter.
    ''' </summary>
    Public Shared ReadOnly TEXTFILEFILTER As String = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
    Public Shared ReadOnly XMLFILEFILTER As String = "XML files (*.xml)|*.xml|All files (*.*)|*.*"
    Public Shared ReadOnly ALLFILEFILTER As String = "All files (*.*)|*.*"

#End Region

#Region "Class members and functions supporting common dialogs"

    ''' <summary>
    ''' Empty until the first successful pick or an InitialFolder assignment.
    ''' </summary>
    Public Shared msInitialFolder As String = ""
    Public Shared msFileFilter As String
    Public Shared msPickedFile As String = ""

#End Region

#Region "Constructors"

    Shared Sub New()
        ' The default filter, used whenever a caller passes Nothing or an empty filter.
        msFileFilter = ALLFILEFILTER
    End Sub

#End Region

#Region "Class function - Opens common file dialog to get the desired file"

    Public Shared Function OpenFile(ByVal owner As IWin32Window, _
                                     ByVal sTitle As String, _
                                     ByVal sFileFilter As String) As String

        Dim rc As System.Windows.Forms.DialogResult
        Dim oOpenFileDialog As New OpenFileDialog
        Try

        oOpenFileDialog.Title = sTitle
        oOpenFileDialog.RestoreDirectory = True
        oOpenFileDialog.InitialDirectory = msInitialFolder
        oOpenFileDialog.Filter = msFileFilter
        If sFileFilter IsNot Nothing AndAlso sFileFilter.Length > 0 Then
            oOpenFileDialog.Filter = sFileFilter
        End If
        ' Cleared before the dialog is shown, so after a cancel PickedFile reads empty.
        msPickedFile = ""
        If owner IsNot Nothing Then
            rc = oOpenFileDialog.ShowDialog(owner)
        Else
            rc = oOpenFileDialog.ShowDialog()
        End If
        ' Only Cancel counts as an abort; an empty file name with any other result shows a message
        ' and also returns empty.
        If rc = System.Windows.Forms.DialogResult.Cancel Then
            OpenFile = ""
        ElseIf oOpenFileDialog.FileName.Length <= 0 Then
            MessageBox.Show(My.Resources.sNoFileSelected, sTitle, MessageBoxButtons.OK)
            OpenFile = ""
        Else

            msPickedFile = oOpenFileDialog.FileName
            ' The folder of the picked file, e.g. "C:\data\roads.shp" gives "C:\data".
            msInitialFolder = System.IO.Path.GetDirectoryName(oOpenFileDialog.FileName)
            ' Disposed and set to Nothing here, so the Finally block does not dispose it a second
            ' time; on the other paths the Finally block does the disposal.
            oOpenFileDialog.Dispose()
            oOpenFileDialog = Nothing
            OpenFile = msPickedFile
        End If
        Finally
            If oOpenFileDialog IsNot Nothing Then oOpenFileDialog.Dispose()
        End Try
    End Function

    Public Shared Function SaveFileAs(ByVal owner As IWin32Window, _
                                       ByVal sTitle As String, _
                                       ByVal sFileFilter As String) As String
        ' Same as the four-argument form, with no suggested file name.
        Return SaveFileAs(owner, sTitle, sFileFilter, "")
    End Function

    Public Shared Function SaveFileAs(ByVal owner As IWin32Window, _
                                       ByVal sTitle As String, _
                                       ByVal sFileFilter As String, _
                                       ByVal sFileName As String) As String

        Dim rc As System.Windows.Forms.DialogResult
        Dim oSaveFileDialog As New SaveFileDialog
        Try

        oSaveFileDialog.Title = sTitle
        oSaveFileDialog.RestoreDirectory = True
        oSaveFileDialog.InitialDirectory = msInitialFolder
        oSaveFileDialog.Filter = msFileFilter
        If sFileFilter IsNot Nothing AndAlso sFileFilter.Length > 0 Then
            oSaveFileDialog.Filter = sFileFilter
        End If
        ' The dialog asks before an existing file is replaced.
        oSaveFileDialog.OverwritePrompt = True
        ' The suggested name is stored before the dialog opens, so after a cancel PickedFile still
        ' holds sFileName rather than an empty string.
        msPickedFile = sFileName
        oSaveFileDialog.FileName = msPickedFile
        If owner IsNot Nothing Then
            rc = oSaveFileDialog.ShowDialog(owner)
        Else
            rc = oSaveFileDialog.ShowDialog()
        End If
        ' Any result other than Cancel is taken as a chosen path, and its folder is remembered for
        ' the next dialog.
        If rc = System.Windows.Forms.DialogResult.Cancel Then
            SaveFileAs = ""
        Else
            msPickedFile = oSaveFileDialog.FileName
            msInitialFolder = System.IO.Path.GetDirectoryName(oSaveFileDialog.FileName)
            oSaveFileDialog.Dispose()
            oSaveFileDialog = Nothing
            SaveFileAs = msPickedFile
        End If
        Finally
            If oSaveFileDialog IsNot Nothing Then oSaveFileDialog.Dispose()
        End Try
    End Function

    ''' <summary>
    ''' An instance property over the shared field, so every instance reads the same value.
    ''' </summary>
    ReadOnly Property PickedFile() As String
        Get
            Return msPickedFile
        End Get
    End Property

    Property InitialFolder() As String
        Get
            Return msInitialFolder
        End Get
        Set(ByVal value As String)
            msInitialFolder = value
        End Set
    End Property

#End Region

End Class
