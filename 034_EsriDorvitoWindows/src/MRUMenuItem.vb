Imports System.Text
Imports System.Runtime.InteropServices
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Esri.Dorvito.Common.Logging

''' -----------------------------------------------------------------------------
''' <summary>
''' Creates and manages the state of your Most Recently Used (MRU) menu.
''' </summary>
''' <remarks>This code adapted from Microsoft Article Q172378
''' </remarks>
''' -----------------------------------------------------------------------------
Public Class MRUMenuItem

#Region "Constants"

    ''' <summary>
    ''' Upper bound on entries. The numbering and the registry value names File01 through File10
    ''' only cover ordinals 1 to 10.
    ''' </summary>
    Private Shared ReadOnly MAXNUMENTRIES As Integer = 10
    Private Shared ReadOnly DEFREGISTRYKEY As String = "SOFTWARE\ESRI\Applications\"
    'Length command file path length that will be displayed in each MRU entry
    Private Shared ReadOnly MAXITEMLEN As Integer = 50

#End Region

    Private mMaxItems As Integer
    Private mParentMenuItem As MenuItem
    Private msRegistryKeyName As String

    ' This table is used to hold any MRU entries that
    ' are beyond the length limit.
    Private mhtOrigItemText As Hashtable

    ''' <summary>
    ''' PathCompactPathEx counts the terminating null in cchMax, so the compacted text holds at most
    ''' MAXITEMLEN - 1 characters, with an ellipsis replacing part of the path.
    ''' </summary>
    <DllImport("shlwapi.dll", EntryPoint:="PathCompactPathEx", CharSet:=CharSet.Unicode)> _
    Public Shared Function PathCompactPathEx(<Out()> ByVal pszOut As StringBuilder, ByVal szPath As String, _
                                             ByVal cchMax As Integer, ByVal dwFlags As Integer) As Boolean
    End Function

#Region "Events"

    ''' <summary>
    ''' Raised for every click on an MRU entry. The event args carry the full stored text, not the
    ''' shortened menu text.
    ''' </summary>
    Public Event MRUMenuItemClicked(ByVal sender As Object, ByVal e As MRUMenuItemEvent)

#End Region

#Region "Menu text and item text utility methods"

    ' Given the full text of a MenuitItem, strip off the ordinal
    ' text in order to retrieve the actual item text.
    Public Shared Function MenuTextFromMRUItem(ByVal mruMenuItem As MenuItem) As String
        Dim pos As Integer

        ' The item text is everything after the first space, so spaces inside the path survive:
        ' "&3. C:\My Files\a.txt" gives "C:\My Files\a.txt". With no space, IndexOf returns -1 and
        ' the whole text is returned.
        pos = mruMenuItem.Text.IndexOf(" "c) ' Find the first space
        pos += 1 ' Move past the space
        Return mruMenuItem.Text.Substring(pos)
    End Function

    ' Given a MRU Item Text string value, this method returns the
    ' MenuText value. MenuText values that exceed the MAXITEMLEN
    ' value will be shortened using the Windows API "PathCompactPathEx"
    ' to limit the length of each MRU List item.
    Public Shared Function MenuTextFromItemText(ByVal sItemText As String) As String
        Dim compactedItem As StringBuilder
        compactedItem = New StringBuilder(MAXITEMLEN)

        ' Text of up to MAXITEMLEN characters is kept whole. Only its ampersands are doubled, so
        ' the menu shows them instead of treating them as mnemonic markers.
        If sItemText.Length > MAXITEMLEN Then
            ' Item text could contain ampersand characters which
            ' will need to be escaped so PathCompactPathEx
            ' function doesn't remove any individual characters. 
            ' System.Text.StringBuilder objects are not affected by this.
            PathCompactPathEx(compactedItem, sItemText.Replace("&", "&&"), MAXITEMLEN, 0)
        Else
            compactedItem.Append(sItemText.Replace("&", "&&"))
        End If
        Return compactedItem.ToString()

    End Function

#End Region

#Region "Constructors"

    ''' <summary>
    ''' Uses the largest allowed list size, MAXNUMENTRIES.
    ''' </summary>
    Public Sub New(ByVal ParentMenuItem As MenuItem, ByVal sApplicationName As String)
        Me.New(ParentMenuItem, MAXNUMENTRIES, sApplicationName)
    End Sub

    ''' <summary>
    ''' NumEntries above MAXNUMENTRIES is clamped to it. The parent menu is cleared, so it must hold
    ''' nothing but MRU entries. The table must exist before ReadFromRegistry runs, because reading
    ''' fills it.
    ''' </summary>
    Public Sub New(ByVal ParentMenuItem As MenuItem, ByVal NumEntries As Integer, _
                   ByVal sApplicationName As String)

        ' Store the parameters away.
        mMaxItems = CType(IIf(NumEntries <= MAXNUMENTRIES, NumEntries, MAXNUMENTRIES), Integer)
        mParentMenuItem = ParentMenuItem

        ' Remove any MRU items from the given menu.
        mParentMenuItem.MenuItems.Clear()

        ' Set up the hashtable to hold items that exceed the MAXITEMLEN
        ' message length limit.
        mhtOrigItemText = New Hashtable(mMaxItems)

        ' Construct the full Registry key name given application name.
        msRegistryKeyName = DEFREGISTRYKEY & sApplicationName & "\" & _
                       "MRU" ' Most Recently Used Command File List

        ' Bring in any entries
        Call ReadFromRegistry()
    End Sub

#End Region

#Region "MRU Menu Items"

    ' Adds an item to the MRU list. If the item already exists in the
    ' list, it'll get reordered so that it's first.
    Public Function AddMenuItem(ByVal sItemText As String) As MenuItem
        Dim mruMenuItem As MenuItem
        Dim menuText As String
        Dim newMenuText As String
        Dim iOrd As Integer
        Dim miPrev As MenuItem

        ' Let's see if an item like this already exists.
        mruMenuItem = ContainsItem(sItemText)
        ' Only a new entry can grow the list. An existing one is just moved to the top, so the
        ' count stays the same.
        If mruMenuItem Is Nothing Then
            ' If this is a new item and the MRU list is full, 
            ' remove the last entry before adding in the new one.
            If mParentMenuItem.MenuItems.Count = mMaxItems Then
                ' The list is full, so the oldest entry sits at the last index. Its Click handler
                ' is detached before it is removed.
                miPrev = mParentMenuItem.MenuItems.Item(mMaxItems - 1)
                RemoveHandler miPrev.Click, New System.EventHandler(AddressOf MRUItem_Click)
                mParentMenuItem.MenuItems.Remove(miPrev)

                ' If we've stored this item on the hash table, remove it
                ' since it'll no longer be onthe MRU list.
                If mhtOrigItemText.ContainsKey(MenuTextFromMRUItem(miPrev)) Then
                    mhtOrigItemText.Remove(MenuTextFromMRUItem(miPrev))
                End If
            End If

            ' Create a new MenuItem
            newMenuText = MenuTextFromItemText(sItemText)
            ' "&1. " makes 1 the keyboard mnemonic of the top entry.
            mruMenuItem = New MenuItem("&1. " & newMenuText)
            AddHandler mruMenuItem.Click, New EventHandler(AddressOf MRUItem_Click)

            ' Store original entries that exceed the MAXITEMLEN char limit
            mhtOrigItemText.Add(newMenuText, sItemText)
        Else
            ' Otherwise, we're about to reorder it. Set its Ordinal to 1
            ' before we do that.   
            mParentMenuItem.MenuItems.Remove(mruMenuItem)
            mhtOrigItemText(MenuTextFromMRUItem(mruMenuItem)) = sItemText
            mruMenuItem.Text = "&1. " + _
                MenuTextFromMRUItem(mruMenuItem)
        End If

        ' Now, we need to shift the existing items down - but MenuItems
        ' doesn't export a Previous property, so we'll keep track as
        ' we go.
        mruMenuItem.Index = 0
        ' The new or moved entry is not in the collection yet, so the remaining entries are
        ' renumbered starting at 2. The ninth of them becomes the tenth entry and gets "1&0. ",
        ' making 0 its mnemonic.
        iOrd = 1
        For Each miPrev In mParentMenuItem.MenuItems
            menuText = MenuTextFromMRUItem(miPrev)
            If iOrd = 9 Then
                miPrev.Text = "1&0. " & menuText
            Else
                miPrev.Text = "&" + CStr(iOrd + 1) + ". " & menuText
            End If
            iOrd += 1
        Next

        ' Now finally, add ourselves in.
        mParentMenuItem.MenuItems.Add(0, mruMenuItem)

        ' Returns the entry now at index 0, whether it was created or moved.
        Return mruMenuItem
    End Function

    ' Moves the given MRUItem to the Top of the List
    ' If the given item doesn't exists in the MRU list, it will
    ' be added as the first item in the MRU list.
    Public Function MakeMenuItemFirst(ByVal sItemText As String) As MenuItem
        ' Adding an existing item already moves it to the top, so this is the same operation.
        Return AddMenuItem(sItemText)
    End Function

    ' Removes the given item from the MRU list, if it exists, otherwise
    ' returns Nothing. 
    Public Function RemoveMenuItem(ByVal sItemText As String) As MenuItem
        Dim mruMenuItem As MenuItem
        Dim menuText As String
        Dim iOrd As Integer
        Dim miPrev As MenuItem

        mruMenuItem = ContainsItem(sItemText)
        ' Nothing changes when the item is not on the list, and the caller gets Nothing back.
        If Not mruMenuItem Is Nothing Then
            RemoveHandler mruMenuItem.Click, New EventHandler(AddressOf MRUItem_Click)
            mParentMenuItem.MenuItems.Remove(mruMenuItem)

            ' If we've stored this item on the hash table, remove it
            ' since it'll no longer be onthe MRU list.
            If mhtOrigItemText.ContainsKey(MenuTextFromMRUItem(mruMenuItem)) Then
                mhtOrigItemText.Remove(MenuTextFromMRUItem(mruMenuItem))
            End If

            ' The remaining entries are renumbered from 1 to close the gap left by the removed
            ' entry.
            iOrd = 1
            For Each miPrev In mParentMenuItem.MenuItems
                menuText = MenuTextFromMRUItem(miPrev)
                If iOrd = 10 Then
                    miPrev.Text = "1&0. " & menuText
                Else
                    miPrev.Text = "&" & iOrd & ". " & menuText
                End If
                miPrev.Text = "&" & iOrd & ". " & menuText
                iOrd += 1
            Next
        End If

        Return mruMenuItem
    End Function

    ' Returns the menu item if the given Command File path exists on the MRU list. 
    ' Otherwise, returns Nothing
    Public Function ContainsItem(ByVal sItemText As String) As MenuItem
        Dim mruMenuItem As MenuItem

        ' Get the MenuText portion for the given item text
        Dim sMenuText As String = MenuTextFromItemText(sItemText)
        ' Matching is on the shortened, ampersand-doubled menu text and ignores case. Two long
        ' paths that shorten to the same text therefore count as one entry.
        For Each mruMenuItem In mParentMenuItem.MenuItems
            If String.Compare(( _
                               MenuTextFromMRUItem(mruMenuItem)), _
                               sMenuText, True) = 0 Then
                Return mruMenuItem
            End If
        Next
        Return Nothing
    End Function

    ' In order to get the item text for the selected menu, we need to strip
    ' off the order number and then retrieve the original item text if it
    ' exists in the hash table. Pass the RawItemText with the altered
    ' menu text back to the parent form via the MRUMenuItemEvent.
    Protected Sub MRUItem_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim sMenuText As String = MenuTextFromMRUItem(CType(sender, MenuItem))
        Dim sItemText As String

        ' Every entry added by AddMenuItem or ReadFromRegistry is recorded in the table, so this
        ' normally returns the full original text. The fallback returns the menu text as shown.
        If mhtOrigItemText.ContainsKey(sMenuText) Then
            sItemText = CType(mhtOrigItemText(sMenuText), String)
        Else
            sItemText = sMenuText
        End If
        OnMenuItemClicked( _
            (New MRUMenuItemEvent(CType(sender, MenuItem), sItemText)))
    End Sub

    Protected Sub OnMenuItemClicked(ByVal e As MRUMenuItemEvent)
        RaiseEvent MRUMenuItemClicked(Me, e)
    End Sub

#End Region

#Region "Registry-related code"

    ' Reads the stored MRU entries from the given registry key and
    ' adds them to MRU Menu Item.
    Public Sub ReadFromRegistry()

        ' if there's no MRU key, we're done.
        Dim key As RegistryKey
        Dim sItemText, sMenuText As String
        Dim i, iOrdinal As Integer
        Dim s As Object

        Try
            ' OpenSubKey returns Nothing when the key is absent, which leaves the menu empty. Any
            ' other failure is rethrown as ApplicationException.
            key = Registry.CurrentUser.OpenSubKey(msRegistryKeyName)
        Catch exKey As Exception
            Throw New ApplicationException( _
                    "ReadFromRegistry: Unable to open the key '" & msRegistryKeyName & "'", exKey)
        End Try

        If Not key Is Nothing Then
            ' Values are read by name, File01 to File09 and then File10, the same scheme
            ' WriteToRegisry uses, so File01 becomes the top entry. A missing or unreadable value
            ' reads as an empty string and is skipped.
            For i = 1 To Math.Min(key.ValueCount, mMaxItems)
                sItemText = ""
                Try
                    If i = 10 Then
                        s = key.GetValue("File" & CStr(i))
                    Else
                        s = key.GetValue("File0" & CStr(i))
                    End If
                    If Not s Is Nothing Then
                        sItemText = s.ToString
                    End If
                Catch exMRUText As Exception
                    sItemText = ""
                End Try

                ' Make sure we don't read an empty string
                If sItemText.Length > 0 Then
                    iOrdinal = i
                    sMenuText = MenuTextFromItemText(sItemText)

                    ' Store original entries that exceed the MAXITEMLEN char limit
                    mhtOrigItemText.Add(sMenuText, sItemText)
                    If iOrdinal = 10 Then
                        sMenuText = "1&0. " & sMenuText
                    Else
                        sMenuText = "&" + CStr(iOrdinal) + ". " & sMenuText
                    End If

                    Dim menuItem As New MenuItem(sMenuText)
                    AddHandler menuItem.Click, New EventHandler(AddressOf MRUItem_Click)
                    mParentMenuItem.MenuItems.Add(menuItem)
                End If
            Next
            key.Close()
        End If
    End Sub

    ' Reconstruct the key on the registry.
    Public Sub WriteToRegisry()
        Dim key As RegistryKey
        Dim n As Integer
        Dim sMenuText As String
        Dim sItemText As String

        ' Delete the existing registry key & contents
        Try
            ' The whole key is deleted and rebuilt, so values from a longer earlier list do not
            ' survive. A failure here is logged and writing carries on.
            Registry.CurrentUser.DeleteSubKeyTree(msRegistryKeyName)
        Catch nullReferenceEx As NullReferenceException
            ' Fall through
        Catch ex As Exception
            LogException( _
                "ReadFromRegistry: Unable to delete the key '" & msRegistryKeyName & "'", ex)
            ' Fall through
        End Try

        Try
            ' Without the key nothing can be written, so a creation failure is logged and the
            ' method returns.
            key = Registry.CurrentUser.CreateSubKey(msRegistryKeyName)
        Catch ex As Exception
            LogException( _
                "ReadFromRegistry: Unable to create the key '" & msRegistryKeyName & "'", ex)
            Exit Sub
        End Try

        n = 0
        ' Entries are written in menu order with the top entry as File01. The full original text
        ' from the table is written, not the shortened menu text.
        For Each MRUItem As MenuItem In mParentMenuItem.MenuItems
            n += 1
            sMenuText = MenuTextFromMRUItem(MRUItem)
            If mhtOrigItemText.ContainsKey(sMenuText) Then
                sItemText = CType(mhtOrigItemText(sMenuText), String)
            Else
                sItemText = sMenuText
            End If

            If n = 10 Then
                key.SetValue("File" & CStr(n), sItemText)
            Else
                key.SetValue("File0" & CStr(n), sItemText)
            End If
        Next
        key.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Overridable so a subclass can send messages to another logger.
    ''' </summary>
    Protected Overridable Sub Log(ByVal sMsg As String)
        NewLogger.DefaultLogger.Log(sMsg)
    End Sub

    Protected Overridable Sub LogException(ByVal sMsg As String, ByVal ex As Exception)
        NewLogger.DefaultLogger.LogException(sMsg, ex)
    End Sub

End Class
