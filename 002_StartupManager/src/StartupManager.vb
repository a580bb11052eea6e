' Builds and manages a list of programs that start with Windows, gathered from scheduled task
' files, the per-user and all-users Startup folders, and the Run and RunOnce registry keys.
' startup_items_scan clears the list and refills it in a fixed order, and add_item skips any
' registry name already shown. The class fields str and itm act as a shared row buffer for each
' builder. Each row's type column holds translated text, so removal and the details window work by
' matching that text. Removing a row deletes the matching registry value or file.
Imports System_Ninja.API
Imports Microsoft.Win32
Imports Microsoft.VisualBasic.FileIO
Imports System.IO

Public Class StartupManager
    ''' <summary>
    ''' Three-slot row buffer holding name, type and file, one slot per column, overwritten for
    ''' every row before the row is built.
    ''' </summary>
    Dim str(2) As String
    Dim itm As ListViewItem
    ''' <summary>
    ''' Its GetDetails result becomes each row's Tag, which the details window later shows.
    ''' </summary>
    Dim recog As New StartupData

    ''' <summary>
    ''' Rebuilds the three translated column headers at widths 145, 100 and 240, then runs the first
    ''' scan.
    ''' </summary>
    Private Sub StartupManager_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lbStartup.Columns.Clear()
        lbStartup.Columns.Add(translate_string("Item"), 145, HorizontalAlignment.Left)
        lbStartup.Columns.Add(translate_string("Type"), 100, HorizontalAlignment.Left)
        lbStartup.Columns.Add(translate_string("File"), 240, HorizontalAlignment.Left)
        startup_items_scan()
    End Sub
    ''' <summary>
    ''' Clears the list and refills it in this order: legacy task files, task-store files, the user
    ''' Startup folder, the common Startup folder, then the Run keys and RunOnce keys. That order
    ''' matters because add_item drops any registry name already present in the first column.
    ''' </summary>
    Sub startup_items_scan()
        Me.Cursor = Cursors.WaitCursor
        lbStartup.Items.Clear()

        If Directory.Exists("C:\Windows\Tasks") Then
            ' Only top-level files ending in .job are listed; subfolders are not searched.
            For Each fil As String In My.Computer.FileSystem.GetFiles("C:\Windows\Tasks", FileIO.SearchOption.SearchTopLevelOnly)
                If Path.GetExtension(fil) = ".job" Then
                    ' "C:\Windows\Tasks\" is 17 characters, so removing them leaves the bare file
                    ' name, for example "Backup.job".
                    str(0) = fil.Remove(0, 17)
                    str(1) = translate_string("Scheduled Task")
                    str(2) = translate_string("Data not available")
                    itm = New ListViewItem(str)
                    ' Task rows pass the full file path to GetDetails, while Startup-folder rows
                    ' pass only the file name.
                    itm.Tag = translate_string(recog.GetDetails(fil))
                    lbStartup.Items.Add(itm)
                End If
            Next
        End If
        If Directory.Exists("C:\Windows\System32\Tasks") Then
            For Each fil As String In IO.Directory.GetFiles("C:\Windows\System32\Tasks", "*", IO.SearchOption.AllDirectories)
                ' Any file under a Microsoft subfolder of the task store is left out of the list.
                If fil.Contains("\Microsoft\") = False Then
                    ' "C:\Windows\System32\Tasks\" is 26 characters, so the name keeps any
                    ' subfolder, for example "Vendor\Updater". The removal handler joins this
                    ' relative path back onto the folder.
                    str(0) = fil.Remove(0, 26)
                    str(1) = translate_string("Scheduled Task")
                    str(2) = translate_string("Data not available")
                    itm = New ListViewItem(str)
                    itm.Tag = translate_string(recog.GetDetails(fil))
                    lbStartup.Items.Add(itm)
                End If
            Next
        End If
        Dim Location As String
        ' Startup folder in the roaming application data of the current user.
        Location = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\Windows\Start Menu\Programs\Startup"
        If Directory.Exists(Location) Then
            For Each fil As String In My.Computer.FileSystem.GetFiles(Location, FileIO.SearchOption.SearchTopLevelOnly)
                If fil.EndsWith("desktop.ini") Then Continue For
                Dim pureName As String = Path.GetFileName(fil)
                str(0) = pureName
                str(1) = translate_string("User Startup")
                ' A shortcut's target is not read; any other file is itself what starts.
                If fil.EndsWith(".lnk") Then str(2) = translate_string("Data not available") Else str(2) = fil
                itm = New ListViewItem(str)
                itm.Tag = translate_string(recog.GetDetails(pureName))
                lbStartup.Items.Add(itm)
            Next
        End If
        ' All-users Startup folder. Unlike the user folder, every entry here shows "Data not
        ' available" in the file column.
        Location = "C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup"
        If Directory.Exists(Location) Then
            For Each fil As String In My.Computer.FileSystem.GetFiles(Location, FileIO.SearchOption.SearchTopLevelOnly)
                If fil.EndsWith("desktop.ini") Then Continue For
                Dim pureName As String = Path.GetFileName(fil)
                str(0) = pureName
                str(1) = translate_string("Common Startup")
                str(2) = translate_string("Data not available")
                itm = New ListViewItem(str)
                itm.Tag = translate_string(recog.GetDetails(pureName))
                lbStartup.Items.Add(itm)
            Next
        End If

        '========================Simple Run Keys===========================

        Dim Key As RegistryKey

        Key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        ' GetValueNames returns an empty array for a key with no values, so UBound is -1 and the
        ' loop body never runs.
        For i As Integer = 0 To UBound(Key.GetValueNames())
            ' Trim with a quote character strips quotes only from the two ends: "\"C:\App\a.exe\""
            ' becomes C:\App\a.exe.
            add_item(Key.GetValueNames()(i), "HKLM:Run", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        ' From here on, a runtime error anywhere in this procedure makes execution resume at the
        ' following statement instead of leaving the procedure.
        On Error Resume Next
        ' The 32-bit registry view gets the same HKLM:Run label as the native key, so a row does
        ' not record which of the two it came from.
        Key = Registry.LocalMachine.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\Run", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKLM:Run", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        On Error Resume Next
        Key = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKCU:Run", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        On Error Resume Next
        Key = Registry.CurrentUser.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\Run", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKCU:Run", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        '===============================================================

        '========================Simple RunOnce Keys====================

        On Error Resume Next
        ' RunOnce entries are read the same way and are labelled separately so that removal
        ' targets the RunOnce keys.
        Key = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKLM:RunOnce", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        On Error Resume Next
        Key = Registry.LocalMachine.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\RunOnce", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKLM:RunOnce", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        On Error Resume Next
        Key = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKCU:RunOnce", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        On Error Resume Next
        Key = Registry.CurrentUser.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\RunOnce", True)
        For i As Integer = 0 To UBound(Key.GetValueNames())
            add_item(Key.GetValueNames()(i), "HKCU:RunOnce", Key.GetValue(Key.GetValueNames()(i)).ToString.Trim(""""))
        Next
        Key.Close()

        '===============================================================
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Adds one registry entry as a row, unless a row with the same first-column text already
    ''' exists. The first occurrence in scan order wins.
    ''' </summary>
    Private Sub add_item(itemName As String, RunType As String, itemData As String)
        If item_already_exists(itemName) Then Exit Sub
        ' A name that is a single space is also shown as Unknown Item.
        If itemName = "" Or itemName = " " Or itemName = Nothing Then
            str(0) = translate_string("Unknown Item")
        Else
            str(0) = itemName
        End If
        str(1) = translate_string(RunType)
        str(2) = itemData
        itm = New ListViewItem(str)
        ' GetDetails receives the raw registry name, not the substituted display text.
        itm.Tag = translate_string(recog.GetDetails(itemName))
        lbStartup.Items.Add(itm)
    End Sub
    ''' <summary>
    ''' Linear search over every row, comparing the name column exactly.
    ''' </summary>
    Private Function item_already_exists(item As String) As Boolean
        For Each listItm As ListViewItem In lbStartup.Items
            Dim item_text As String = listItm.SubItems(0).Text
            If item_text = item Then Return True
        Next
        Return False
    End Function
    Private Sub strtRemove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles strtRemove.Click
        ' Walks every row and acts only on selected ones.
        For Each itm As ListViewItem In lbStartup.Items
            ' The type column holds translated text, so every comparison below translates the same
            ' label again to match it.
            Dim type As String = itm.SubItems(1).Text
            Dim itemName As String = itm.SubItems(0).Text
            ' add_item shows a key's default value, whose name is "", as Unknown Item.
            If itemName = translate_string("Unknown Item") Then itemName = ""
            If itm.Selected Then
                ' Deletes the value name from all four Run keys, whichever one it was read from. A
                ' same-named value in another of these keys is removed too. A key or value that is
                ' missing raises an error that On Error Resume Next skips.
                If (type = translate_string("HKLM:Run")) Or (type = translate_string("HKCU:Run")) Then
                    On Error Resume Next
                    My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue(itemName)
                    My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue(itemName)
                    My.Computer.Registry.LocalMachine.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue(itemName)
                    My.Computer.Registry.CurrentUser.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\Run", True).DeleteValue(itemName)
                    ' Exit Sub ends the loop, so one click removes only the first selected Run,
                    ' RunOnce or Startup row.
                    itm.Remove()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                If (type = translate_string("HKLM:RunOnce")) Or (type = translate_string("HKCU:RunOnce")) Then
                    On Error Resume Next
                    My.Computer.Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True).DeleteValue(itemName)
                    My.Computer.Registry.LocalMachine.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\RunOnce", True).DeleteValue(itemName)
                    My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True).DeleteValue(itemName)
                    My.Computer.Registry.CurrentUser.OpenSubKey("Software\WOW6432Node\Microsoft\Windows\CurrentVersion\RunOnce", True).DeleteValue(itemName)
                    itm.Remove()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                ' For Startup rows the name column is the file name, so it is joined onto the
                ' folder its label names.
                If (type.StartsWith(translate_string("User Startup"))) Or (type.StartsWith(translate_string("Common Startup"))) Then
                    On Error Resume Next
                    If type.StartsWith(translate_string("Common Startup")) Then
                        My.Computer.FileSystem.DeleteFile("C:\ProgramData\Microsoft\Windows\Start Menu\Programs\Startup\" & itemName)
                    Else
                        My.Computer.FileSystem.DeleteFile(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\Microsoft\Windows\Start Menu\Programs\Startup\" & itemName)
                    End If
                    itm.Remove()
                    Me.Cursor = System.Windows.Forms.Cursors.Default
                    Exit Sub
                End If
                ' Task rows do not record which folder they came from, so both paths are tried.
                ' DeleteFile raises an error for the one that does not exist, and On Error Resume
                ' Next skips it. This branch does not exit, so the loop goes on to later selected
                ' rows.
                If (type.StartsWith(translate_string("Scheduled Task"))) Then
                    On Error Resume Next
                    My.Computer.FileSystem.DeleteFile("C:\Windows\Tasks\" & itemName)
                    My.Computer.FileSystem.DeleteFile("C:\Windows\System32\Tasks\" & itemName)
                    itm.Remove()
                End If
            End If
        Next
    End Sub
    Private Sub btnStartupRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartupRefresh.Click
        startup_items_scan()
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub RemoveItemToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoveItemToolStripMenuItem.Click
        ' Reuses the button handler so that the menu and the button remove rows the same way.
        strtRemove.PerformClick()
    End Sub
    Private Sub RefreshListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshListToolStripMenuItem.Click
        startup_items_scan()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' The menu is enabled and visible only when exactly one row is selected; otherwise it is
    ''' disabled and fully transparent.
    ''' </summary>
    Private Sub mnuStartup_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles mnuStartup.Opening
        If lbStartup.SelectedItems.Count = 1 Then
            mnuStartup.Enabled = True
            mnuStartup.Opacity = 100.0
        Else
            mnuStartup.Enabled = False
            mnuStartup.Opacity = 0.0
        End If
    End Sub
    Private Sub SaveToFileToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveToFileToolStripMenuItem.Click
        save_listview_to_log(lbStartup)
    End Sub
    ''' <summary>
    ''' Opens the details window for each selected row. The title joins name and type, for example
    ''' "Updater  (HKCU:Run)".
    ''' </summary>
    Private Sub ShowDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowDetailsToolStripMenuItem.Click
        For Each itm As ListViewItem In lbStartup.Items
            Try
                If itm.Selected Then
                    Dim title As String = itm.SubItems(0).Text & "  (" & itm.SubItems(1).Text & ")"
                    Dim ipath As String = itm.SubItems(2).Text
                    ' A row whose Tag is Nothing throws here, which the catch block handles by
                    ' showing a message and removing that row.
                    Dim info As String = itm.Tag.ToString
                    frmStartup.populate(title, ipath, info, itm.SubItems(0).Text)
                End If
            Catch ex As NullReferenceException
                MessageBox.Show(translate_string("System Ninja could not access data associated with this startup item."),
                                translate_string("Null Reference Error Encountered"), MessageBoxButtons.OK, MessageBoxIcon.Stop)
                itm.Remove()
            End Try
        Next
    End Sub

    Private Sub lbStartup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbStartup.SelectedIndexChanged

    End Sub
End Class
