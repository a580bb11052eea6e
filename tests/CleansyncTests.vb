''' <summary>
''' Runs the built cleansync.exe as a user does, against the tests' served folder; each run has a
''' temporary folder of its own, where the update check keeps its version.tag.
''' </summary>
Public Class CleansyncTests
    Implements IDisposable

    ''' <summary>
    ''' Both lie in Bin, the working directory cleansync.exe runs in.
    ''' </summary>
    Private ReadOnly Scripts As String = Path.Combine(Bin, "scripts")
    Private ReadOnly Manifest As String = Path.Combine(Bin, "systemninja.manifest")
    ''' <summary>
    ''' A fresh folder under Root for each test instance is given to the child as TMPDIR, so each
    ''' run's version.tag starts absent.
    ''' </summary>
    Private ReadOnly Temp As String = Path.Combine(Root, "tmp-" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        ' In the served content, the manifest lists two script names, one per line, and each of
        ' them is served beside it.
        Served.Put("files/confirm.txt", "ok")
        Served.Put("updates/systemninja/sync/systemninja.manifest", "a.ini" & vbLf & "b.ini" & vbLf)
        Served.Put("updates/systemninja/sync/a.ini", "; script a")
        Served.Put("updates/systemninja/sync/b.ini", "; script b")
        Served.Server("start")
        Directory.CreateDirectory(Temp)
        ' Dispose runs here too, so files an earlier run left, such as scripts or .stat files, are
        ' gone before the test starts.
        Dispose()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Directory.Exists(Scripts) Then Directory.Delete(Scripts, True)
        ' File.Delete raises no error for a missing file, so a test that never produced a manifest
        ' still disposes.
        File.Delete(Manifest)
        For Each stat As String In Directory.GetFiles(Bin, "*.stat")
            File.Delete(stat)
        Next
    End Sub

    ''' <summary>
    ''' Runs cleansync.exe with the switch, calls whileRunning as it starts, and gives what it wrote
    ''' to standard output once it has ended by itself, within a minute.
    ''' </summary>
    Private Function Cleansync(ByVal switch As String, Optional ByVal whileRunning As Action(Of Process) = Nothing) As String
        Dim start As New ProcessStartInfo("mono", "cleansync.exe " & switch) With {
            .WorkingDirectory = Bin, .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        ' Mono takes the temporary folder from TMPDIR, which sends the child's temporary files
        ' into Temp.
        start.EnvironmentVariables("TMPDIR") = Temp
        Using program As Process = Process.Start(start)
            ' Both streams are drained while the process runs, so a full pipe cannot block it;
            ' standard error is read and dropped.
            Dim output As Task(Of String) = program.StandardOutput.ReadToEndAsync()
            program.StandardError.ReadToEndAsync()
            Try
                whileRunning?.Invoke(program)
                Assert.True(program.WaitForExit(60000))
            Finally
                ' If the callback or the wait assertion failed, the child is killed so it cannot
                ' outlive the test.
                If Not program.HasExited Then program.Kill()
            End Try
            Assert.Equal(0, program.ExitCode)
            Return output.Result
        End Using
    End Function

    ''' <summary>Whether the display shows the balloon of a check that found no newer version (xwininfo lists it by its text).</summary>
    Private Shared Function NoUpdateBalloonShown() As Boolean
        Dim start As New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using xwininfo As Process = Process.Start(start)
            Return xwininfo.StandardOutput.ReadToEnd().Contains("""You already have the latest version.""")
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
        ' The second name climbs out of scripts; if it were written, it would land at
        ' Bin\outside.ini, which the last assertion checks.
        Served.Put("updates/systemninja/sync/systemninja.manifest", "a.ini" & vbLf & "..\outside.ini" & vbLf)
        Directory.CreateDirectory(Scripts)
        File.WriteAllText(Path.Combine(Scripts, "stale.ini"), "; stale")
        Cleansync("/SYNCRULES")
        Assert.Equal({"a.ini"}, Directory.GetFiles(Scripts).Select(AddressOf Path.GetFileName))
        Assert.False(File.Exists(Path.Combine(Bin, "outside.ini")))
    End Sub

    <Fact>
    Public Sub Silentupdate_reports_a_newer_version()
        ' 02030700 is newer than 02030600, the version the statistics file reports, so the host's
        ' new_version_available prints its line.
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
        Assert.Equal("", Cleansync("/MANUALUPDATE",
            Sub(program)
                ' This polls every 50 ms until the balloon appears or the program has ended, then
                ' checks that it is still shown a second later.
                Do Until NoUpdateBalloonShown() OrElse program.HasExited
                    Threading.Thread.Sleep(50)
                Loop
                Threading.Thread.Sleep(1000)
                Assert.True(NoUpdateBalloonShown())
            End Sub))
    End Sub

    <Fact>
    Public Sub Syncrules_and_the_update_check_end_when_their_download_fails()
        ' Removing the served files makes both downloads fail, and Cleansync still requires each
        ' run to exit with code 0.
        File.Delete(Path.Combine(Root, "updates/systemninja/sync/systemninja.manifest"))
        File.Delete(Path.Combine(Root, "updates/systemninja/version.tag"))
        Cleansync("/SYNCRULES")
        Assert.Equal("", Cleansync("/SILENTUPDATE"))
    End Sub

    <Fact>
    Public Sub Submitstats_writes_the_statistics_file_beside_the_program()
        Cleansync("/SUBMITSTATS")
        ' Single holds because the constructor's Dispose cleared every .stat file before the run.
        Dim stat As String = Directory.GetFiles(Bin, "*.stat").Single()
        Assert.Contains(DateTime.Today.ToString("yyyyMMdd"), Path.GetFileName(stat))
        Assert.Contains("AppVersion=02030600", File.ReadAllLines(stat))
    End Sub

    <Fact>
    Public Sub Ends_without_downloading_with_no_switch_an_unknown_one_or_no_connection()
        Served.Put("updates/systemninja/version.tag", "02030700")
        Assert.Equal("", Cleansync(""))
        Assert.Equal("", Cleansync("/UNKNOWN"))
        ' With the server stopped, the update check and the rule sync cannot connect; the Finally
        ' restarts the server for later tests.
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
