Option Explicit On
Option Strict On
''' <summary>
''' Form that displays the task assistant workflow.
''' </summary>
Public Class frmTaskAssistantViewer
    ''' <summary>
    ''' Event which occurs when the workflow needs to be reloaded
    ''' </summary>
    Public Event ReloadWorkflow As EventHandler

    ''' <summary>
    ''' Get / Set WorkflowText with document text
    ''' </summary>
    Public Property WorkflowText As String
        Get
            Return WebBrowser1.DocumentText
        End Get
        Set(ByVal value As String)
            ' Document is Nothing until the browser has loaded something, so the first call sets
            ' DocumentText instead. Later calls rewrite the open document, and OpenNew(True)
            ' replaces the current history entry so repeated reloads add no back history.
            If WebBrowser1.Document IsNot Nothing Then
                WebBrowser1.Document.OpenNew(True)
                WebBrowser1.Document.Write(value)
            Else
                WebBrowser1.DocumentText = value
            End If
            WebBrowser1.Refresh()
        End Set
    End Property

    ''' <summary>
    ''' Get ShowCheckboxes
    ''' </summary>
    Public ReadOnly Property ShowCheckboxes As Boolean
        Get
            Return Me.mnuShowCheckboxes.Checked
        End Get
    End Property

    ''' <summary>
    ''' Forces the print
    ''' </summary>
    Public Sub ForcePrint()
        ' Opens the same dialog as the Print menu item, so the host can print without the context
        ' menu.
        WebBrowser1.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Handles the Load event of the frmTaskAssistantViewer control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub frmTaskAssistantViewer_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Assigning a renderer replaces the System render mode set in the designer.
        ctxViewer.Renderer = New Esri.Dorvito.Windows.ArcGISContextMenuRenderer()
    End Sub

    ''' <summary>
    ''' Handles the Click event of the mnuShowCheckboxes control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub mnuShowCheckboxes_Click(sender As System.Object, e As System.EventArgs) Handles mnuShowCheckboxes.Click
        ' CheckOnClick toggles Checked before Click fires, so a handler reading ShowCheckboxes
        ' gets the new state. The sender passed on is the menu item, not this form.
        RaiseEvent ReloadWorkflow(sender, e)
    End Sub

    ''' <summary>
    ''' Handles the Click event of the mnuPrint control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub mnuPrint_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrint.Click
        WebBrowser1.ShowPrintDialog()
    End Sub

    ''' <summary>
    ''' Handles the Click event of the mnuPrintPreview control.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EventArgs" /> instance containing the event data.</param>
    Private Sub mnuPrintPreview_Click(sender As System.Object, e As System.EventArgs) Handles mnuPrintPreview.Click
        WebBrowser1.ShowPrintPreviewDialog()
    End Sub
End Class
