''' <summary>
''' Class for monitoring the contents of the Windows clipboard.
''' </summary>
Public Class frmMonitor
    Inherits System.Windows.Forms.Form

#Region " Windows API Functions "
    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="SetClipboardViewer", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Shared Function SetClipboardViewer( _
    ByVal hWnd As IntPtr) As IntPtr
    End Function

    <System.Runtime.InteropServices.DllImport("user32.dll", EntryPoint:="ChangeClipboardChain", CharSet:=System.Runtime.InteropServices.CharSet.Auto)> _
    Private Shared Function ChangeClipboardChain( _
    ByVal HWnd As IntPtr, _
    ByVal HWndNext As IntPtr) As Boolean
    End Function

    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessage" ( _
    ByVal hWnd As IntPtr, _
    ByVal Msg As Int32, _
    ByVal wParam As IntPtr, _
    ByVal lParam As IntPtr) As Boolean
#End Region

#Region " Class Member Declarations "
    Private mpLogger As Common.Logging.BaseLogger
    Private Const WM_DRAWCLIPBOARD As Int32 = &H308
    Private Const WM_CHANGECBCHAIN As Int32 = &H30D
    ''' <summary>
    ''' This is the successor in the viewer chain, which is the only window this form forwards
    ''' clipboard messages to. It is replaced whenever that successor leaves.
    ''' </summary>
    Private mNextClipBoardViewerHandle As IntPtr
#End Region

#Region "Public Events"
    ''' <summary>
    ''' This event is fired when the contents of the windows clipboard have changed.
    ''' It is important to note that not every copy and paste results in this event
    ''' being fired. Rather it is fired when the contents are actually changed, which
    ''' does not occur if you copy the same value from the same source to the
    ''' clipboard repeatedly.
    ''' </summary>
    ''' <remarks>
    ''' ZeroReferences
    ''' </remarks>
    Public Event ClipboardChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' This event is fired when the contents of the the <Param ref="Clipboard Viewer Chain" />
    ''' has changed.
    ''' </summary>
    ''' <remarks>
    ''' All we really care about is when our viewer is at the end of the chain,
    ''' but the reality is that Windows will fire WM_CHANGECBCHAIN messages whenever
    ''' any data is added to or removed from the list of Clipboard Viewers, REGARDLESS
    ''' of the position of our application in the chain.
    '''
    ''' So, this event will be fired whenever ANY data is added or removed from the
    ''' chain.  It WILL NOT, however, accurately indicate the true final position
    ''' of our handler in the chain since it fires BEFORE the entire chain has been
    ''' pruned.
    ''' </remarks>
    Public Event ClipboardChainHasChanged(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Fires when the class successfully registers with the clipboard. This always
    ''' occurs when the class is instantiated.
    ''' </summary>
    ''' <remarks>
    ''' ZeroReferences
    ''' </remarks>
    Public Event RegisteredWithClipboard(ByVal sender As Object, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Fires when the class unregisters itself from the clipboard. This occurs
    ''' when the class is closed.
    ''' </summary>
    ''' <remarks>
    ''' ZeroReferences
    ''' </remarks>
    Public Event UnRegisteredWithClipboard(ByVal sender As Object, ByVal e As System.EventArgs)
#End Region

#Region " Property Procedures "
    Friend Property Logger() As Common.Logging.BaseLogger
        Get
            Return mpLogger
        End Get
        Set(ByVal Value As Common.Logging.BaseLogger)
            mpLogger = Value
        End Set
    End Property
#End Region

#Region " Private Event Procedures "
    ''' <summary>
    ''' RaiseEvent abstraction
    ''' </summary>
    Protected Sub OnClipboardChanged(ByVal e As System.EventArgs)
        ' The e argument is ignored and subscribers always receive EventArgs.Empty. The other On
        ' methods do the same.
        RaiseEvent ClipboardChanged(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' RaiseEvent abstraction
    ''' </summary>
    Protected Sub OnClipboardChainHasChanged(ByVal e As System.EventArgs)
        RaiseEvent ClipboardChainHasChanged(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' RaiseEvent abstraction
    ''' </summary>
    Protected Sub OnRegisteredWithClipboard(ByVal e As System.EventArgs)
        RaiseEvent RegisteredWithClipboard(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' RaiseEvent abstraction
    ''' </summary>
    Protected Sub OnUnRegisteredWithClipboard(ByVal e As System.EventArgs)
        RaiseEvent UnRegisteredWithClipboard(Me, System.EventArgs.Empty)
    End Sub
#End Region

#Region " Private Class Procedures "
    ''' <summary>
    ''' Registers the class with the Windows Clipboard.  <Param ref="SetClipboardViewer" />'s
    ''' return value is the next window in the clipboard viewer chain.  The class handles every
    ''' window message so that it can process the
    ''' WM_DRAWCLIPBOARD and WM_CHANGECBCHAIN messages.
    ''' </summary>
    Private Sub frmMonitor_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Should fire WM_DRAWCLIPBOARD
        Log("Form loading -  calling SetClipboardViewer")
        ' SetClipboardViewer returns the previous head of the chain, which becomes our successor,
        ' or IntPtr.Zero if no viewer was registered. Registering sends WM_DRAWCLIPBOARD, so
        ' ClipboardChanged can fire during Load, before RegisteredWithClipboard.
        mNextClipBoardViewerHandle = SetClipboardViewer(Me.Handle)
        OnRegisteredWithClipboard(System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Unregisters form from Clipboard.  
    ''' </summary>
    Private Sub frmMonitor_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        'Should fire WM_CHANGECBCHAIN
        Log("Form closing -  calling ChangeClipboardChain")
        ' The handle passed here must be the current successor, so that Windows can link the
        ' previous viewer to it. This runs in Closing, while Me.Handle is still the registered
        ' window.
        ChangeClipboardChain(Me.Handle, mNextClipBoardViewerHandle)
        OnUnRegisteredWithClipboard(System.EventArgs.Empty)
        ' The logger is cleared after unregistering, so messages that arrive later are not logged.
        mpLogger = Nothing
    End Sub

    ''' <summary>
    ''' Performs management of any window message sent to the class.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        'Passes the message along
        MyBase.WndProc(m)
        ' The base handler runs first, so the m.Result set below is what is returned to the
        ' sender.
        Select Case m.Msg

            'DrawClipBoard() message was received. 
            'this means there was a change in the clipboard contents
            Case WM_DRAWCLIPBOARD
                'WM_DRAWCLIPBOARD must be passed to the next window handle for other applications to catch copy functions
                Log("Handling WM_DRAWCLIPBOARD")
                OnClipboardChanged(System.EventArgs.Empty)
                ' Subscribers run before the message is forwarded, so later viewers are only told
                ' after every ClipboardChanged handler returns.
                SendMessage(mNextClipBoardViewerHandle, m.Msg, m.WParam, m.LParam)

            'ChangeClipBoardChain() message was received.
            'This happens every time the clipboard viewer chain changes, not necessarily when we are at the end of it.
            Case WM_CHANGECBCHAIN
                Log("Handling WM_CHANGECBCHAIN")

                'If the next window handle is closing, then we replace our pointer with the next pointer in the chain, and return 0
                'this notifes the calling window that the message was correctly processed
                If m.WParam = mNextClipBoardViewerHandle Then
                    ' WParam is the window leaving the chain and LParam is the window that
                    ' followed it. When the leaving window is our next viewer, we link past it and
                    ' do not forward, because the chain after it is already correct.
                    Log("Handling WM_CHANGECBCHAIN - switching next handler")
                    m.Result = IntPtr.Zero
                    ' LParam is IntPtr.Zero when the leaving window was last in the chain, which
                    ' makes this form the new end.
                    mNextClipBoardViewerHandle = m.LParam
                Else
                    Log("Handling WM_CHANGECBCHAIN - our next handler is not affected")

                    'Another window has closed. We pass the message down the chain
                    SendMessage(mNextClipBoardViewerHandle, m.Msg, m.WParam, m.LParam)
                End If
                ' This event is raised on both branches. It fires while the chain is still being
                ' updated, so it does not show where this form ends up.
                OnClipboardChainHasChanged(System.EventArgs.Empty)

        End Select
    End Sub

    ''' <summary>
    ''' Checks for the existence of a logger and calls the Log method, otherwise does nothing
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        ' The logger is optional, and when none is set, logging does nothing.
        If Not mpLogger Is Nothing Then mpLogger.Log(sMsg)
    End Sub
    ''' <summary>
    ''' Checks for the existence of a logger and calls the LogException method, otherwise does nothing
    ''' </summary>
    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        If Not mpLogger Is Nothing Then mpLogger.LogException(sMsg, ex)
    End Sub
#End Region

End Class
