''' <summary>
''' Runs the built cleansync.exe as a user does, against the tests' served folder; each run has a
''' temporary folder of its own, where the update check keeps its version.tag.
''' </summary>
Public Class CleansyncTests
    Implements IDisposable

    Private ReadOnly Scripts As String = Path.Combine(Bin, "scripts")
    Private ReadOnly Manifest As String = Path.Combine(Bin, "systemninja.manifest")
    Private ReadOnly Temp As String = Path.Combine(Root, "tmp-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Served.Put("files/confirm.txt", "ok")
        Served.Put("updates/systemninja/sync/systemninja.manifest", "a.ini" & vbLf & "b.ini" & vbLf)
        Served.Put("updates/systemninja/sync/a.ini", "; script a")
        Served.Put("updates/systemninja/sync/b.ini", "; script b")
        Served.Server("start")
        Directory.CreateDirectory(Temp)
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Scripts) Then Directory.Delete(Scripts, True)
        File.Delete(Manifest)
    End Sub

    ''' <summary>
    ''' Runs cleansync.exe with the switch, and gives what it wrote to standard output. After its
    ''' balloon, Mono's NotifyIcon may crash in its finalizer once End has closed the display, so
    ''' that run's exit code is not checked.
    ''' </summary>
    Private Function Cleansync(ByVal switch As String, Optional ByVal exitCodeChecked As Boolean = True) As String
        Dim start As New ProcessStartInfo("mono", "cleansync.exe " & switch) With {
            .WorkingDirectory = Bin, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        start.EnvironmentVariables("TMPDIR") = Temp
        Using program As Process = Process.Start(start)
            Dim output As String = program.StandardOutput.ReadToEnd()
            program.StandardError.ReadToEnd()
            Assert.True(program.WaitForExit(60000))
            If exitCodeChecked Then Assert.Equal(0, program.ExitCode)
            Return output
        End Using
    End Function

    <Fact>
    Public Sub Syncrules_downloads_each_listed_script_and_deletes_the_manifest()
        Cleansync("/SYNCRULES")
        Assert.Equal("; script a", File.ReadAllText(Path.Combine(Scripts, "a.ini")))
        Assert.Equal("; script b", File.ReadAllText(Path.Combine(Scripts, "b.ini")))
        Assert.False(File.Exists(Manifest))
    End Sub

    <Fact>
    Public Sub Syncrules_deletes_a_script_no_longer_listed_and_skips_a_name_outside_scripts()
        Served.Put("updates/systemninja/sync/systemninja.manifest", "a.ini" & vbLf & "..\outside.ini" & vbLf)
        Directory.CreateDirectory(Scripts)
        File.WriteAllText(Path.Combine(Scripts, "stale.ini"), "; stale")
        Cleansync("/SYNCRULES")
        Assert.Equal({"a.ini"}, Directory.GetFiles(Scripts).Select(AddressOf Path.GetFileName))
        Assert.False(File.Exists(Path.Combine(Bin, "outside.ini")))
    End Sub

    <Fact>
    Public Sub Silentupdate_reports_a_newer_version()
        Served.Put("updates/systemninja/version.tag", "02030700")
        Assert.Contains("A new version is available.", Cleansync("/SILENTUPDATE"))
    End Sub

    <Fact>
    Public Sub Silentupdate_ends_quietly_on_the_same_version()
        Served.Put("updates/systemninja/version.tag", "02030600")
        Assert.Equal("", Cleansync("/SILENTUPDATE"))
    End Sub

    <Fact>
    Public Sub Manualupdate_reports_a_newer_version_and_shows_the_balloon_otherwise()
        Served.Put("updates/systemninja/version.tag", "02030700")
        Assert.Contains("A new version is available.", Cleansync("/MANUALUPDATE"))
        Served.Put("updates/systemninja/version.tag", "02030600")
        Assert.Equal("", Cleansync("/MANUALUPDATE", False))
    End Sub

    <Fact>
    Public Sub Ends_without_downloading_with_no_switch_an_unknown_one_or_no_connection()
        Served.Put("updates/systemninja/version.tag", "02030700")
        Assert.Equal("", Cleansync(""))
        Assert.Equal("", Cleansync("/UNKNOWN"))
        Served.Server("stop")
        Try
            Assert.Equal("", Cleansync("/SILENTUPDATE"))
            Cleansync("/SYNCRULES")
        Finally
            Served.Server("start")
        End Try
        Assert.False(File.Exists(Path.Combine(Temp, "version.tag")))
        Assert.False(Directory.Exists(Scripts))
    End Sub
End Class
