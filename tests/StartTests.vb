' Starts each program as its own process from the install folder, then polls the X window tree
' until a window with the expected title appears or the process ends. Each process is killed
' afterwards, whatever the result.
Imports Xunit

' Chaque programme démarre comme sa commande du README le lance (depuis bin/, sous le Xvfb des tests) et ouvre sa fenêtre.
Public Class StartTests

    ''' <summary>
    ''' Reading all output before WaitForExit keeps a full pipe from blocking xwininfo.
    ''' </summary>
    Public Shared Function WindowTitles() As String
        Dim p As New Process()
        p.StartInfo = New ProcessStartInfo("xwininfo", "-root -tree") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        p.Start()
        Dim text = p.StandardOutput.ReadToEnd()
        p.WaitForExit()
        Return text
    End Function

    Public Shared Function StartsWithWindow(p As Process, title As String) As Boolean
        Try
            Dim limit = DateTime.Now.AddSeconds(20)
            While DateTime.Now < limit AndAlso Not p.HasExited
                ' xwininfo prints titles in double quotes, so the leading quote anchors the match
                ' at the start of the title. It polls every 300 ms for up to 20 s.
                If WindowTitles().Contains("""" & title) Then Return True
                Threading.Thread.Sleep(300)
            End While
            Return False
        Finally
            ' Runs on every path, so no started program survives the test.
            If Not p.HasExited Then p.Kill()
            p.WaitForExit()
        End Try
    End Function

    <Fact>
    Public Sub Updater_opens_its_window()
        Assert.True(StartsWithWindow(Ui.StartInstalled("mono", "updt.exe"), "Outils de mise à jour du logiciel "))
    End Sub

    <Fact>
    Public Sub Monitor_locks_without_key()
        ' A key value found on no stick makes the monitor show its lock window.
        Stick.SetKey("absente")
        Assert.True(StartsWithWindow(Ui.StartMonitor(), "USBprotek is ON"))
    End Sub

    <Fact>
    Public Sub Panel_opens_its_window()
        Assert.True(StartsWithWindow(Ui.StartInstalled("mono", "USBprotek_cfg.exe"), "Configuration USBprotek"))
    End Sub
End Class
