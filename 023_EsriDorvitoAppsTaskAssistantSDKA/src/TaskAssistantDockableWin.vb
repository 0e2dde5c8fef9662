' Supplies the Task Assistant dockable window to the host application. The host first calls
' OnCreate, which keeps the application hook and builds one frmTaskAssistant form. The host then
' reads ChildHWND and UserData, which expose that form's window handle and the form itself, along
' with the caption, fixed name and icon. OnDestroy closes the form and drops both references.
' Until OnCreate has succeeded, ChildHWND returns 0 and UserData is Nothing, while
' TaskAssistantForm gives other code the same form instance.
Imports System
Imports System.Runtime.InteropServices

Imports ESRI.ArcGIS.Framework
Imports ESRI.ArcGIS.ADF.CATIDs
Imports Esri.Dorvito.ArcGIS.Framework
Imports Esri.Dorvito.Apps.TaskAssistantSDK

'	''' <SUMMARY>
'    ''' Dockable window(s) need to be registered with the ESRI Dockable Windows Component Category </SUMMARY>
<ComClass("15669ab1-f027-43cf-b2bf-462f12871551", "fcd84e4b-1fe9-486c-a92a-f975f17547db", "407b0019-0bbc-4384-b11c-fa852ad7ad21")> _
Public Class TaskAssistantDockableWin
    Inherits BaseFrameworkObject
    Implements IDockableWindowDef
    Implements IDockableWindowImageDef

#Region "Constants"

    Public Const PROGID As String = "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockableWin"

#End Region

#Region "com Registration Function(s)"
    <ComRegisterFunctionAttribute(), ComVisible(False)> _
    Public Shared Sub RegisterFunction(ByVal regKey As String)
        MxDockableWindows.Register(regKey)
    End Sub

    <ComUnregisterFunctionAttribute(), ComVisible(False)> _
    Public Shared Sub UnregisterFunction(ByVal regKey As String)
        MxDockableWindows.Unregister(regKey)
    End Sub
#End Region

#Region "Private Members"

    ''' <summary>
    ''' Created in OnCreate and released in OnDestroy; ChildHWND, UserData and TaskAssistantForm all
    ''' read this one instance.
    ''' </summary>
    Private mfrmTA As frmTaskAssistant
    Private mipApp As ESRI.ArcGIS.Framework.IApplication = Nothing

    ''' <summary>
    ''' Caches the caption; while it is empty, Caption loads the resource string on its next read
    ''' and keeps it.
    ''' </summary>
    Protected msCaption As String = ""
    ''' <summary>
    ''' Set in OnCreate to the form, or to Nothing if creating the form failed.
    ''' </summary>
    Private mpUserData As Object = Nothing

    <DllImport("user32.dll", CharSet:=CharSet.Auto, SetLastError:=True)> _
    Private Shared Function SetParent(ByVal hWndChild As IntPtr, _
                                      ByVal hWndNewParent As IntPtr) As IntPtr
    End Function

#End Region

#Region "COM Interfaces"

#Region "Constructor"
    Public Sub New()

    End Sub
#End Region

#End Region


#Region "Public Properties"

    Public ReadOnly Property TaskAssistantForm() As frmTaskAssistant
        Get
            Return mfrmTA
        End Get
    End Property

#End Region

#Region "IDockableWindowDef Implementation"

#Region "IDockableWindowDef Properties"

    Public ReadOnly Property Caption() As String _
    Implements IDockableWindowDef.Caption
        Get
            If msCaption.Length = 0 Then
                msCaption = My.Resources.Resources.sTaskAssistantDockWinCaption
            End If
            Return msCaption
        End Get
    End Property

    Public ReadOnly Property ChildHWND() As Integer _
    Implements IDockableWindowDef.ChildHWND

        Get
            Log("IDockableWindowDef Get ChildHWND")

            If mfrmTA Is Nothing Then
                Log("Task Assistant Form not created...")
                Return 0
            End If
            Try
                ' Reading Handle creates the form's window if it does not exist yet. The value is
                ' narrowed to Int32 because the interface property is typed Integer. If this
                ' throws, the getter logs the error, falls through and returns the default 0.
                Return mfrmTA.Handle.ToInt32
            Catch ex As Exception
                LogException("IDockableWindowDef.ChildHWND exception: ", ex)
            End Try
            Log("IDockableWindowDef Done Get ChildHWND")
        End Get
    End Property

    Public ReadOnly Property Name() As String _
      Implements IDockableWindowDef.name
        Get
            Return "TaskAssistantDockableWin"
        End Get
    End Property
#End Region

#Region "IDockableWindowDef Methods"

    Public Sub OnCreate(ByVal hook As Object) _
    Implements IDockableWindowDef.OnCreate
        Log("IDockableWindowDef Create")

        mipApp = CType(hook, ESRI.ArcGIS.Framework.IApplication)
        ' Keeps a repeated OnCreate from building a second form. If the constructor throws, the
        ' error is logged and mfrmTA stays Nothing, so ChildHWND then returns 0.
        If mfrmTA Is Nothing Then
            Try

                mfrmTA = New frmTaskAssistant()
            Catch ex As Exception
                LogException("Exception creating Task Assistant Form: ", ex)
            End Try
        End If

        mpUserData = mfrmTA

        Log("IDockableWindowDef Done Create")
    End Sub

    Public Sub OnDestroy() _
    Implements IDockableWindowDef.OnDestroy
        'remove Form from memory
        'just in case ArcGIS didn't remove the dockable window
        'from memory as documented in help (OnDestroy entry)


        If mfrmTA Is Nothing = False Then
            Try
                ' The reference is cleared below even if Close throws, so a later OnCreate builds
                ' a fresh form instead of reusing a closed one.
                mfrmTA.Close()
            Catch ex As Exception
                LogException("IDockableWindowDef OnDestroy exception", ex)
            End Try

            mfrmTA = Nothing

        End If
        mipApp = Nothing
    End Sub
    Public ReadOnly Property UserData() As Object _
    Implements IDockableWindowDef.UserData
        Get
            Return mpUserData
        End Get
    End Property

#End Region

#End Region

#Region "IDockableWindowImageDef Implementations"

#Region "IDockableWindowImageDef Properties"

    Public ReadOnly Property Bitmap() As Integer _
    Implements IDockableWindowImageDef.Bitmap
        Get
            ' GetHbitmap makes a separate GDI bitmap, so the managed Bitmap can be disposed at
            ' once while the returned handle stays valid. Each read of this property creates a new
            ' handle, and nothing here releases it.
            Dim bmp As System.Drawing.Bitmap = MyBase.GetBitmap("TaskAssistantShow16.png")
            bmp.MakeTransparent()
            Dim hbmp As System.IntPtr = bmp.GetHbitmap()
            bmp.Dispose()
            Return hbmp.ToInt32
        End Get
    End Property

#End Region

#End Region

#Region "Base Method Overrides"

    Protected Overrides Sub Log(ByVal sMsg As String)
        ' Writes straight to the shared default logger without calling the base implementation;
        ' LogException below does the same.
        Esri.Dorvito.Common.Logging.NewLogger.DefaultLogger.Log(sMsg)
    End Sub 'Log

    Protected Overrides Sub LogException(ByVal sMsg As String, _
                                         ByVal ex As Exception)
        Esri.Dorvito.Common.Logging.NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub 'LogException


#End Region


End Class
