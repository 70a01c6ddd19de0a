' Drives the updater's default Main_Frm on Ui's thread. Its load reads updtCONF.ini into text
' boxes and navigates to the vendor page. Tests then push the browser to URLs read from those same
' boxes, so the form's DocumentCompleted comparisons match. They check killed monitors, a download
' served by a local HttpListener, the started setup, and the end page. A monitor started through
' Ui.StartMonitor is the process the form kills by name.
Imports System.Reflection
Imports Xunit
Imports Updater = updt.My.MyProject

' updt : la fenêtre de mise à jour (instance par défaut de Main_Frm) lit updtCONF.ini et suit les pages.
Public Class UpdaterTests
    Implements IDisposable
    ''' <summary>
    ''' The same "temp" variable the form uses as its download folder, so the test finds the setup
    ''' file there.
    ''' </summary>
    Private ReadOnly Temp As String = Environment.GetEnvironmentVariable("temp")

    Private Shared Function Form() As updt.Main_Frm
        Return Updater.Forms.Main_Frm
    End Function

    Private Sub Open()
        Ui.Run(Sub() Form().Show())
    End Sub

    ''' <summary>
    ''' The URL is read first and navigated afterwards, keeping the exact text that
    ''' DocumentCompleted compares.
    ''' </summary>
    Private Sub Reach(page As Func(Of String))
        Dim url = Ui.Read(page)
        Ui.Run(Sub() Form().WB_web.Navigate(url))
    End Sub

    <Fact>
    Public Sub Reads_the_ini_and_opens_the_vendor_page()
        Open()
        Assert.Equal("Outils de mise à jour du logiciel USBprotek", Ui.Read(Function() Form().Text))
        Assert.Equal("USBprotek_setup.exe", Ui.Read(Function() Form().NameSoftUPDT_txt.Text))
        ' Navigation completes asynchronously, so this polls until the recorded URL equals
        ' LinkPAGE.
        Assert.True(Ui.WaitFor(Function() Form().AbsoluteUri_txt.Text = Form().LinkPAGE_txt.Text AndAlso Form().LinkPAGE_txt.Text.StartsWith("http://localhost:")))
    End Sub

    <Fact>
    Public Sub Update_page_ends_the_program()
        Open()
        ' Reaching the page-download URL kills every process named by killAPP, so the monitor must
        ' exit.
        Dim app = Ui.StartMonitor()
        Reach(Function() Form().LinkPageDownload_txt.Text)
        Assert.True(app.WaitForExit(10000))
        ' la page a un cadre : son chargement fini, la page reste la même et rien ne se relance
        Dim again = Ui.StartMonitor()
        ' A completion for a frame URL matches no link box, so nothing is killed and the second
        ' monitor still runs after 2 s.
        Ui.Run(Sub() GetType(WebBrowser).GetMethod("OnDocumentCompleted", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form().WB_web, {New WebBrowserDocumentCompletedEventArgs(New Uri("http://localhost:8750/cadre.html"))}))
        Assert.False(again.WaitForExit(2000))
        again.Kill()
    End Sub

    <Fact>
    Public Sub Download_page_fetches_starts_the_update_and_shows_the_end_page()
        Open()
        Dim setup = IO.Path.Combine(Temp, "USBprotek_setup.exe")
        ' Old content that the download must replace.
        IO.File.WriteAllText(setup, "ancienne")
        Dim server As New Net.HttpListener()
        ' Listens on the scheme, host and port of LinkDownload, so the form's download reaches it.
        server.Prefixes.Add(New Uri(Ui.Read(Function() Form().LinkDownload_txt.Text)).GetLeftPart(UriPartial.Authority) & "/")
        server.Start()
        ' Serves exactly one request, then finishes the task.
        Dim serving = Threading.Tasks.Task.Run(Sub()
                                                   Dim context = server.GetContext()
                                                   ' la mise à jour servie est un exe .NET, que Mono sait lancer (ici l'outil de mise à jour lui-même)
                                                   Dim body = IO.File.ReadAllBytes(IO.Path.Combine(Application.StartupPath, "updt.exe"))
                                                   context.Response.OutputStream.Write(body, 0, body.Length)
                                                   context.Response.Close()
                                               End Sub)
        Try
            Dim app = Ui.StartMonitor()
            Reach(Function() Form().LinkSoftDownload_txt.Text)
            Assert.True(serving.Wait(10000))
            Assert.True(app.WaitForExit(10000))
            Assert.True(Ui.WaitFor(Function() Form().AbsoluteUri_txt.Text.EndsWith("/fin.html")))
            Assert.Equal(IO.File.ReadAllBytes(IO.Path.Combine(Application.StartupPath, "updt.exe")), IO.File.ReadAllBytes(setup))
            Assert.True(Ui.WaitFor(Function() Ui.Exec("pgrep", "-f USBprotek_setup.exe") = 0))
        Finally
            ' Closes the listener and kills the started setup even when an assertion fails.
            server.Close()
            Ui.Exec("pkill", "-f USBprotek_setup.exe")
        End Try
    End Sub

    <Fact>
    Public Sub Missing_ini_leaves_the_fields_empty_and_the_window_open()
        ' With the ini moved aside every lookup returns its "" default, yet the window stays open.
        ' The file is restored in Finally.
        Dim ini = IO.Path.Combine(Application.StartupPath, "updtCONF.ini")
        IO.File.Move(ini, ini & ".bak")
        Try
            Open()
            Assert.Equal("", Ui.Read(Function() Form().NameSoft_txt.Text & Form().LinkPAGE_txt.Text))
            Assert.True(Ui.Read(Function() Form().Visible))
        Finally
            IO.File.Move(ini & ".bak", ini)
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() Form().Close())
    End Sub
End Class
