Imports System.Drawing
Imports System.Windows.Forms

Namespace Controls

    ''' <summary>
    ''' A rich text box under a small tool bar: bold, italic and underline, and the optional open, save
    ''' and stamp (user name and time) buttons.
    ''' </summary>
    Public Class RichTextBoxExtended
        Inherits UserControl

        ''' <summary>
        ''' The open, save and stamp buttons are kept in fields so that the Show properties can
        ''' reach them; the style buttons need no field.
        ''' </summary>
        Private WithEvents tsTools As New ToolStrip
        Private WithEvents rtbText As New RichTextBox
        Private tsbOpen As ToolStripButton
        Private tsbSave As ToolStripButton
        Private tsbStamp As ToolStripButton

        Public Sub New()
            rtbText.Dock = DockStyle.Fill
            tsTools.GripStyle = ToolStripGripStyle.Hidden
            ' Each style button draws its letter in the style it toggles and acts only on the
            ' current selection.
            tsTools.Items.Add(New ToolStripButton("B", Nothing, Sub() ToggleStyle(FontStyle.Bold)) With {.Font = New Font(tsTools.Font, FontStyle.Bold)})
            tsTools.Items.Add(New ToolStripButton("I", Nothing, Sub() ToggleStyle(FontStyle.Italic)) With {.Font = New Font(tsTools.Font, FontStyle.Italic)})
            tsTools.Items.Add(New ToolStripButton("U", Nothing, Sub() ToggleStyle(FontStyle.Underline)) With {.Font = New Font(tsTools.Font, FontStyle.Underline)})
            tsbOpen = New ToolStripButton("Open", Nothing, AddressOf OpenFile)
            tsbSave = New ToolStripButton("Save", Nothing, AddressOf SaveFile)
            ' Replaces the selection, or inserts at the caret, with the Windows user name, the
            ' local time in the current culture's format, and a trailing space.
            tsbStamp = New ToolStripButton("Stamp", Nothing, Sub() rtbText.SelectedText = Environment.UserName & " " & DateTime.Now.ToString() & " ")
            tsTools.Items.AddRange(New ToolStripItem() {tsbOpen, tsbSave, tsbStamp})
            ' The fill control is added before the tool strip, whose default dock is top, because
            ' docked controls are laid out from the last added; in the other order the text box
            ' would take the whole area under the strip.
            Controls.Add(rtbText)
            Controls.Add(tsTools)
        End Sub

        ''' <summary>
        ''' Reads and writes the contents as RTF markup; setting it replaces all of the text.
        ''' </summary>
        Public Property Rtf() As String
            Get
                Return rtbText.Rtf
            End Get
            Set(ByVal value As String)
                rtbText.Rtf = value
            End Set
        End Property

        Public Property ShowOpen() As Boolean
            Get
                Return tsbOpen.Visible
            End Get
            Set(ByVal value As Boolean)
                tsbOpen.Visible = value
            End Set
        End Property

        Public Property ShowSave() As Boolean
            Get
                Return tsbSave.Visible
            End Get
            Set(ByVal value As Boolean)
                tsbSave.Visible = value
            End Set
        End Property

        Public Property ShowStamp() As Boolean
            Get
                Return tsbStamp.Visible
            End Get
            Set(ByVal value As Boolean)
                tsbStamp.Visible = value
            End Set
        End Property

        ''' <summary>
        ''' SelectionFont is Nothing when the selection mixes fonts, so the control's font is the
        ''' fallback and the whole selection then takes its family and size. Xor flips only the one
        ''' style bit: Bold and Italic Xor Bold gives Italic.
        ''' </summary>
        Private Sub ToggleStyle(ByVal style As FontStyle)
            Dim f As Font = If(rtbText.SelectionFont, rtbText.Font)
            rtbText.SelectionFont = New Font(f, f.Style Xor style)
        End Sub

        ''' <summary>
        ''' FilterIndex counts from 1, so only the first filter loads as RTF; the text filter loads
        ''' as plain text.
        ''' </summary>
        Private Sub OpenFile(ByVal sender As Object, ByVal e As EventArgs)
            Using dlg As New OpenFileDialog With {.Filter = "Rich Text (*.rtf)|*.rtf|Text (*.txt)|*.txt"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then rtbText.LoadFile(dlg.FileName, If(dlg.FilterIndex = 1, RichTextBoxStreamType.RichText, RichTextBoxStreamType.PlainText))
            End Using
        End Sub

        ''' <summary>
        ''' SaveFile with only a path writes RTF.
        ''' </summary>
        Private Sub SaveFile(ByVal sender As Object, ByVal e As EventArgs)
            Using dlg As New SaveFileDialog With {.Filter = "Rich Text (*.rtf)|*.rtf"}
                If dlg.ShowDialog(Me) = DialogResult.OK Then rtbText.SaveFile(dlg.FileName)
            End Using
        End Sub
    End Class
End Namespace
