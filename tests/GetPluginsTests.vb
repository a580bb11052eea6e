''' <summary>
''' Checks the two plug-in screens, GetPlugins and Form1, against the plugins folder beside the test
''' host and against files put on the served folder. Each plug-in is described by a tuple of its
''' button name, local folder, server folder and file names, and Installs_each_plugin drives a
''' screen through a table of them. The served files are put before the server starts. Console
''' output is captured while the screen runs, because the host's reset_plugins_selection prints one
''' "plugin: &lt;folder&gt;" line per installed folder. Dispose removes the plugins folder after
''' every test, so no test sees another's installs.
''' </summary>
Public Class GetPluginsTests
    Implements IDisposable

    ''' <summary>Each plug-in of the screens: its button, its folder under plugins, its folder on the server and its files.</summary>
    Private Shared ReadOnly RegistryCleaner As (Button As String, Folder As String, ServerFolder As String, Files As String()) =
        ("btnRegistryCleaner", "Registry Cleaner", "RegistryCleaner", {"RegistryCleaner.ninjaplugin.dll", "RegistryCleaner.ninjaplugin.png"})
    Private Shared ReadOnly Editor As (Button As String, Folder As String, ServerFolder As String, Files As String()) =
        ("btnEditor", "NinjaScript Editor", "NinjaScriptEditor", {"NinjaScriptEditor.ninjaplugin.dll", "NinjaScriptEditor.ninjaplugin.png", "ninjascript.html"})
    Private Shared ReadOnly FileAnalyzr As (Button As String, Folder As String, ServerFolder As String, Files As String()) =
        ("btnFileAnalyzr", "FileAnalyzr", "FileAnalyzr", {"FileAnalyzr.ninjaplugin.dll", "FileAnalyzr.ninjaplugin.png"})
    ''' <summary>
    ''' Here the folder names have spaces while the library file name does not.
    ''' </summary>
    Private Shared ReadOnly ServiceManager As (Button As String, Folder As String, ServerFolder As String, Files As String()) =
        ("btnServiceManager", "Windows Service Manager", "Windows Service Manager", {"WindowsServiceManager.ninjaplugin.dll", "WindowsServiceManager.ninjaplugin.png"})

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Plugins) Then Directory.Delete(Plugins, True)
    End Sub

    Private Shared Function Find(ByVal screen As Form, ByVal name As String) As Button
        ' Find searches nested controls too; a missing name throws on index 0 and fails the test.
        Return CType(screen.Controls.Find(name, True)(0), Button)
    End Function

    <Fact>
    Public Sub A_plugin_whose_library_exists_shows_installed_on_opening_and_an_empty_folder_does_not()
        Directory.CreateDirectory(Path.Combine(Plugins, "FileAnalyzr"))
        ' An empty library file is enough, since only the file's existence is at stake.
        File.WriteAllText(Path.Combine(Plugins, "FileAnalyzr", "FileAnalyzr.ninjaplugin.dll"), "")
        ' What a failed download leaves behind
        Directory.CreateDirectory(Path.Combine(Plugins, "Registry Cleaner"))
        Using screen As New Global.GetPlugins.GetPlugins()
            screen.Show()
            ' Asserted straight after Show, this is the state the screen takes on opening.
            Assert.Equal("Installed", Find(screen, "btnFileAnalyzr").Text)
            Assert.False(Find(screen, "btnFileAnalyzr").Enabled)
            For Each other As String In {"btnRegistryCleaner", "btnServiceManager"}
                Assert.Equal("Install Plugin", Find(screen, other).Text)
                Assert.True(Find(screen, other).Enabled)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GetPlugins_installs_each_plugin_from_the_server()
        Installs_each_plugin(New Global.GetPlugins.GetPlugins(), {RegistryCleaner, FileAnalyzr, ServiceManager})
    End Sub

    <Fact>
    Public Sub Form1_installs_each_plugin_from_the_server()
        ' Form1 is checked with the Editor as well, while the GetPlugins screen's table leaves it
        ' out.
        Installs_each_plugin(New Global.GetPlugins.Form1(), {RegistryCleaner, Editor, FileAnalyzr, ServiceManager})
    End Sub

    ''' <summary>
    ''' Clicks Install Plugin on each button in turn: the served files land in the plug-in's folder,
    ''' its button reads Installed and is disabled, the buttons not yet installed come back usable,
    ''' and the host is told to reload its plug-ins.
    ''' </summary>
    Private Sub Installs_each_plugin(ByVal screen As Form, ByVal table As (Button As String, Folder As String, ServerFolder As String, Files As String())())
        For Each plugin In table
            For Each name As String In plugin.Files
                Served.Put(Path.Combine("updates/systemninja/plugins", plugin.ServerFolder, name), "served " & name)
            Next
        Next
        Served.Server("start")
        Dim hostOutput As New StringWriter()
        Dim stdout As TextWriter = Console.Out
        ' This captures what the host writes, including reset_plugins_selection's list of plugin
        ' folders.
        Console.SetOut(hostOutput)
        Try
            screen.Show()
            For i As Integer = 0 To table.Length - 1
                Find(screen, table(i).Button).PerformClick()
                For Each name As String In table(i).Files
                    Assert.Equal("served " & name, File.ReadAllText(Path.Combine(Plugins, table(i).Folder, name)))
                Next
                Assert.Equal("Installed", Find(screen, table(i).Button).Text)
                Assert.False(Find(screen, table(i).Button).Enabled)
                Assert.Contains("plugin: " & table(i).Folder, hostOutput.ToString())
                ' Buttons later in the table must still read Install Plugin and be enabled after
                ' an earlier install.
                For Each later In table.Skip(i + 1)
                    Assert.Equal("Install Plugin", Find(screen, later.Button).Text)
                    Assert.True(Find(screen, later.Button).Enabled)
                Next
            Next
        Finally
            ' Restoring the writer in Finally means a failed assertion still leaves Console
            ' writing to its real output.
            Console.SetOut(stdout)
            screen.Dispose()
        End Try
    End Sub
End Class
