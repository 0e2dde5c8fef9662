Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Esri.Dorvito.Windows

Public Class MRUMenuItemTests
    ''' <summary>
    ''' Each test object gets its own application name, so its registry key cannot collide with
    ''' another run's key.
    ''' </summary>
    Private ReadOnly msApp As String = "MRUTest" & Guid.NewGuid().ToString("N")

    Private Sub DeleteKey()
        Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\ESRI\Applications\" & msApp, False)
    End Sub

    <Fact>
    Public Sub AddedItemIsThereAgainAfterReloadingFromTheRegistry()
        Try
            ' This constructor takes no item count, unlike the later ones that pass a maximum.
            Dim mru As New MRUMenuItem(New MenuItem("Recent"), msApp)
            mru.AddMenuItem("/data/first.mxd")
            ' The "&" in this path checks that it survives both the menu text and the registry.
            mru.AddMenuItem("/data/a&b.mxd")
            mru.WriteToRegisry()

            Dim mnuReloaded As New MenuItem("Recent")
            Dim reloaded As New MRUMenuItem(mnuReloaded, msApp)
            ' The reloaded menu lists the newest item first, each with a "&N. " mnemonic, and
            ' doubles the path's "&" so it is shown literally.
            Assert.Equal({"&1. /data/a&&b.mxd", "&2. /data/first.mxd"}, mnuReloaded.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))

            Dim sClicked As String = Nothing
            AddHandler reloaded.MRUMenuItemClicked, Sub(sender, e) sClicked = e.MRUItemText
            mnuReloaded.MenuItems(0).PerformClick()
            ' The click event reports the original path with a single "&", not the menu text.
            Assert.Equal("/data/a&b.mxd", sClicked)

            Dim mnuShort As New MenuItem("Recent")
            ' With a maximum of 1, only the newest stored item is loaded.
            Dim shortList As New MRUMenuItem(mnuShort, 1, msApp)
            Assert.Equal({"&1. /data/a&&b.mxd"}, mnuShort.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        Finally
            DeleteKey()
        End Try
    End Sub

    <Fact>
    Public Sub ReAddedItemMovesToTheTopAndAFullListDropsTheOldest()
        Dim mnu As New MenuItem("Recent")
        Dim mru As New MRUMenuItem(mnu, 3, msApp)
        For Each s As String In {"/a", "/b", "/c"}
            mru.AddMenuItem(s)
        Next
        ' "/A" matches "/a" without regard to case and moves it to the top. The menu still shows
        ' "/a", but a click reports "/A".
        mru.AddMenuItem("/A")
        Assert.Equal({"&1. /a", "&2. /c", "&3. /b"}, mnu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        Dim sClicked As String = Nothing
        AddHandler mru.MRUMenuItemClicked, Sub(sender, e) sClicked = e.MRUItemText
        mnu.MenuItems(0).PerformClick()
        Assert.Equal("/A", sClicked)
        ' Adding a fourth item to this three-item list drops the oldest, "/b".
        mru.AddMenuItem("/d")
        Assert.Equal({"&1. /d", "&2. /a", "&3. /c"}, mnu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
        ' Removing an item that is not in the list returns Nothing.
        Assert.Same(Nothing, mru.RemoveMenuItem("/b"))
        mru.RemoveMenuItem("/d")
        ' After "/d" is removed, the remaining items are renumbered from &1.
        Assert.Equal({"&1. /a", "&2. /c"}, mnu.MenuItems.Cast(Of MenuItem).Select(Function(m) m.Text))
    End Sub
End Class
