Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System_Ninja.UI
Imports System.Ninja.Utilities

Public Class HiddenForm
    ''' <summary>
    ''' Scripts folder beside the entry executable. sync_rules fills it from the manifest and then
    ''' deletes any file in it that the manifest did not list.
    ''' </summary>
    Private ScriptsDir As String = Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly().Location) & "\scripts"
    Private aPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly().Location)
    Private Const url As String = "http://content.updates.example/updates/systemninja/sync/"
    Private util As New System.Ninja.Utilities.UtilFunctions
    ''' <summary>
    ''' compare_versions compares this against the line in version.tag, first by character count and
    ''' then numerically.
    ''' </summary>
    Friend version_number As String = "02030600"
    ''' <summary>
    ''' Only /MANUALUPDATE sets this. It decides whether a "no newer version" result shows the
    ''' balloon tip instead of ending silently.
    ''' </summary>
    Private show_negative_update_result As Boolean = False
    Private Declare Function InternetCheckConnection Lib "wininet.dll" Alias "InternetCheckConnectionA" (ByVal lpszUrl As String, ByVal dwFlags As Integer, ByVal dwReserved As Integer) As Boolean
    
    ''' <summary>
    ''' Dispatches on the first command-line argument, and every branch ends the process with End.
    ''' The one exception is a manual update that finds no newer version: it stays alive to show the
    ''' balloon tip.
    ''' </summary>
    Private Sub HiddenForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim parameter As String = Nothing
        Try
            Dim MyCommandLineArgs() As String
            MyCommandLineArgs = Environment.GetCommandLineArgs()
            ' Index 0 is the executable itself, so with no argument this throws. parameter then
            ' stays Nothing and falls through to the Else branch, which ends the process.
            parameter = MyCommandLineArgs(1)
        Catch ex As IndexOutOfRangeException
        End Try
        
        If (InternetConnectionAvailable() = False) Then End

        ' The comparisons are case-sensitive, so "/syncrules" reaches the Else branch and ends.
        If (parameter = "/SYNCRULES") Then
            sync_rules()
        ElseIf (parameter = "/SILENTUPDATE") Then
            download_version_tag()
        ElseIf (parameter = "/MANUALUPDATE") Then
            show_negative_update_result = True
            download_version_tag()
        ElseIf (parameter = "/SUBMITSTATS") Then
            submit_anon_stats()
        Else
            End
        End If
    End Sub

    Public Sub sync_rules()
        ' Download failures are swallowed here. The parsing step below then reads whatever
        ' manifest exists, or its StreamReader throws and the process ends.
        Try
            If Not Directory.Exists(ScriptsDir) Then
                My.Computer.FileSystem.CreateDirectory(ScriptsDir)
            End If
            If IO.File.Exists(aPath & "\systemninja.manifest") Then My.Computer.FileSystem.DeleteFile(aPath & "\systemninja.manifest")
            My.Computer.Network.DownloadFile(url & "systemninja.manifest", aPath & "\systemninja.manifest")
        Catch ex As System.Exception
        End Try
        
        'main function
        Try
            Dim currentscript_names As New List(Of String)
            Dim systemninja_manifest As String = aPath & "\systemninja.manifest"
            Dim sr As New StreamReader(systemninja_manifest)
            Dim parsedLine As String
            parsedLine = sr.ReadLine()

            While parsedLine IsNot Nothing
                ' Each manifest line is a remote path, and the local name is the text after the
                ' last slash. For example, "rules/x/clean.ini" gives "clean.ini"; a line with no
                ' slash is used whole.
                Dim newScriptName As String = parsedLine.Remove(0, parsedLine.LastIndexOf("/") + 1)
                ' Names that resolve outside the scripts folder are skipped without being
                ' downloaded or recorded.
                If Not IsInsideScriptsDir(ScriptsDir & "\" & newScriptName) Then
                    parsedLine = sr.ReadLine()
                    Continue While
                End If
                ' The request URL is the base url, a backslash, then the whole manifest line.
                Dim myRequest As WebRequest = WebRequest.Create(url & "\" & parsedLine)
                Dim myStream As Stream = myRequest.GetResponse().GetResponseStream()
                ' FileMode.OpenOrCreate does not truncate, so removing the old file first keeps a
                ' longer previous copy from leaving trailing bytes.
                util.DeleteIfPermitted(ScriptsDir & "\" & newScriptName)
                Dim bw As New BinaryWriter(New FileStream(ScriptsDir & "\" & newScriptName, FileMode.OpenOrCreate))
                ' New Byte(4096) holds 4097 bytes, while each read asks for at most 4096.
                Dim buffer As Byte() = New Byte(4096) {}
                Dim got_something As Integer = myStream.Read(buffer, 0, 4096)
                While (got_something > 0)
                    bw.Write(buffer, 0, got_something)
                    got_something = myStream.Read(buffer, 0, 4096)
                End While
                myStream.Close()
                bw.Close()
                ' The stored path must match the string Directory.GetFiles returns, because
                ' List.Contains compares exactly and case-sensitively.
                currentscript_names.Add(Path.Combine(ScriptsDir, newScriptName))
                parsedLine = sr.ReadLine()
                Application.DoEvents()
            End While

            sr.Close()
            sr.Dispose()
            
            ' The manifest can only be deleted after the reader above is closed.
            If util.FileAccessible(systemninja_manifest) = True Then My.Computer.FileSystem.DeleteFile(systemninja_manifest)
            ' Pruning runs only when every listed download succeeded; any exception jumps to the
            ' Catch and ends first.
            For Each sFile As String In Directory.GetFiles(ScriptsDir)
                If Not currentscript_names.Contains(sFile) Then
                    File.Delete(sFile)
                End If
            Next
            End
        Catch e As System.Exception
            End
        End Try
    End Sub

    ''' <summary>
    ''' version.tag is fetched into the temp folder with errors swallowed. compare_versions then
    ''' works from whatever file is there.
    ''' </summary>
    Public Sub download_version_tag()
        Try
            File.Delete(My.Computer.FileSystem.SpecialDirectories.Temp & "\version.tag")
            Dim a_url As String = "http://content.updates.example/updates/systemninja/version.tag"
            Dim a_myRequest As WebRequest = WebRequest.Create(a_url)
            Dim a_myStream As Stream = a_myRequest.GetResponse().GetResponseStream()
            Dim a_bw As New BinaryWriter(New FileStream(My.Computer.FileSystem.SpecialDirectories.Temp & "\version.tag", FileMode.OpenOrCreate))
            Dim a_buffer As Byte() = New Byte(4096) {}
            Dim a_gotsomething As Integer = a_myStream.Read(a_buffer, 0, 4096)

            While (a_gotsomething > 0)
                a_bw.Write(a_buffer, 0, a_gotsomething)
                a_gotsomething = a_myStream.Read(a_buffer, 0, 4096)
            End While

            a_myStream.Close()
            a_bw.Close()
        Catch a_e As System.Exception
        End Try
        compare_versions(My.Computer.FileSystem.SpecialDirectories.Temp & "\version.tag")
    End Sub

    ''' <summary>
    ''' Only the first line is ever judged, since each branch ends the process or exits the method.
    ''' </summary>
    Public Sub compare_versions(ByVal versionFilePath As String)
        If Not File.Exists(versionFilePath) Then End

        Dim sr As New StreamReader(versionFilePath)
        Dim contents As String

        While sr.Peek > -1
            contents = sr.ReadLine

            ' For example, "0204" (4 characters) against the 8-character version_number ends the
            ' process.
            If Not contents.Length = version_number.Length Then End

            ' Equal-length digit strings compare as integers. For example, "02040000" gives
            ' 2040000, which exceeds 2030600 from "02030600", so an update is announced.
            If CInt(contents) > CInt(version_number) Then
                Try
                    System_Ninja.UI.new_version_available("YOUR_UPDATE_KEY")
                    End
                Catch ex As Exception
                    End
                End Try
            Else
                ' The process stays alive here; NotifyIcon1_BalloonTipClosed ends it once the tip
                ' is closed or clicked.
                If show_negative_update_result = True Then
                    NotifyIcon1.Visible = True
                    NotifyIcon1.ShowBalloonTip(350)
                    Exit Sub
                End If
                End
            End If
        End While
    End Sub

    Private Sub submit_anon_stats()
        If (InternetConnectionAvailable() = False) Then End

        Dim computerInfo As New Microsoft.VisualBasic.Devices.ComputerInfo()
        ' The name joins the encrypted machine name, today's date as yyyyMMdd, the encrypted user
        ' name and ".stat". AppendText adds to the same file on repeat runs that day.
        Dim bufferFilePath As String = aPath & "\" & util.AES_Encrypt(System.Environment.MachineName, "YOUR_MACHINE_KEY") & DateTime.Today.ToString("yyyyMMdd") & util.AES_Encrypt(System.Environment.UserName, "YOUR_USER_KEY") & ".stat", ftpServerParent As String = "shadbhcbdeshcbned" & "\"

        Dim bufferFile As TextWriter = File.AppendText(bufferFilePath)
        bufferFile.WriteLine("Created=" & DateTime.Today)
        bufferFile.WriteLine("Memory=" & computerInfo.TotalPhysicalMemory)
        bufferFile.WriteLine("OSName=" & computerInfo.OSFullName)
        bufferFile.WriteLine("OSVersion=" & computerInfo.OSVersion)
        bufferFile.WriteLine("OSPlatform=" & computerInfo.OSPlatform)
        bufferFile.WriteLine("AppVersion=" & version_number)
        bufferFile.Close()

        ' The upload folder is the parent, then the year, then the month without padding, so March
        ' gives "3\".
        My.Computer.Network.UploadFile(bufferFilePath, ftpServerParent & Year(Today) & "\" & Month(Today) & "\", "YOUR_FTP_USER", "YOUR_FTP_PASSWORD")
        End
    End Sub

    Private Sub NotifyIcon1_BalloonTipClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.BalloonTipClosed, NotifyIcon1.BalloonTipClicked
        NotifyIcon1.Visible = False
        End
    End Sub

    ''' <summary>
    ''' Both paths are made absolute. The trailing separator keeps a sibling folder such as
    ''' "scripts2\x" from matching "scripts", and the length test rejects the folder itself. Case is
    ''' ignored.
    ''' </summary>
    Private Function IsInsideScriptsDir(ByVal filePath As String) As Boolean
        Dim baseDir As String = Path.GetFullPath(ScriptsDir).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim fullPath As String = Path.GetFullPath(filePath)
        Return fullPath.Length > baseDir.Length AndAlso fullPath.StartsWith(baseDir, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Function InternetConnectionAvailable() As Boolean
        ' Flag 1 makes WinINet try a connection to the given URL. A False result makes the callers
        ' end the process.
        Return InternetCheckConnection("http://content.updates.example/files/confirm.txt", 1, 0)
    End Function
End Class
