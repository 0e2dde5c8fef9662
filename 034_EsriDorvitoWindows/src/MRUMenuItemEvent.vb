' Carries the clicked MRU menu item and its item text to handlers of the MRUMenuItemClicked event,
' raised by MRUItem_Click.
Imports System.Windows.Forms

''' -----------------------------------------------------------------------------
''' <summary>
''' MRUMenuItemEvent is used when an MRU item is selected. 
''' </summary>
''' -----------------------------------------------------------------------------
Public Class MRUMenuItemEvent
    Inherits EventArgs

    Private msItemText As String
    Private mnuSender As MenuItem

    Public Sub New(ByVal mnuMRU As System.Windows.Forms.MenuItem, ByVal sItemText As String)
        mnuSender = mnuMRU
        msItemText = sItemText
    End Sub

    Public ReadOnly Property MRUMenuItem() As MenuItem
        Get
            Return mnuSender
        End Get
    End Property

    ''' <summary>
    ''' Holds the uncompacted text from the hashtable when one is stored, otherwise the menu text
    ''' without its ordinal.
    ''' </summary>
    Public ReadOnly Property MRUItemText() As String
        Get
            Return msItemText
        End Get
    End Property

End Class
