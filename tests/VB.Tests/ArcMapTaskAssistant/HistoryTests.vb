Imports System.Data.Odbc
Imports System.Windows.Forms
Imports ESRI.ArcGIS.ArcMapUI
Imports ESRI.ArcGIS.JTX.Utilities
Imports Microsoft.Win32
Imports Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap

Namespace ArcMapTaskAssistant
    ''' <summary>
    ''' Tests in the same xUnit collection never run in parallel, which these tests need because
    ''' they share Application.OpenForms and the timers that watch it.
    ''' </summary>
    <Collection("WinForms")>
    Public Class HistoryTests
        <Fact>
        Public Sub TheStepHistoryIsLoggedNotedReadByTheBridgeAndCleared()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            ' WithWorkflow fills win by reference, so the Finally block can close the window even
            ' when an assertion fails before the end.
            Dim frm As frmTaskAssistant = WithWorkflow(app, win)
            Try
                ' Two entries are loaded directly, and the first has an empty note that the Edit
                ' Notes dialog replaces below.
                frm.LoadHistoryEntry("Select parcels", "alice", "1/2/2024", "")
                frm.LoadHistoryEntry("Split parcel", "bob", "1/3/2024", "two lots")
                Dim tabs As TabControl = Find(Of TabControl)(frm, "tabTaskAssistant")
                tabs.SelectedTab = tabs.TabPages("tabHistory")
                Dim lvw As ListView = Find(Of ListView)(frm, "lvwHistory")
                ' Edit Notes acts on the selected row, so the first row is selected before its
                ' menu item is clicked.
                lvw.Items(0).Selected = True
                ' The timer starts before the click because the dialog is modal: PerformClick
                ' blocks until the timer's handler fills the text box and presses OK.
                Using tmr As Timer = WhenShown("Edit Notes", Sub(dlg)
                                                                 Find(Of TextBox)(dlg, "TextBox1").Text = "checked 'twice'"
                                                                 Find(Of Button)(dlg, "btnOk").PerformClick()
                                                             End Sub)
                    lvw.ContextMenu.MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Text = "Edit Notes...").PerformClick()
                End Using
                ' Each entry is saved as task;user;date;note and ends in CRLF, and the single
                ' quotes typed into the note are gone from the saved line.
                Assert.Equal("Select parcels;alice;1/2/2024;checked twice" & vbCrLf & "Split parcel;bob;1/3/2024;two lots" & vbCrLf, frm.GetHistoryAsString())
                Assert.Equal(2, frm.GetHistory().Count)
                ' A semicolon in a note would add a field to the saved line.
                lvw.Items(0).Selected = False
                lvw.Items(1).Selected = True
                Using tmr As Timer = WhenShown("Edit Notes", Sub(dlg)
                                                                 Find(Of TextBox)(dlg, "TextBox1").Text = "two lots; one kept"
                                                                 Find(Of Button)(dlg, "btnOk").PerformClick()
                                                             End Sub)
                    lvw.ContextMenu.MenuItems.Cast(Of MenuItem)().Single(Function(m) m.Text = "Edit Notes...").PerformClick()
                End Using
                ' The semicolon comes back as a space, so "two lots; one kept" is saved as "two
                ' lots  one kept", with two spaces and still four fields.
                Assert.Equal("Split parcel;bob;1/3/2024;two lots  one kept", frm.GetHistory()(1))
                ' 007's bridge makes the window's helper by reflection: it reads the history and opens a workflow.
                InstallBridge()
                ' The history read through the bridge must match the form's own string exactly.
                Assert.Equal(frm.GetHistoryAsString(), TAMUtilities.GetTAHistory(app))
                ' The sample workflow is opened with "Edit parcels" renamed, so the node at index
                ' 1 shows that this workflow, not the earlier one, is loaded.
                TAMUtilities.LoadTAWorkflow(app, WorkflowTree.TAHost.TempFile("ta020b.xml", WorkflowTree.TAHost.Workflow.Replace("Edit parcels", "Check parcels")))
                Assert.Equal("Check parcels", frm.TaskAssistantControl.TreeView.Nodes(1).Text)
                frm.ClearHistory()
                ' After ClearHistory the string is empty, not a lone line break.
                Assert.Equal("", frm.GetHistoryAsString())
            Finally
                Close(win)
                ' Passing False stops the delete from throwing when the key InstallBridge writes
                ' is absent.
                Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ESRI\TaskAssistantManager\10.8", False)
            End Try
        End Sub

        <Fact>
        Public Sub WaitingForATaskAssistantWhoseExtensionIsOffGivesFalse()
            Dim app As New MxApplicationClass
            Dim win As TaskAssistantDockableWin = Nothing
            Window(app, win)
            Try
                InstallBridge()
                ' Window leaves the extension off, so the wait should end with False; running it
                ' on a pool thread lets the one-minute Wait stop a hang.
                Dim wait As Task(Of Boolean) = Task.Run(Function() TAMUtilities.WaitUntilTALoaded(app))
                Assert.True(wait.Wait(TimeSpan.FromMinutes(1)))
                Assert.False(wait.Result)
            Finally
                Close(win)
                Registry.LocalMachine.DeleteSubKeyTree("SOFTWARE\ESRI\TaskAssistantManager\10.8", False)
            End Try
        End Sub

        ''' <summary>The task assistant's install folder, whose bin holds the libraries that 007's bridge loads.</summary>
        Private Shared Sub InstallBridge()
            Dim sInstall As String = WorkflowTree.TAHost.TempFile("tam")
            Directory.CreateDirectory(sInstall)
            ' ln -sfn replaces a link left by an earlier run, and WaitForExit makes sure the link
            ' exists before the registry points at the folder.
            Process.Start("ln", "-sfn """ & WorkflowTree.TAHost.BaseDir & """ """ & Path.Combine(sInstall, "bin") & """").WaitForExit()
            Registry.SetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\TaskAssistantManager\10.8", "InstallDir", sInstall)
        End Sub

        ''' <summary>Needs the data source TaskAssistantLog (README: PostgreSQL through unixODBC, table TALog).</summary>
        <Fact>
        Public Sub TheOdbcTraceListenerWritesEachHistoryEntryAsARow()
            ' A GUID in the task name keeps rows from earlier runs out of the query.
            Dim sTask As String = "Split " & Guid.NewGuid().ToString("N")
            Dim listener As New DatabaseTraceListener("TaskAssistantLog", "dbTrace")
            listener.WriteLine(sTask & ";bob;1/3/2024;two lots")
            ' This line has no note and the next has five fields, so only the first two lines
            ' should become rows, and this one has a null note.
            listener.WriteLine(sTask & ";bob;1/3/2024")
            listener.WriteLine(sTask & ";not;a;history;entry")
            Using conn As New OdbcConnection("DSN=TaskAssistantLog")
                conn.Open()
                ' The ? is an ODBC positional marker, so the parameter's name plays no part in
                ' binding.
                Dim cmd As New OdbcCommand("SELECT Operator, EntryDate, Notes FROM TALog WHERE Task = ? ORDER BY Notes", conn)
                cmd.Parameters.AddWithValue("task", sTask)
                Dim rows As New List(Of String)
                Using reader As OdbcDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        rows.Add(reader.GetString(0) & "," & reader.GetString(1) & "," & If(reader.IsDBNull(2), "-", reader.GetString(2)))
                    End While
                End Using
                ' PostgreSQL sorts nulls last in ascending order, so the row without a note, shown
                ' as "-", comes second.
                Assert.Equal({"bob,1/3/2024,two lots", "bob,1/3/2024,-"}, rows)
            End Using
        End Sub
    End Class
End Namespace
