''' <summary>
''' A pop-up notice that shows a read-only rich-text message and hides itself when its timer ticks
''' or when Escape is pressed in the form or the text box. Each call to Show restarts the countdown,
''' so showing it again while it is up extends the display time. Setting SizeToText makes every text
''' change resize the form to fit its lines, using Label1 to measure line widths. InitialLocation is
''' applied on load.
''' </summary>
Public Class TimerForm
    Private mbSizeToText As Boolean = False
    Private mptInitialLocation As Point
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        mptInitialLocation = Point.Empty
        Text = ""

        'Ensure the RichTextBox has the same back color, in a way that the 
        'designer will not change it...i.e. it is only set at runtime
        Me.rtbInfo.BackColor = Color.FromArgb(255, 231, 238, 248)

    End Sub
    Public Property SizeToText() As System.Boolean
        Get
            Return mbSizeToText
        End Get
        Set(ByVal Value As Boolean)
            mbSizeToText = Value
        End Set
    End Property
    Public Property InitialLocation() As System.Drawing.Point
        Get
            Return mptInitialLocation
        End Get
        Set(ByVal Value As System.Drawing.Point)
            mptInitialLocation = New Point(Value.X, Value.Y)
        End Set
    End Property
    Public Property Message() As String
        Get
            Return rtbInfo.Text
        End Get
        Set(ByVal Value As String)
            rtbInfo.Text = Value
        End Set
    End Property
    Public Property RtfMessage() As String
        Get
            Return rtbInfo.Rtf
        End Get
        Set(ByVal Value As String)
            rtbInfo.Rtf = Value
        End Set
    End Property
    Public Property Interval() As Integer
        Get
            Return Timer1.Interval
        End Get
        Set(ByVal value As Integer)
            Timer1.Interval = value
        End Set
    End Property
    Private Sub TimerForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load
        rtbInfo.ReadOnly = True
        ' Point.Empty (0,0) stands for "no location given", so asking for exactly (0,0) keeps the
        ' default placement.
        If Not mptInitialLocation.IsEmpty Then
            Me.Location = mptInitialLocation
        End If
    End Sub
    Private Sub TimerForm_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
       Handles Me.KeyUp

        If e.KeyCode = Keys.Escape Then HideForm()
    End Sub
    Private Sub rtbInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles rtbInfo.KeyUp

        If e.KeyCode = Keys.Escape Then HideForm()

    End Sub
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Timer1.Tick

        HideForm()

    End Sub
    Private Sub rtbInfo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) _
        Handles rtbInfo.LinkClicked
        Try
            ' The link text is handed to the shell, which opens it with whatever handler is
            ' registered for it.
            Process.Start(e.LinkText)
        Catch ex As Exception
            ' A link that cannot be opened gives a warning box instead of an unhandled exception.
            MessageBox.Show(ex.Message, My.Resources.Resources.sWarningCaption, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub
    Private Sub rtbInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles rtbInfo.TextChanged
        If mbSizeToText Then
            Dim h, lh, lc, mw, w As Integer
            lc = rtbInfo.GetLineFromCharIndex(rtbInfo.Text.Length) + 1
            mw = 0
            For Each s As String In rtbInfo.Lines
                ' Each line is put into Label1 and its Width is read as that line's width; mw
                ' keeps the widest.
                Label1.Text = s
                w = Label1.Width
                If w > mw Then mw = w
            Next
            lh = rtbInfo.Font.Height + 1
            ' With a font height of 15, lh is 16, so three lines give h = 49.
            h = (lc * lh) + 1
            ' A MaximumSize height of 0 means no limit, so the cap applies only when it is
            ' positive.
            If h > Me.MaximumSize.Height And Me.MaximumSize.Height > 0 Then h = Me.MaximumSize.Height
            Me.Height = h : Me.Width = mw
        End If

    End Sub
    Public Overloads Sub Show(ByVal owner As System.Windows.Forms.IWin32Window)
        ' Stopping before starting resets the countdown, so the full Interval runs from this call.
        If Timer1.Enabled Then Timer1.Stop()
        Timer1.Start()
        If Not Me.Visible() Then MyBase.Show(owner)
    End Sub
    Public Overloads Sub Show()
        If Timer1.Enabled Then Timer1.Stop()
        Timer1.Start()
        MyBase.Show()
    End Sub
    ''' <summary>
    ''' Stopping the timer keeps it from ticking again while the form is hidden.
    ''' </summary>
    Private Sub HideForm()
        Me.Hide()
        Timer1.Stop()
    End Sub
End Class
