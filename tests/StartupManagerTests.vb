Imports Microsoft.Win32

''' <summary>
''' Opens the StartupManager screen over the current user's Run and RunOnce keys and Startup folder;
''' each value and file a test creates is recorded so that Dispose removes it.
''' </summary>
Public Class StartupManagerTests
    Implements IDisposable

    Const Run As String = "Software\Microsoft\Windows\CurrentVersion\Run"
    ''' <summary>
    ''' Rows name these keys HKCU:Run and HKCU:RunOnce.
    ''' </summary>
    Const RunOnce As String = "Software\Microsoft\Windows\CurrentVersion\RunOnce"
    ''' <summary>
    ''' This is the current user's Startup folder; its files appear as User Startup rows.
    ''' </summary>
    Private ReadOnly StartupFolder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Microsoft", "Windows", "Start Menu", "Programs", "Startup")
    Private ReadOnly values As New List(Of String())
    Private ReadOnly files As New List(Of String)
    Private screen As StartupManager.StartupManager
    Private list As ListView

    Public Sub Dispose() Implements IDisposable.Dispose
        screen?.Dispose()
        ' Detail windows the screen opened are disposed too; ToList copies the open forms first,
        ' since disposing one removes it from Application.OpenForms.
        Application.OpenForms.OfType(Of Form)().ToList().ForEach(Sub(f) f.Dispose())
        For Each value As String() In values
            Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(value(0))
                ' Passing False lets a value the test already removed through the screen pass
                ' without error.
                key.DeleteValue(value(1), False)
            End Using
        Next
        files.ForEach(AddressOf File.Delete)
    End Sub

    Private Sub SetValue(ByVal keyName As String, ByVal name As String, ByVal data As String)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(keyName)
            key.SetValue(name, data)
        End Using
        values.Add({keyName, name})
    End Sub

    Private Function HasValue(ByVal keyName As String, ByVal name As String) As Boolean
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(keyName)
            Return key.GetValueNames().Contains(name)
        End Using
    End Function

    Private Function AddStartupFile(ByVal name As String) As String
        ' File.WriteAllText needs the folder, which may not exist for the user yet.
        Directory.CreateDirectory(StartupFolder)
        Dim fullName As String = Path.Combine(StartupFolder, name)
        File.WriteAllText(fullName, "")
        files.Add(fullName)
        Return fullName
    End Function

    ''' <summary>Opens the screen as the host shows it, and gives its list.</summary>
    Private Sub Open()
        screen = New StartupManager.StartupManager()
        screen.Show()
        list = CType(screen.Controls.Find("lbStartup", True)(0), ListView)
    End Sub

    Private Function Rows() As List(Of String)
        ' Flattens each row to name|location|command, e.g. SmQuoted|HKCU:Run|/opt/app/quoted.exe.
        Return list.Items.Cast(Of ListViewItem)().Select(Function(row) String.Join("|", row.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(cell) cell.Text))).ToList()
    End Function

    Private Function Row(ByVal name As String) As ListViewItem
        ' Single fails the test when the name is missing or listed twice.
        Return list.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = name)
    End Function

    Private Sub Click(ByVal name As String)
        ' Menu items are found by name in the list's context menu, and anything else is found as a
        ' button on the screen.
        If name.EndsWith("ToolStripMenuItem") Then
            list.ContextMenuStrip.Items(name).PerformClick()
        Else
            CType(screen.Controls.Find(name, True)(0), Button).PerformClick()
        End If
    End Sub

    <Fact>
    Public Sub Lists_run_values_and_startup_files_on_opening_and_on_refresh()
        ' The value is stored in quotes, and the row must show the path without them.
        SetValue(Run, "SmQuoted", """/opt/app/quoted.exe""")
        AddStartupFile("SmShortcut.lnk")
        ' desktop.ini in the folder must not become a row.
        AddStartupFile("desktop.ini")
        Open()
        Assert.Contains("SmQuoted|HKCU:Run|/opt/app/quoted.exe", Rows())
        Assert.Contains("SmShortcut.lnk|User Startup|Data not available", Rows())
        Assert.DoesNotContain(Rows(), Function(r) r.StartsWith("desktop.ini|"))

        ' This value is added after opening, so it appears only once the refresh button or menu
        ' item is clicked.
        SetValue(RunOnce, "SmLater", "later.exe")
        Click("btnStartupRefresh")
        Assert.Contains("SmLater|HKCU:RunOnce|later.exe", Rows())
        SetValue(Run, "SmFromMenu", "menu.exe")
        Click("RefreshListToolStripMenuItem")
        Assert.Contains("SmFromMenu|HKCU:Run|menu.exe", Rows())
    End Sub

    <Fact>
    Public Sub The_default_value_is_an_unknown_item_and_a_repeated_name_is_dropped()
        ' An empty name sets the key's default value, which is listed as Unknown Item.
        SetValue(Run, "", "default.exe")
        SetValue(Run, "SmTwice", "first.exe")
        ' With the same name also in RunOnce, only the Run row stays.
        SetValue(RunOnce, "SmTwice", "second.exe")
        Open()
        Assert.Contains("Unknown Item|HKCU:Run|default.exe", Rows())
        Assert.Equal({"SmTwice|HKCU:Run|first.exe"}, Rows().Where(Function(r) r.StartsWith("SmTwice|")))
    End Sub

    <Fact>
    Public Sub Remove_deletes_the_selected_run_value_and_its_row()
        SetValue(Run, "SmRemove", "remove.exe")
        Open()
        ' Selecting the row makes it the one the Remove button acts on.
        Row("SmRemove").Selected = True
        Click("strtRemove")
        Assert.False(HasValue(Run, "SmRemove"))
        Assert.DoesNotContain(Rows(), Function(r) r.StartsWith("SmRemove|"))
    End Sub

    <Fact>
    Public Sub Remove_item_deletes_a_runonce_value_and_a_startup_file()
        SetValue(RunOnce, "SmOnce", "once.exe")
        Dim shortcut As String = AddStartupFile("SmGone.lnk")
        Open()
        Row("SmOnce").Selected = True
        ' The same menu item removes a registry value and a Startup file, each through its
        ' selected row.
        Click("RemoveItemToolStripMenuItem")
        Assert.False(HasValue(RunOnce, "SmOnce"))
        Row("SmGone.lnk").Selected = True
        Click("RemoveItemToolStripMenuItem")
        Assert.False(File.Exists(shortcut))
        Assert.DoesNotContain(Rows(), Function(r) r.StartsWith("SmOnce|") OrElse r.StartsWith("SmGone.lnk|"))
    End Sub

    <Fact>
    Public Sub Show_details_opens_the_item_with_its_path_and_description()
        ' The details window is found by its form name; its title is the item's name, two spaces
        ' and the location in parentheses.
        SetValue(Run, "OneDrive", "/opt/onedrive/onedrive --background")
        Open()
        Row("OneDrive").Selected = True
        Click("ShowDetailsToolStripMenuItem")
        Dim details As Form = Application.OpenForms.Cast(Of Form)().Single(Function(f) f.Name = "frmStartup")
        Assert.True(details.Visible)
        Assert.Equal("OneDrive  (HKCU:Run)", details.Controls("lblTitle").Text)
        Assert.Equal("/opt/onedrive/onedrive --background", details.Controls("lblPath").Text)
        Assert.StartsWith("Microsoft OneDrive:", details.Controls("txtInfo").Text)
    End Sub

    <Fact>
    Public Sub Details_match_a_known_name_in_any_case_and_say_so_for_an_unknown_one()
        ' Known names are matched without regard to case, as StartupData's dictionary uses
        ' OrdinalIgnoreCase; each row's Tag holds its description.
        SetValue(Run, "SECURITYHEALTH", "SecurityHealthSystray.exe")
        SetValue(Run, "SmUnknown", "unknown.exe")
        Open()
        Assert.StartsWith("Windows Security notification icon.", Row("SECURITYHEALTH").Tag.ToString())
        ' An unknown name gets GetDetails' fallback sentence.
        Assert.Equal("No details are known for this startup item.", Row("SmUnknown").Tag.ToString())
    End Sub

    <Fact>
    Public Sub The_menu_opens_enabled_only_with_one_row_selected()
        SetValue(Run, "SmMenu", "menu.exe")
        Open()
        ' With no row selected the menu opens disabled; after one is selected it opens enabled.
        list.ContextMenuStrip.Show(list, 0, 0)
        Assert.False(list.ContextMenuStrip.Enabled)
        list.ContextMenuStrip.Close()
        Row("SmMenu").Selected = True
        list.ContextMenuStrip.Show(list, 0, 0)
        Assert.True(list.ContextMenuStrip.Enabled)
        list.ContextMenuStrip.Close()
    End Sub
End Class
