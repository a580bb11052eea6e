''' <summary>
''' Known startup items: StartupData.txt, shipped inside this assembly, holds one
''' name-TAB-description line per item.
''' </summary>
Public Class StartupData
    Dim known As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Public Sub New()
        Using sr As New IO.StreamReader(GetType(StartupData).Assembly.GetManifestResourceStream("StartupManager.StartupData.txt"))
            While sr.Peek > -1
                Dim fields() As String = sr.ReadLine().Split(ControlChars.Tab)
                known(fields(0)) = fields(1)
            End While
        End Using
    End Sub

    ''' <summary>
    ''' Takes a task file's path, a Startup file's name or a registry value's name, and matches the
    ''' file-name part of it.
    ''' </summary>
    Public Function GetDetails(ByVal name As String) As String
        Dim fileName As String = name.Substring(name.LastIndexOfAny({"\"c, "/"c}) + 1)
        If known.ContainsKey(fileName) Then Return known(fileName)
        Return "No details are known for this startup item."
    End Function
End Class
