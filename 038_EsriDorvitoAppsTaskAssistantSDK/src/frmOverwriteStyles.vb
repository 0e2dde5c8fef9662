Imports Esri.Dorvito.Windows

''' <summary>
''' Class used to display windows form dialog
''' </summary>
Public Class frmOverwriteStyles
    ''' <summary>
    ''' Initializes a new instance of the <see cref="frmOverwriteStyles"/> class.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Gets a value indicating whether the user wants the dialog box to show up next time the symbology step runs.
    ''' </summary>
    ''' <value>
    '''   <c>true</c> indicates that the user don't want the dialog box to show up next time the symbology step runs; <c>false</c> otherwise.
    ''' </value>
    Public ReadOnly Property DoNotShowDialogAgain() As Boolean
        Get
            ' This is unchecked by default, so it stays false unless the user ticks it.
            Return chkDoNotShow.Checked
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether to overwrite or merge layer styles.
    ''' </summary>
    ''' <value>
    '''   <c>true</c> indicates that the user wants to overwrite the styles of selected layers; <c>false</c> overwrite only styles with the same name.
    ''' </value>
    Public ReadOnly Property OverwriteAllStyles() As Boolean
        Get
            ' Both radio buttons sit directly on the form, so they form one group and exactly one
            ' is checked. All styles is checked by default, so this is true unless the user picks
            ' the other option.
            Return radAllStyles.Checked
        End Get
    End Property

    ''' <summary>
    ''' Gets a value indicating whether to apply the action to all remaining styles.
    ''' </summary>
    ''' <value>
    '''   <c>true</c> indicates that the user wants to apply the action to all remaining styles; <c>false</c> otherwise.
    ''' </value>
    Public ReadOnly Property ApplyToAll() As Boolean
        Get
            Return chkApplyAll.Checked
        End Get
    End Property

    ''' <summary>
    ''' Sets the load styles label.
    ''' </summary>
    ''' <value>
    ''' The load styles label.
    ''' </value>
    Public WriteOnly Property LoadStylesLabel() As String
        Set(ByVal value As String)
            ' Setting this replaces the label text loaded from resources in InitializeComponent.
            ' Set it before showing the dialog.
            lblLoadStyles.Text = value
        End Set
    End Property

End Class
