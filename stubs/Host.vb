' Stand-in for the host program that the plug-in screens and cleansync plug into (System_Ninja.API,
' System_Ninja.UI): it knows English only and has no update window. Its Main does the host's part in
' starting a plug-in screen: StandInHost.exe <plug-in assembly> <form class>.
Namespace System_Ninja

    Public Module API

        Public Function translate_string(ByVal text As String) As String
            Return text
        End Function

        ''' <summary>
        ''' Asks for a file and writes one line per row, its columns separated by tabs.
        ''' </summary>
        Public Sub save_listview_to_log(ByVal listview As ListView)
            Using dialog As New SaveFileDialog()
                If dialog.ShowDialog() <> DialogResult.OK Then Exit Sub
                Using writer As New StreamWriter(dialog.FileName)
                    For Each row As ListViewItem In listview.Items
                        writer.WriteLine(String.Join(vbTab, row.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text)))
                    Next
                End Using
            End Using
        End Sub

    End Module

    Public Module UI

        Public Sub translate_form(ByVal form As Control)
            form.Text = translate_string(form.Text)
            For Each child As Control In form.Controls
                translate_form(child)
            Next
        End Sub

        Public Sub translate_external_form(ByVal form As Form)
            translate_form(form)
        End Sub

        Public Function plugin_call_string(ByVal text As String) As String
            Return translate_string(text)
        End Function

        ''' <summary>
        ''' The host reloads its list of installed plug-ins; the stand-in prints it.
        ''' </summary>
        Public Sub reset_plugins_selection()
            Dim plugins As String = Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location), "plugins")
            For Each folder As String In Directory.GetDirectories(plugins)
                Console.WriteLine("plugin: " & Path.GetFileName(folder))
            Next
        End Sub

        Public Sub new_version_available(ByVal key As String)
            Console.WriteLine("A new version is available.")
        End Sub

    End Module

End Namespace

Module StandInHost

    Sub Main(ByVal args() As String)
        Dim plugin As Reflection.Assembly = Reflection.Assembly.LoadFrom(args(0))
        Application.Run(CType(Activator.CreateInstance(plugin.GetType(args(1), True)), Form))
    End Sub

End Module
