Imports System.Drawing
Imports System.Reflection
Imports System.Windows.Forms

''' <summary>
''' An about box: a header picture and title, the application name, a text and the version of the
''' assembly that shows it.
''' </summary>
Public Class BaseAboutDialog
    Inherits Form

    ''' <summary>
    ''' The controls sit at fixed positions inside the 398 by 258 client area set in the
    ''' constructor; Zoom scales the header image into the 32 by 32 box and keeps its aspect ratio.
    ''' </summary>
    Private ReadOnly picHeader As New PictureBox With {.Location = New Point(12, 12), .Size = New Size(32, 32), .SizeMode = PictureBoxSizeMode.Zoom}
    ''' <summary>
    ''' The title uses the dialog font's family at 10 points, bold, so it stands out from the name
    ''' and version lines below it.
    ''' </summary>
    Private ReadOnly lblTitle As New Label With {.Location = New Point(56, 12), .Size = New Size(330, 20), .Font = New Font(SystemFonts.DialogFont.FontFamily, 10, FontStyle.Bold)}
    Private ReadOnly lblName As New Label With {.Location = New Point(56, 36), .Size = New Size(330, 20)}
    Private ReadOnly lblVersion As New Label With {.Location = New Point(56, 58), .Size = New Size(330, 20)}
    Private ReadOnly txtAbout As New TextBox With {.Location = New Point(12, 84), .Size = New Size(374, 130), .Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Vertical}
    ''' <summary>
    ''' Its DialogResult closes a modally shown dialog with OK, and AcceptButton in the constructor
    ''' lets Enter do the same.
    ''' </summary>
    Private ReadOnly btnOk As New Button With {.Text = "OK", .Location = New Point(311, 224), .DialogResult = DialogResult.OK}

    Public Sub New(ByVal pAssembly As Assembly)
        Text = "About"
        FormBorderStyle = FormBorderStyle.FixedDialog
        MaximizeBox = False
        MinimizeBox = False
        ShowInTaskbar = False
        ClientSize = New Size(398, 258)
        AcceptButton = btnOk
        lblVersion.Text = pAssembly.GetName().Version.ToString()
        Controls.AddRange(New Control() {picHeader, lblTitle, lblName, lblVersion, txtAbout, btnOk})
    End Sub

    ''' <summary>
    ''' Setting the title also replaces the window caption, which starts as "About", so both always
    ''' show the same text.
    ''' </summary>
    Public Property AboutTitle() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
            Text = value
        End Set
    End Property

    Public Property AboutApplicationName() As String
        Get
            Return lblName.Text
        End Get
        Set(ByVal value As String)
            lblName.Text = value
        End Set
    End Property

    Public Property AboutText() As String
        Get
            Return txtAbout.Text
        End Get
        Set(ByVal value As String)
            txtAbout.Text = value
        End Set
    End Property

    Public Property AboutHeaderImage() As Image
        Get
            Return picHeader.Image
        End Get
        Set(ByVal value As Image)
            picHeader.Image = value
        End Set
    End Property
End Class
