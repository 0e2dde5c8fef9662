Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports System.Drawing

''' <summary>Displays a simple form with title text and information provided via calling 
'''  method specifying formatted (Rtf) or unformatted (Text) text. </summary>
Public Class InfoForm

#Region "Declarations and Constructors"
    Private mbSizeHeightToText As Boolean = False
    Private mbSizeWidthToText As Boolean = False
    Private mbShowTitlebar As Boolean = True
    Private mbFormDragging As Boolean
    Private mptClicked As Point
    Private mptInitialLocation As Point
    Private mOrigMaxWidth As Integer = 0

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Point.Empty doubles as "no location requested", so Load leaves the form where it is. A
        ' location of exactly (0,0) cannot be requested.
        mptInitialLocation = Point.Empty
        Me.lblTitleBar.Text = ""
        Text = ""

        mOrigMaxWidth = Me.MaximumSize.Width

    End Sub
#End Region

#Region "Properties"
    ''' <summary>Specifies whether form shows title bar</summary>
    Public Property ShowTitlebar() As Boolean
        Get
            Return mbShowTitlebar
        End Get
        Set(ByVal vNewValue As Boolean)
            mbShowTitlebar = vNewValue
            lblTitleBar.Visible = mbShowTitlebar
            btnClose.Visible = mbShowTitlebar
        End Set
    End Property
    ''' <summary>Specifies whether to size form height to contained message </summary>
    Public Property SizeHeightToText() As Boolean
        Get
            Return mbSizeHeightToText
        End Get
        Set(ByVal vNewValue As Boolean)
            mbSizeHeightToText = vNewValue
        End Set
    End Property
    ''' <summary>Specifies initial location to place form (not position) </summary>
    Public Property InitialLocation() As Point
        Get
            Return mptInitialLocation
        End Get
        Set(ByVal vNewValue As Point)
            mptInitialLocation = New Point(vNewValue.X, vNewValue.Y)
        End Set
    End Property
    ''' <summary>Specifies the caption to show on the title bar </summary>
    Public Property Caption() As String
        Get
            Return lblTitleBar.Text
        End Get
        Set(ByVal vNewValue As String)
            lblTitleBar.Text = vNewValue
        End Set
    End Property
    ''' <summary>Specifies the text message to display (Plain text) </summary>
    Public Property Message() As String
        Get
            Return rtbInfo.Text
        End Get
        Set(ByVal vNewValue As String)
            ' A space is appended, so the getter returns the text plus one trailing space.
            ' Assigning Message to itself adds another space each time.
            rtbInfo.Text = vNewValue & " "
        End Set
    End Property
    ''' <summary>Specifies the Rich Text Format Message to display </summary>
    Public Property RtfMessage() As String
        Get
            Return rtbInfo.Rtf
        End Get
        Set(ByVal vNewValue As String)
            ' The value must be valid RTF. RichTextBox rejects malformed RTF with an
            ' ArgumentException.
            rtbInfo.Rtf = vNewValue
        End Set
    End Property

#End Region

#Region "Methods"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Dispose closes the form and releases it, so this instance cannot be shown again.
        Me.Dispose()
    End Sub

    Private Sub frmInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        rtbInfo.ReadOnly = True

        'Dock the text box to the form and the title bar to the form width
        lblTitleBar.Width = Me.Width
        ' Puts the close button against the right edge, 2 pixels past it. For example, width 300
        ' and button 20 gives Left 282.
        btnClose.Left = Me.Width - btnClose.Width + 2

        'move window to caller
        If mptInitialLocation.IsEmpty = False Then
            Me.Location = mptInitialLocation
        End If

    End Sub

    ''' <summary>
    ''' This only fires when the form itself gets the key, because KeyPreview is not set.
    ''' rtbInfo_KeyUp covers the usual case where the text box has focus.
    ''' </summary>
    Private Sub frmInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyUp
        'exit if escape pressed
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub rtbInfo_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles rtbInfo.KeyUp
        'exit if escape pressed
        If e.KeyCode = Keys.Escape Then
            Me.Dispose()
        End If
    End Sub

    Private Sub rtbInfo_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkClickedEventArgs) Handles rtbInfo.LinkClicked
        Try
            ' The link text is handed to the shell. Any failure is shown as a warning instead of
            ' escaping the event.
            Process.Start(e.LinkText)
        Catch ex As Exception
            If mbShowTitlebar = True Then
                MessageBox.Show(ex.Message, lblTitleBar.Text, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Else
                ' Without a title bar the caption label is hidden, so a resource caption is used
                ' instead.
                MessageBox.Show(ex.Message, My.Resources.Resources.sWarningCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End Try
    End Sub

    Private Sub lblTitleBar_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitleBar.MouseDown
        mbFormDragging = True
        ' This is the grab point in label coordinates. Each move subtracts it, so the form follows
        ' the cursor relative to where it was grabbed.
        mptClicked = New Point(e.X, e.Y)
    End Sub

    Private Sub lblTitleBar_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitleBar.MouseMove
        If mbFormDragging Then
            Dim pt As Point = Me.PointToScreen(New Point(e.X, e.Y))
            pt.Offset(-mptClicked.X, -mptClicked.Y)
            Me.Location = pt
        End If

    End Sub

    Private Sub lblTitleBar_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTitleBar.MouseUp
        mbFormDragging = False
    End Sub

    Protected Sub rtbInfo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles rtbInfo.TextChanged
        rtbInfo.ScrollToCaret()
        If mbSizeHeightToText Then
            ' The size is recalculated only when the text changes. Enable SizeHeightToText before
            ' setting the message. Last line index plus 2 means 3 text lines give 4.
            Dim txtLines As Integer = rtbInfo.GetLineFromCharIndex(rtbInfo.Text.Length) + 2
            Dim txtHeight As Integer = rtbInfo.Font.Height + 1
            ' A font height of 15 gives 4 * 16 + 1 = 65 pixels.
            Dim frmHeight As Integer = txtLines * txtHeight + 1

            'Restrict to maximum if specified
            If (frmHeight > Me.MaximumSize.Height And Me.MaximumSize.Height > 0) Then
                frmHeight = Me.MaximumSize.Height
            End If

            If mbShowTitlebar Then
                Me.Height = frmHeight + lblTitleBar.Height
            Else
                Me.Height = frmHeight
            End If

        End If
    End Sub

    Private Function GetFontDetails(ByVal idxLine As Integer) As Font

        ' An idxLine outside Lines throws here, before the Try, so the error is not caught.
        Dim txtLine As String = rtbInfo.Lines(idxLine)

        If txtLine.Length > 0 Then
            Dim lineStart As Integer = 0
            Dim sTempRtb As New RichTextBox
            ' Starting from every style and ANDing the first character leaves its style. The loop
            ' then ORs, so the result is the union of styles on the line.
            Dim fs As FontStyle = FontStyle.Bold Or FontStyle.Italic Or FontStyle.Regular Or FontStyle.Strikeout Or FontStyle.Underline
            Dim fsize As Single = Nothing
            Dim fname As String = ""
            Try
                ' The lookup works on a copy so rtbInfo's selection is left unchanged.
                sTempRtb.Rtf = rtbInfo.Rtf  'store the rtf in a temp box, since we will trash this
                lineStart = sTempRtb.GetFirstCharIndexFromLine(idxLine)
                'Initialize so we can loop
                sTempRtb.Select(lineStart, 1)
                fname = sTempRtb.SelectionFont.Name
                fsize = sTempRtb.SelectionFont.Size
                fs = fs And sTempRtb.SelectionFont.Style

                For i As Integer = 1 To txtLine.Length
                    'Select the next char to get attributes for it
                    sTempRtb.Select(lineStart + i, 1)

                    fs = fs Or sTempRtb.SelectionFont.Style
                    If fname <> sTempRtb.SelectionFont.FontFamily.Name Then fname = ""
                    ' fsize ends up as the size of the last character examined.
                    If fsize <> sTempRtb.SelectionFont.Size Then fsize = sTempRtb.SelectionFont.Size
                Next

                'If mixed styles then get defaults from control
                If fname = "" Then fname = sTempRtb.Font.FontFamily.Name
                ' Nothing for a Single is 0.
                If fsize = Nothing Then fsize = sTempRtb.Font.Size
            Catch ex As Exception
                'Ignore any errors
            Finally
                sTempRtb = Nothing
            End Try

            'Now set the font and ignore any problems
            Return New Font(fname, fsize, fs)
        Else
            'Line is empty, use the default font of the control
            Return rtbInfo.Font
        End If

    End Function
    Private Function GetFontDetails() As Font

        Dim selStart As Integer = rtbInfo.SelectionStart
        Dim selLength As Integer = rtbInfo.SelectionLength
        Dim lineStart As Integer = 0
        Dim fname As String
        Dim fsize As Single
        Dim fs As FontStyle

        ' With one character or no selection, SelectionFont is used directly.
        If selLength > 1 Then
            '----------------------------------------------------------------------
            'Put the selection into a temp text box, since we will trash this one
            'Use Rtf to properly get to the lineStart by including character codes
            '   and Font info for each line
            '----------------------------------------------------------------------
            Dim sTempRtb As New RichTextBox
            ' SelectedRtf starts at index 0 in the copy, so lineStart stays 0.
            sTempRtb.Rtf = rtbInfo.SelectedRtf

            ' Regular is 0 and the other flags are distinct bits, so + acts like Or here.
            fs = FontStyle.Bold + FontStyle.Italic + FontStyle.Regular + FontStyle.Strikeout + FontStyle.Underline

            'Initialize so we can check all selected text
            sTempRtb.Select(lineStart, 1)
            fname = sTempRtb.SelectionFont.Name
            fsize = sTempRtb.SelectionFont.Size
            fs = fs And sTempRtb.SelectionFont.Style

            'Loop through the selected text to determine attributes
            For i As Integer = 1 To selLength
                'Select the next few chars to see what the attributes are
                sTempRtb.Select(lineStart + i, 1)
                ' ANDing keeps only the styles shared by every selected character, unlike the line
                ' overload, which ORs.
                fs = fs And sTempRtb.SelectionFont.Style
                If fname <> sTempRtb.SelectionFont.FontFamily.Name Then fname = ""
                ' Mixed sizes set 0, which is then replaced by the control's font size.
                If fsize <> sTempRtb.SelectionFont.Size Then fsize = 0.0
            Next i

            'If mixed styles then get defaults from control
            If fname = "" Then fname = sTempRtb.Font.FontFamily.Name
            If fsize = Nothing Then fsize = sTempRtb.Font.Size
            Return New Font(fname, fsize, fs)
        End If
        'Default to current SelectionFont
        If (Not rtbInfo.SelectionFont Is Nothing) Then
            ' SelectionFont is Nothing when the selection spans more than one font.
            Return rtbInfo.SelectionFont
        End If
        Return rtbInfo.Font
    End Function
#End Region
End Class
