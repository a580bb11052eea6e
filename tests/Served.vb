''' <summary>
''' The tests' own folder, served by the stand-in server (stubs/server.sh) on 127.0.0.1 port 80
''' under the server names that the parts use.
''' </summary>
Public Module Served
    Public ReadOnly Bin As String = Path.GetDirectoryName(GetType(Served).Assembly.Location)
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "served-" & Guid.NewGuid().ToString("N"))
    ''' <summary>Where the plug-in screens keep plug-ins: beside the entry assembly, the test host.</summary>
    Public ReadOnly Plugins As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly().Location), "plugins")

    Public Sub Put(ByVal relativePath As String, ByVal content As String)
        Dim target As String = Path.Combine(Root, relativePath)
        Directory.CreateDirectory(Path.GetDirectoryName(target))
        File.WriteAllText(target, content)
    End Sub

    ''' <summary>Runs stubs/server.sh: "start" serves Root, "stop" ends it.</summary>
    Public Sub Server(ByVal command As String)
        Directory.CreateDirectory(Root)
        Using script As Process = Process.Start("bash", String.Format("""{0}"" {1} ""{2}""", Path.Combine(Bin, "server.sh"), command, Root))
            script.WaitForExit()
            Assert.Equal(0, script.ExitCode)
        End Using
    End Sub
End Module
