Imports System.IO, System_Ninja.API, System_Ninja.UI, DevComponents.DotNetBar

''' <summary>
''' Form that lets the user download optional plugins, one button per plugin; each button runs the
''' download on a worker thread while the form keeps pumping its message loop, then shows the button
''' as "Installed" once the plugin's dll is on disk.
''' </summary>
Public Class GetPlugins
    ''' <summary>
    ''' Worker thread for the current download; a new thread is created for each click.
    ''' </summary>
    Dim trd As Threading.Thread
    ''' <summary>
    ''' Handshake between a click handler and download_plugin: the handler sets it True before
    ''' starting the worker, the worker sets it False when it finishes, and the handler polls it
    ''' until then.
    ''' </summary>
    Dim downloading_now As Boolean = False

    ''' <summary>
    ''' Marks plugins that are already present, judged only by whether each plugin's dll exists
    ''' under the plugins folder beside the entry executable.
    ''' </summary>
    Private Sub GetPlugins_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        pnlBG.AutoScroll = True
        translate_form(Me)
        ' For an executable at C:\App\app.exe this checks C:\App\plugins\Registry
        ' Cleaner\RegistryCleaner.ninjaplugin.dll; the png is not checked.
        If File.Exists(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Registry Cleaner\RegistryCleaner.ninjaplugin.dll") Then
            ' The click handlers later compare button text against this same translated string to
            ' decide which buttons to re-enable, so both places must use the same key.
            btnRegistryCleaner.Text = get_string("Installed")
            btnRegistryCleaner.Enabled = False
        End If

        If File.Exists(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\FileAnalyzr\FileAnalyzr.ninjaplugin.dll") Then
            btnFileAnalyzr.Text = get_string("Installed")
            btnFileAnalyzr.Enabled = False
        End If

        If File.Exists(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Windows Service Manager\WindowsServiceManager.ninjaplugin.dll") Then
            btnServiceManager.Text = get_string("Installed")
            btnServiceManager.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each plugin button follows the same pattern: start the worker with the plugin key, lock the
    ''' buttons, wait, restore the buttons, then check the disk to see whether the install
    ''' succeeded.
    ''' </summary>
    Private Sub btnRegistryCleaner_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegistryCleaner.Click
        downloading_now = True
        ' The key passed to Start must match one of the strings tested in download_plugin exactly;
        ' an unknown key downloads nothing and only clears the flag.
        trd = New Threading.Thread(AddressOf download_plugin)
        trd.IsBackground = True
        trd.Start("registrycleaner")
        Me.Cursor = Cursors.WaitCursor
        ' All buttons are disabled because Application.DoEvents in the wait loop still processes
        ' clicks, which could otherwise start a second download and overwrite trd and the shared
        ' flag.
        btnRegistryCleaner.Enabled = False
        btnFileAnalyzr.Enabled = False
        btnServiceManager.Enabled = False

        ' Sleeps 50 ms per pass, then pumps pending messages so the form repaints and stays
        ' responsive; the loop ends only when the worker clears downloading_now.
        While downloading_now = True
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        End While

        Me.Cursor = Cursors.Default
        btnRegistryCleaner.Enabled = True
        ' Other buttons are re-enabled only if they do not already show "Installed", so earlier
        ' installs stay locked.
        If btnFileAnalyzr.Text <> get_string("Installed") Then btnFileAnalyzr.Enabled = True
        If btnServiceManager.Text <> get_string("Installed") Then btnServiceManager.Enabled = True

        ' Success is judged by whether the dll exists, not by whether an exception occurred; if
        ' the download failed, the button stays enabled so the user can retry.
        If File.Exists(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Registry Cleaner\RegistryCleaner.ninjaplugin.dll") Then
            btnRegistryCleaner.Text = get_string("Installed")
            btnRegistryCleaner.Enabled = False
            reset_plugins_selection()
        End If
    End Sub

    ''' <summary>
    ''' Runs on the worker thread. It creates the plugin folder, then downloads the plugin files
    ''' into it in order: dll, then png, plus an html page for one key.
    ''' </summary>
    Private Sub download_plugin(ByVal plugin As String)
        Try
            If plugin = "registrycleaner" Then
                ' CreateDirectory does nothing when the folder already exists, so repeated
                ' attempts do not fail here.
                Directory.CreateDirectory(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Registry Cleaner\")
                ' The dll is fetched before the png, so if the png download fails the dll may
                ' already exist and the click handler will still mark the plugin as installed.
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/RegistryCleaner/RegistryCleaner.ninjaplugin.dll", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Registry Cleaner\RegistryCleaner.ninjaplugin.dll")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/RegistryCleaner/RegistryCleaner.ninjaplugin.png", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Registry Cleaner\RegistryCleaner.ninjaplugin.png")
            End If
            If plugin = "ninjascripteditor" Then
                Directory.CreateDirectory(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\NinjaScript Editor\")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/NinjaScriptEditor/NinjaScriptEditor.ninjaplugin.dll", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\NinjaScript Editor\NinjaScriptEditor.ninjaplugin.dll")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/NinjaScriptEditor/NinjaScriptEditor.ninjaplugin.png", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\NinjaScript Editor\NinjaScriptEditor.ninjaplugin.png")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/NinjaScriptEditor/ninjascript.html", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\NinjaScript Editor\ninjascript.html")
            End If
            If plugin = "fileanalyzr" Then
                Directory.CreateDirectory(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\FileAnalyzr\")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/FileAnalyzr/FileAnalyzr.ninjaplugin.dll", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\FileAnalyzr\FileAnalyzr.ninjaplugin.dll")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/FileAnalyzr/FileAnalyzr.ninjaplugin.png", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\FileAnalyzr\FileAnalyzr.ninjaplugin.png")
            End If
            If plugin = "servicemanager" Then
                Directory.CreateDirectory(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Windows Service Manager\")
                ' The remote path encodes spaces as %20, while the local folder name keeps literal
                ' spaces.
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/Windows%20Service%20Manager/WindowsServiceManager.ninjaplugin.dll", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Windows Service Manager\WindowsServiceManager.ninjaplugin.dll")
                My.Computer.Network.DownloadFile("http://content.downloads.example/updates/systemninja/plugins/Windows%20Service%20Manager/WindowsServiceManager.ninjaplugin.png", Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Windows Service Manager\WindowsServiceManager.ninjaplugin.png")
            End If
        Catch ex As Exception
            ' Any failure in any step is reported by its message and then swallowed, so control
            ' always reaches the flag reset below.
            MessageBoxEx.Show(ex.Message)
        End Try

        ' Cleared after the Try block so the waiting click handler's loop ends on both success and
        ' failure.
        downloading_now = False
    End Sub

    ''' <summary>
    ''' Returns the translation of the given key, used for the "Installed" label.
    ''' </summary>
    Private Function get_string(ByVal str As String) As String
        Return translate_string(str)
    End Function

    ''' <summary>
    ''' Same sequence as the registry cleaner button, using the "fileanalyzr" key and the
    ''' FileAnalyzr dll path.
    ''' </summary>
    Private Sub btnFileAnalyzr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFileAnalyzr.Click
        downloading_now = True
        trd = New Threading.Thread(AddressOf download_plugin)
        trd.IsBackground = True
        trd.Start("fileanalyzr")
        Me.Cursor = Cursors.WaitCursor
        btnRegistryCleaner.Enabled = False
        btnFileAnalyzr.Enabled = False
        btnServiceManager.Enabled = False

        While downloading_now = True
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        End While

        Me.Cursor = Cursors.Default
        ' Here the other buttons are restored before this plugin's own button, which is re-enabled
        ' unconditionally and then disabled again if its dll now exists.
        If btnRegistryCleaner.Text <> get_string("Installed") Then btnRegistryCleaner.Enabled = True
        If btnServiceManager.Text <> get_string("Installed") Then btnServiceManager.Enabled = True
        btnFileAnalyzr.Enabled = True
        If File.Exists(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\FileAnalyzr\FileAnalyzr.ninjaplugin.dll") Then
            btnFileAnalyzr.Text = get_string("Installed")
            btnFileAnalyzr.Enabled = False
            reset_plugins_selection()
        End If
    End Sub

    ''' <summary>
    ''' Same sequence for the "servicemanager" key; its local folder is "Windows Service Manager".
    ''' </summary>
    Private Sub btnServiceManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnServiceManager.Click
        downloading_now = True
        trd = New Threading.Thread(AddressOf download_plugin)
        trd.IsBackground = True
        trd.Start("servicemanager")
        Me.Cursor = Cursors.WaitCursor
        btnRegistryCleaner.Enabled = False
        btnFileAnalyzr.Enabled = False
        btnServiceManager.Enabled = False

        While downloading_now = True
            Threading.Thread.Sleep(50)
            Application.DoEvents()
        End While

        Me.Cursor = Cursors.Default
        If btnRegistryCleaner.Text <> get_string("Installed") Then btnRegistryCleaner.Enabled = True
        If btnFileAnalyzr.Text <> get_string("Installed") Then btnFileAnalyzr.Enabled = True
        btnServiceManager.Enabled = True
        If File.Exists(Path.GetDirectoryName(Reflection.Assembly.GetEntryAssembly.Location) + "\plugins\Windows Service Manager\WindowsServiceManager.ninjaplugin.dll") Then
            btnServiceManager.Text = get_string("Installed")
            btnServiceManager.Enabled = False
            reset_plugins_selection()
        End If
    End Sub

    Private Sub pnlBG_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlBG.Paint
    End Sub
End Class
