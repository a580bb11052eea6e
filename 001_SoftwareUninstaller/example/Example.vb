Imports SoftwareUninstaller

' Fills two InstalledProgram records, as an uninstaller would from the registry, and prints them.
Module Example
    Sub Main()
        ' The uninstall string doubles its quotes, so the stored value wraps the executable's
        ' path, which holds spaces, in quotes before the /S switch.
        Dim editor As New InstalledProgram With {.SoftwareName = "Text Editor", .Publisher = "Example Software",
            .Version = "2.1.0", .InstallLocation = "C:\Program Files\Text Editor",
            .UninstallString = """C:\Program Files\Text Editor\uninstall.exe"" /S", .IconIndex = 1}
        ' Only the name and version are set; the other fields print as whatever InstalledProgram
        ' leaves them.
        Dim player As New InstalledProgram With {.SoftwareName = "Media Player", .Version = "10.4"}
        For Each program As InstalledProgram In {editor, player}
            Console.WriteLine("{0} {1} by {2}, in {3}, icon {4}; uninstall: {5}", program.SoftwareName, program.Version,
                              program.Publisher, program.InstallLocation, program.IconIndex, program.UninstallString)
        Next
    End Sub
End Module
