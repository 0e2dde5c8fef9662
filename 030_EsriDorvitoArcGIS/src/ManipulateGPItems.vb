' Collects ArcGIS geoprocessing toolboxes from several places on disk, in the registry and in a
' geodatabase, and finds and runs a tool by name. GPToolboxUtils works out folder paths (the
' installed desktop runtime, sibling add-on product folders, a registry-recorded install directory
' and the per-user toolbox folder) and hands each folder to GetToolboxes, which opens it as a
' toolbox workspace. ManipulateGPItems wraps an application object, fetches the ArcToolbox
' extension lazily, and merges toolboxes into hashtables whose key and value are the same toolbox
' object, so the table acts as a set. GetGPItem searches its sources in a fixed order and returns
' the first match, and ExecuteGPItem opens that tool through a command helper. Most errors are
' swallowed, so callers get an empty table, an empty list, False or Nothing rather than an
' exception.
Option Explicit On 

Imports ESRI.ArcGIS.Geoprocessing
Imports Esri.Dorvito.Common
Imports Esri.Dorvito.Common.Logging

Imports Microsoft.VisualBasic

''' <summary>
''' Stateless helpers: each finder resolves one or more folder paths and then delegates to
''' GetToolboxes, so every result inherits its rule of returning Nothing for a folder that is empty,
''' missing or can't be opened.
''' </summary>
Public Class GPToolboxUtils
    ''' <summary>
    ''' Get paths for the system toolboxes
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetSystemToolboxes() As IEnumGPToolbox
        Dim sPath As String = ""
        Try
            ' Only the first installed runtime whose product is Desktop is used. If there is none,
            ' or enumerating runtimes throws, sPath stays empty and GetToolboxes returns Nothing.
            For Each runtime As ESRI.ArcGIS.RuntimeInfo In ESRI.ArcGIS.RuntimeManager.InstalledRuntimes
                If runtime.Product = ESRI.ArcGIS.ProductCode.Desktop Then
                    sPath = runtime.Path
                    Exit For
                End If
            Next
            If sPath.Length > 0 Then
                sPath = sPath & "\ArcToolbox\Toolboxes"
            End If
        Catch e As Exception
        End Try

        Return GetToolboxes(sPath)
    End Function

    ''' <summary>
    ''' Builds one comma-joined string of candidate folders, splits it, and gathers distinct
    ''' toolboxes from every folder that opens. The result is never Nothing; on any failure it is
    ''' the list gathered so far, possibly empty.
    ''' </summary>
    Public Function GetSolutionToolboxes() As ArrayList
        Dim sPath As String = ""
        Dim sProdVersion As String = ""
        Dim sInstallPath As String = ""
        Dim sVersion As String = ""

        Dim arr As New ArrayList

        Try
            For Each runtime As ESRI.ArcGIS.RuntimeInfo In ESRI.ArcGIS.RuntimeManager.InstalledRuntimes
                If runtime.Product = ESRI.ArcGIS.ProductCode.Desktop Then
                    sInstallPath = runtime.Path
                    ' The runtime version is kept because it names the registry key read below.
                    sVersion = runtime.Version
                    Exit For
                End If
            Next
            If sInstallPath.Length > 0 Then
                ' Strips a trailing separator and splits off the last folder as the product
                ' version. For example, "C:\ArcGIS\Desktop10.8\" gives sProdVersion "Desktop10.8"
                ' and sInstallPath "C:\ArcGIS", and the add-on toolbox folders below are built as
                ' its siblings.
                sInstallPath = sInstallPath.TrimEnd(IO.Path.DirectorySeparatorChar, IO.Path.AltDirectorySeparatorChar)
                sProdVersion = IO.Path.GetFileName(sInstallPath)
                sInstallPath = IO.Path.GetDirectoryName(sInstallPath)

                ' The comma is the list separator used by the Split below, so none of these folder
                ' paths may contain a comma.
                sPath = sInstallPath & "\\EsriProductionMapping\\" & sProdVersion & "\\ArcToolbox\\Toolboxes"

                sPath = sPath & "," & sInstallPath & "\\ArcGISDataReviewer\\" & sProdVersion & "\\ArcToolbox\\Toolboxes"
                sPath = sPath & "," & sInstallPath & "\\MaritimeCharting\\" & sProdVersion & "\\ArcToolbox\\Toolboxes"
                sPath = sPath & "," & sInstallPath & "\\EsriDefenseMapping\\" & sProdVersion & "\\ArcToolbox\\Toolboxes"
                sPath = sPath & "," & sInstallPath & "\\AviationCharting\\" & sProdVersion & "\\ArcToolbox\\Toolboxes"
                sPath = sPath & "," & sInstallPath & "\\MaritimeBathymetry\\" & sProdVersion & "\\ArcToolbox\\Toolboxes"
            End If

            ' The install directory is read from the plain registry key first, and from the
            ' Wow6432Node key only when the first yields nothing. Any registry failure is
            ' swallowed and leaves sInstallDir empty.
            Dim regh As Common.RegistryHelper = Nothing
            Dim sInstallDir As String = ""
            Try
                regh = New RegistryHelper("SOFTWARE\ESRI\WMX\" & sVersion)
                If regh.HKLMOpen(False, False) Then
                    If regh.HasValue("InstallDir") Then
                        sInstallDir = regh.GetValue("InstallDir")
                    End If
                End If

                If sInstallDir.Length = 0 Then
                    regh = Nothing
                    regh = New RegistryHelper("SOFTWARE\Wow6432Node\ESRI\WMX\" & sVersion)
                    If regh.HKLMOpen(False, False) Then
                        If regh.HasValue("InstallDir") Then
                            sInstallDir = regh.GetValue("InstallDir")
                        End If
                    End If
                End If
            Catch ex As Exception
            Finally
                If regh IsNot Nothing Then
                    regh = Nothing
                End If
            End Try
            ' When no desktop runtime was found, sPath is still empty here, so this produces a
            ' leading comma. For example, "" becomes ",D:\X\\Geoprocessing\\..." and splits into
            ' "" and the folder; GetToolboxes rejects "" by its length check.
            If sInstallDir.Length > 0 Then
                sPath = sPath & "," & sInstallDir & "\\Geoprocessing\\ArcToolbox\\Toolboxes"
            End If
            If sPath.Length > 0 Then
                ' Each folder is opened separately. Folders that don't exist return Nothing and
                ' are skipped, and a toolbox already in the list is not added twice.
                Dim tlbxes() As String = sPath.Split(",".ToCharArray)
                For Each sTlbx As String In tlbxes
                    Dim tbxs As IEnumGPToolbox = GetToolboxes(sTlbx)
                    If tbxs IsNot Nothing Then
                        tbxs.Reset()
                        Dim tbx As IGPToolbox = tbxs.Next
                        While tbx IsNot Nothing
                            Try
                                If Not arr.Contains(tbx) Then
                                    arr.Add(tbx)
                                End If
                                ' Advancing sits inside the Try, so a failing Next ends only this
                                ' folder's loop and keeps the toolboxes already added.
                                tbx = tbxs.Next
                            Catch ex As Exception
                                Exit While
                            End Try
                        End While
                    End If
                Next
            End If
        Catch e As Exception
        End Try
        Return arr
    End Function

    ''' <summary>
    ''' gets my toolboxes for 10.7+
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetMyToolboxes() As IEnumGPToolbox
        ' Looks for the user's toolbox folder, first in a per-user registry setting and then in a
        ' default under application data. Both paths are keyed by a product string made of the
        ' product enum name plus the runtime version.
        Dim sPath As String = ""
        Dim sProdVersion As String = ""
        Try
            For Each runtime As ESRI.ArcGIS.RuntimeInfo In ESRI.ArcGIS.RuntimeManager.InstalledRuntimes
                If runtime.Product = ESRI.ArcGIS.ProductCode.Desktop Then
                    sProdVersion = runtime.Product.ToString & runtime.Version.ToString()
                    Exit For
                End If
            Next
        Catch e As Exception
        End Try

        ' Falls back to a fixed product string when no desktop runtime could be read, so the
        ' registry key and the default folder can still be built.
        If sProdVersion.Length = 0 Then
            sProdVersion = "Desktop10.7"
        End If

        Try
            Dim sSubKey As String = "SOFTWARE\ESRI\" & sProdVersion & "\ArcToolbox\Settings"
            Dim rh As New RegistryHelper(sSubKey)
            rh.HKCUOpen(True, True)
            ' The result of the open call is ignored; IsInitialized is what decides whether the
            ' value may be read.
            If rh.IsInitialized AndAlso rh.HasValue("My Toolboxes Folder") Then
                sPath = rh.GetValue("My Toolboxes Folder")
            End If
            rh = Nothing
        Catch ex As Exception
        End Try

        If sPath.Length = 0 Then
            ' Default location under the roaming application-data folder, used when the registry
            ' gives no folder.
            sPath = System.Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\ESRI\" & sProdVersion & "\ArcToolbox\My Toolboxes"
        End If

        Return GetToolboxes(sPath)
    End Function

    ''' <summary>
    ''' get toolboxes from a folder
    ''' </summary>
    ''' <param name="sDir"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetToolboxes(ByVal sDir As String) As IEnumGPToolbox
        ' Returns Nothing for an empty path, a folder that doesn't exist, or one the toolbox
        ' workspace factory can't open, so every caller must check for Nothing before use.
        If sDir.Length = 0 Then
            Return Nothing
        End If

        If Not IO.Directory.Exists(sDir) Then
            Return Nothing
        End If

        Try
            Dim sfact As ESRI.ArcGIS.Geodatabase.IWorkspaceFactory
            sfact = New ToolboxWorkspaceFactory
            ' The second argument of IWorkspaceFactory.OpenFromFile is a parent window handle; 0
            ' passes none.
            Dim tbxwksp As IToolboxWorkspace = CType(sfact.OpenFromFile(sDir, 0), IToolboxWorkspace)
            Dim ipenumtbx As IEnumGPToolbox = tbxwksp.Toolboxes

            ' The enumerator is reset before it is returned, so callers begin at the first
            ' toolbox.
            ipenumtbx.Reset()
            Return ipenumtbx
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Chooses a display name from three sources in turn: the dataset name, then DisplayName, then
    ''' the file name taken from PathName with its ".tbx" extension removed.
    ''' </summary>
    Public Function GetToolboxDisplayName(ByVal ipToolbox As ESRI.ArcGIS.Geoprocessing.IGPToolbox2) As String
        Dim sTlbxName As String = ""
        Try
            sTlbxName = CType(ipToolbox, ESRI.ArcGIS.Geodatabase.IDataset).Name()
        Catch ex As Exception
        End Try
        If sTlbxName.Length = 0 AndAlso (Not ipToolbox.DisplayName Is Nothing) Then
            sTlbxName = ipToolbox.DisplayName
        End If
        If sTlbxName.Length = 0 Then
            sTlbxName = ipToolbox.PathName
            ' InStrRev gives a 1-based position, which equals the 0-based index of the character
            ' after the backslash. For "C:\Tbx\MyTools.tbx" it returns 7, Substring(7) gives
            ' "MyTools.tbx", and the next step leaves "MyTools".
            Dim iIndex As Integer = InStrRev(sTlbxName, "\")
            If iIndex > 0 Then
                sTlbxName = sTlbxName.Substring(iIndex)
            End If
            If sTlbxName.EndsWith(".tbx") Then
                sTlbxName = sTlbxName.Replace(".tbx", "")
            End If
        End If

        Return sTlbxName
    End Function
End Class

''' <summary>
''' Finds toolboxes and tools for one application and runs tools, reaching the ArcToolbox extension
''' through a cached reference.
''' </summary>
Public Class ManipulateGPItems
    Protected mipApp As ESRI.ArcGIS.Framework.IApplication
    ''' <summary>
    ''' Filled lazily by GetToolboxExtension. It stays Nothing while the extension can't be found,
    ''' and is looked up again on each later access.
    ''' </summary>
    Protected mipTbxExt As ESRI.ArcGIS.GeoprocessingUI.IArcToolboxExtension

    Private Shared ReadOnly sToolboxExtension As String = "esriGeoprocessingUI.ArcToolboxExtension"
    Private mUtils As New GPToolboxUtils

    Public Sub New(ByVal ipApp As ESRI.ArcGIS.Framework.IApplication)
        mipApp = ipApp
        GetToolboxExtension()
    End Sub


    ''' <summary>
    ''' Every read retries the lookup while the cache is empty, so checking this property for
    ''' Nothing is what guarantees mipTbxExt can be used right after.
    ''' </summary>
    Public ReadOnly Property ToolboxExtension() As ESRI.ArcGIS.GeoprocessingUI.IArcToolboxExtension
        Get
            GetToolboxExtension()
            Return mipTbxExt
        End Get
    End Property

    ''' <summary>
    ''' Walks every dataset in the workspace and keeps those of toolbox type. A Nothing workspace
    ''' gives an empty table, and a dataset that fails the cast is skipped without stopping the
    ''' walk.
    ''' </summary>
    Public Function GetGeodatabaseToolboxes(ByVal ipWks As ESRI.ArcGIS.Geodatabase.IWorkspace) As Hashtable
        Dim hash As New Hashtable
        If ipWks Is Nothing Then Return hash

        Try
            Dim ipToolbox As ESRI.ArcGIS.Geoprocessing.IGPToolbox2
            Dim ipEnumDs As ESRI.ArcGIS.Geodatabase.IEnumDataset = ipWks.Datasets(ESRI.ArcGIS.Geodatabase.esriDatasetType.esriDTAny)
            ipEnumDs.Reset()
            Dim ipDs As ESRI.ArcGIS.Geodatabase.IDataset = ipEnumDs.Next
            While Not ipDs Is Nothing
                If ipDs.Type = ESRI.ArcGIS.Geodatabase.esriDatasetType.esriDTToolbox Then
                    Try
                        ipToolbox = CType(ipDs, ESRI.ArcGIS.Geoprocessing.IGPToolbox2)
                        If Not hash.Contains(ipToolbox) Then
                            hash.Add(ipToolbox, ipToolbox)
                        End If
                    Catch ex As Exception
                    End Try
                End If
                ipDs = ipEnumDs.Next()
            End While
        Catch comex As System.Runtime.InteropServices.COMException
            ' A COM error is logged with its error code, and the toolboxes collected before it are
            ' still returned.
            Log("exception in GetArcToolboxToolboxes : " & comex.ErrorCode.ToString())
        Catch ex As Exception
        End Try

        Return hash
    End Function

    ''' <summary>
    ''' get available toolboxes ..ArcToolbox Toolboxes, Sol Toolboxes, MyToolboxes and Folders entered
    ''' </summary>
    ''' <param name="sFolders"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function GetArcToolboxToolboxes(ByVal sFolders As String) As Hashtable
        ' Returns an empty table when the ArcToolbox extension can't be obtained, even though the
        ' toolboxes themselves come from folders.
        Dim hash As New Hashtable
        If ToolboxExtension Is Nothing Then
            Return hash
        End If


        Try
            Dim ipToolbox As ESRI.ArcGIS.Geoprocessing.IGPToolbox2
            ' Sources are merged in a fixed order (system, solution, user, then caller folders),
            ' and a toolbox already present is not added again.
            Dim ipEnumTbx As ESRI.ArcGIS.Geoprocessing.IEnumGPToolbox = mUtils.GetSystemToolboxes
            If ipEnumTbx IsNot Nothing Then
                ipEnumTbx.Reset()
                ipToolbox = ipEnumTbx.Next()

                While Not ipToolbox Is Nothing
                    Try
                        If Not hash.Contains(ipToolbox) Then
                            hash.Add(ipToolbox, ipToolbox)
                        End If
                        ipToolbox = ipEnumTbx.Next()
                    Catch ex As Exception
                        LogException("exception in GetArcToolboxToolboxes : systemToolboxes ", ex)
                        Exit While
                    End Try
                End While
            End If

            ' GetSolutionToolboxes never returns Nothing, so no check is needed before reading
            ' Count.
            Dim ipArr As ArrayList = mUtils.GetSolutionToolboxes
            Dim i As Integer
            For i = 0 To ipArr.Count - 1
                If Not hash.Contains(ipArr.Item(i)) Then
                    hash.Add(ipArr.Item(i), ipArr.Item(i))
                End If
            Next

            ipEnumTbx = mUtils.GetMyToolboxes
            If ipEnumTbx IsNot Nothing Then
                ipEnumTbx.Reset()
                ipToolbox = ipEnumTbx.Next()
                While Not ipToolbox Is Nothing
                    Try
                        If Not hash.Contains(ipToolbox) Then
                            hash.Add(ipToolbox, ipToolbox)
                        End If
                        ipToolbox = ipEnumTbx.Next()
                    Catch ex As Exception
                        LogException("exception in GetArcToolboxToolboxes : mytoolboxes ", ex)
                        Exit While
                    End Try
                End While
            End If
            ' sFolders is comma-separated and its entries are not trimmed, so a space after a
            ' comma becomes part of the path and Directory.Exists fails for it.
            If sFolders.Length > 0 Then
                Dim sFolder As String
                Dim sArr() As String = sFolders.Split(",".ToCharArray)
                For Each sFolder In sArr
                    ipEnumTbx = mUtils.GetToolboxes(sFolder)
                    If ipEnumTbx IsNot Nothing Then
                        ipEnumTbx.Reset()
                        ipToolbox = ipEnumTbx.Next()
                        While Not ipToolbox Is Nothing
                            Try
                                If Not hash.Contains(ipToolbox) Then
                                    hash.Add(ipToolbox, ipToolbox)
                                End If
                                ipToolbox = ipEnumTbx.Next()
                            Catch ex As Exception
                                LogException("exception in GetArcToolboxToolboxes : toolbox dir ", ex)
                                Exit While
                            End Try
                        End While
                    End If

                Next

            End If
        Catch comex As System.Runtime.InteropServices.COMException
            Log("exception in GetArcToolboxToolboxes : " & comex.ErrorCode.ToString())
        Catch ex As Exception
        End Try

        Return hash
    End Function

    ''' <summary>
    ''' look for a tool given a gp toolbox (depending upon settings source)
    ''' </summary>
    ''' <param name="ipToolbox"></param>
    ''' <param name="sGPItem"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function FindToolInToolbox(ByVal ipToolbox As ESRI.ArcGIS.Geoprocessing.IGPToolbox2, ByVal sGPItem As String) As ESRI.ArcGIS.Geoprocessing.IGPTool
        ' First opens sGPItem as given. If that fails and the name contains an underscore, it
        ' splits at the last underscore into a tool name and a toolbox alias. For example,
        ' "Clip_mytools" opens "Clip" only if this toolbox's alias equals "mytools", ignoring
        ' case. A Nothing alias counts as "", so "Foo_" matches a toolbox with no alias.
        Dim ipTool As ESRI.ArcGIS.Geoprocessing.IGPTool = Nothing

        Try
            Try
                ipTool = ipToolbox.OpenTool(sGPItem)
            Catch ex As Exception
            End Try

            If ipTool Is Nothing Then
                Dim iIndex As Integer = sGPItem.LastIndexOf("_")
                If iIndex >= 0 Then
                    Dim sName As String = sGPItem.Substring(0, iIndex)
                    Dim sAliasName As String = sGPItem.Substring(iIndex + 1)
                    Dim sAliasNameTlbx As String = ipToolbox.Alias
                    If sAliasNameTlbx Is Nothing Then sAliasNameTlbx = ""
                    If sAliasNameTlbx.ToLower.CompareTo(sAliasName.ToLower) = 0 Then
                        Try
                            ipTool = ipToolbox.OpenTool(sName)
                        Catch ex As Exception
                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
        End Try
        Return ipTool
    End Function
    ''' <summary>
    ''' Searches in this order and returns the first tool found: the ArcToolbox lookup by name
    ''' string, the user toolboxes, each folder in sFolders, and then the toolboxes in the
    ''' application's default geodatabase. It returns Nothing when all of them fail.
    ''' </summary>
    Public Function GetGPItem(ByVal sGPItem As String, ByVal sFolders As String) As ESRI.ArcGIS.Geoprocessing.IGPTool

        If ToolboxExtension Is Nothing Then Return Nothing

        ' The ToolboxExtension check above ensures mipTbxExt is set here.
        Dim arcTbx As ESRI.ArcGIS.GeoprocessingUI.IArcToolbox = mipTbxExt.ArcToolbox

        Try
            ' Only an exception moves the search on to the next source. A Nothing returned by this
            ' call is passed straight back to the caller.
            Return arcTbx.GetToolbyNameString(sGPItem)
        Catch ex As Exception

        End Try

        Try
            Dim ipTlbxs As ESRI.ArcGIS.Geoprocessing.IEnumGPToolbox = mUtils.GetMyToolboxes()
            ' If GetMyToolboxes returned Nothing, Reset throws; the exception is caught and the
            ' search goes on to the caller's folders.
            ipTlbxs.Reset()
            Dim ipTlbx As ESRI.ArcGIS.Geoprocessing.IGPToolbox2 = ipTlbxs.Next()
            While Not ipTlbx Is Nothing
                Dim ipTool As ESRI.ArcGIS.Geoprocessing.IGPTool = Me.FindToolInToolbox(ipTlbx, sGPItem)
                If Not ipTool Is Nothing Then
                    Return ipTool
                End If
                ipTlbx = ipTlbxs.Next()
            End While
        Catch ex As Exception

        End Try

        Try
            If sFolders.Length > 0 Then
                Dim sFolder As String
                Dim sArr() As String = sFolders.Split(",".ToCharArray)
                Dim ipTlbxs As ESRI.ArcGIS.Geoprocessing.IEnumGPToolbox


                For Each sFolder In sArr
                    ipTlbxs = mUtils.GetToolboxes(sFolder)
                    If ipTlbxs IsNot Nothing Then
                        ipTlbxs.Reset()
                        Dim ipTlbx As ESRI.ArcGIS.Geoprocessing.IGPToolbox2 = ipTlbxs.Next()
                        While Not ipTlbx Is Nothing
                            Dim ipTool As ESRI.ArcGIS.Geoprocessing.IGPTool = FindToolInToolbox(ipTlbx, sGPItem)
                            If Not ipTool Is Nothing Then
                                Return ipTool
                            End If
                            ipTlbx = ipTlbxs.Next()
                        End While
                    End If

                Next

            End If
        Catch ex As Exception

        End Try


        Try
            'just get the default ws
            Dim ipWks As ESRI.ArcGIS.Geodatabase.IWorkspace = CType(CType(mipApp, ESRI.ArcGIS.Catalog.IGxCatalogDefaultDatabase).DefaultDatabaseName, ESRI.ArcGIS.esriSystem.IName).Open()


            Dim hash As Hashtable = GetGeodatabaseToolboxes(ipWks)
            If Not hash Is Nothing Then

                Dim ipEnumTbx As IDictionaryEnumerator = hash.GetEnumerator
                Dim ipTbx As ESRI.ArcGIS.Geoprocessing.IGPToolbox2 = Nothing
                ' Hashtable enumeration order is not defined, so if several geodatabase toolboxes
                ' hold a matching tool, which one is returned is not fixed.
                While ipEnumTbx.MoveNext
                    ipTbx = CType(ipEnumTbx.Value, ESRI.ArcGIS.Geoprocessing.IGPToolbox2)
                    Dim ipTool As ESRI.ArcGIS.Geoprocessing.IGPTool = FindToolInToolbox(ipTbx, sGPItem)
                    If Not ipTool Is Nothing Then
                        ipWks = Nothing
                        Return ipTool
                    End If
                End While
                hash.Clear()
                hash = Nothing
            End If
            ipWks = Nothing
        Catch ex As Exception

        End Try
        Return Nothing
    End Function


    ''' <summary>
    ''' Convenience overload that shows no message when the tool is not found.
    ''' </summary>
    Public Overridable Function ExecuteGPItem(ByVal sGPItem As String, _
                                      ByVal sFolders As String) As Boolean
        Return ExecuteGPItem(sGPItem, sFolders, "", "")
    End Function

    ''' <summary>
    ''' Returns False when no tool is found, showing a message box only if sNotFoundErr is
    ''' non-empty. True means the tool's command was invoked, not that the tool ran successfully.
    ''' </summary>
    Public Overridable Function ExecuteGPItem(ByVal sGPItem As String, _
                                              ByVal sFolders As String, _
                                              ByVal sNotFoundErr As String, ByVal sMsgBoxTitle As String) As Boolean

        Dim ipGpTool As ESRI.ArcGIS.Geoprocessing.IGPTool = GetGPItem(sGPItem, sFolders)


        If ipGpTool Is Nothing Then
            If sNotFoundErr.Length > 0 Then
                MsgBox(sNotFoundErr, MsgBoxStyle.Exclamation, sMsgBoxTitle)
            End If
            Return False
        End If
        Dim ipGpCmdHelper As New ESRI.ArcGIS.GeoprocessingUI.GPToolCommandHelper
        ipGpCmdHelper.SetTool(ipGpTool)
        ipGpCmdHelper.Invoke(Nothing)
        ' Processes pending window messages so the UI updates before control returns to the
        ' caller.
        System.Windows.Forms.Application.DoEvents()
        Return True
    End Function

    ''' <summary>
    ''' Fetches the extension only while the cache is empty, so repeated calls after a successful
    ''' lookup cost nothing.
    ''' </summary>
    Private Sub GetToolboxExtension()
        If mipTbxExt Is Nothing Then
            mipTbxExt = CType(ArcGISCommon.GetExtension(mipApp, ManipulateGPItems.sToolboxExtension), ESRI.ArcGIS.GeoprocessingUI.IArcToolboxExtension)
        End If
    End Sub

    ''' <summary>
    ''' Overridable so that subclasses can send messages somewhere other than the default logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub
End Class
