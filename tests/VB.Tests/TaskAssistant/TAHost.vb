Imports System.Reflection
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Esri.Dorvito.Apps.TaskAssistantSDK

Namespace WorkflowTree
    ''' <summary>
    ''' Puts the task assistant's install values in place (the registry values that the setup writes, the data
    ''' folder that ships in the output) and hosts the workflow tree control in a form, as the dockable window does.
    ''' </summary>
    Friend Module TAHost
        Friend ReadOnly BaseDir As String = AppDomain.CurrentDomain.BaseDirectory
        Private Const InstallKey As String = "HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\Applications\Desktop10.7\Task Assistant"

        Friend Sub Install()
            Registry.SetValue(InstallKey, "InstallDir", BaseDir.TrimEnd("/"c, "\"c))
            Registry.SetValue(InstallKey, "ProductVersion", "10.7")
            Registry.SetValue(InstallKey, "BuildNo", "700")
            Registry.SetValue(InstallKey, "ProductType", 2)
            TAConfig.Instance.InstallDataPath = Path.Combine(BaseDir, "Data")
        End Sub

        ''' <summary>A shown form holding an initialised control in designer mode.</summary>
        Friend Function Open(ByRef frm As Form) As TaskAssistant
            Install()
            frm = New Form With {.ClientSize = New Drawing.Size(300, 400)}
            Dim ta As New TaskAssistant With {.Dock = DockStyle.Fill}
            frm.Controls.Add(ta)
            frm.Show()
            ta.Init()
            ta.Mode = TaskAssistant.enumTAMode.modeCustomize
            Return ta
        End Function

        Friend Function TempFile(ByVal sName As String, Optional ByVal sContent As String = Nothing) As String
            Dim sDir As String = Path.Combine(Path.GetTempPath(), "tatest")
            Directory.CreateDirectory(sDir)
            Dim sFile As String = Path.Combine(sDir, sName)
            If sContent IsNot Nothing Then File.WriteAllText(sFile, sContent)
            Return sFile
        End Function

        ''' <summary>Presses the mouse button on the node, as before a context menu command.</summary>
        Friend Sub Press(ByVal ta As TaskAssistant, ByVal node As TreeNode, ByVal button As MouseButtons)
            Dim pt As Drawing.Point = New Drawing.Point(node.Bounds.Left + 2, node.Bounds.Top + 2)
            GetType(Control).GetMethod("OnMouseDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ta.TreeView, {New MouseEventArgs(button, 1, pt.X, pt.Y, 0)})
        End Sub

        Friend Sub Key(ByVal ta As TaskAssistant, ByVal keyData As Keys)
            GetType(Control).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(ta.TreeView, {New KeyEventArgs(keyData)})
        End Sub

        Friend Function MenuItem(ByVal ta As TaskAssistant, ByVal sText As String) As MenuItem
            Return ta.TreeView.ContextMenu.MenuItems.Cast(Of MenuItem)().First(Function(m) m.Text = sText)
        End Function

        Friend Sub Tool(ByVal ta As TaskAssistant, ByVal sName As String)
            ' A click on a tool bar button reaches the control through the tool bar's ItemClicked event.
            Dim bar As ToolStrip = ta.Controls.OfType(Of ToolStrip)().First()
            GetType(ToolStrip).GetMethod("OnItemClicked", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(bar, {New ToolStripItemClickedEventArgs(bar.Items(sName))})
        End Sub

        Friend Function Names(ByVal nodes As TreeNodeCollection) As String
            Return String.Join(",", nodes.Cast(Of TreeNode)().Select(Function(n) n.Text & If(n.Nodes.Count > 0, "(" & Names(n.Nodes) & ")", "")))
        End Function

        Friend Const Workflow As String =
            "<?xml version=""1.0""?><root><Author>tester</Author>" &
            "<root_task><name>Edit parcels</name><description>Edit the parcel layer</description>" &
            "<task_step><name>Select parcels</name><description>Pick the parcels</description></task_step>" &
            "<task_step><name>Split parcel</name><dataframe>Layers</dataframe>" &
            "<task_step><name>Draw the line</name></task_step></task_step>" &
            "</root_task></root>"
    End Module
End Namespace
