Public Class frmStartup
    ''' <summary>
    ''' Shows one startup item: its title, its file or command, and what is known of it.
    ''' </summary>
    Public Sub populate(ByVal title As String, ByVal ipath As String, ByVal info As String, ByVal name As String)
        Me.Text = name
        lblTitle.Text = title
        lblPath.Text = ipath
        txtInfo.Text = info
        Me.Show()
    End Sub
End Class
