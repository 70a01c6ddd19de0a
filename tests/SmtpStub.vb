' Le serveur SMTP de remplacement (stubs/smtp_server.py) sur 127.0.0.1:8025, où xunit.console.exe.config envoie les mails.
Public Class SmtpStub
    Implements IDisposable
    ''' <summary>
    ''' Each instance gets its own folder, where the server stores each received mail as one file.
    ''' </summary>
    Private ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "mails" & Guid.NewGuid().ToString("N"))
    Private ReadOnly Server As Process

    Public Sub New()
        Dim home = Environment.GetEnvironmentVariable("HOME")
        Dim args = {IO.Path.Combine(Ui.Install, "..", "stubs", "smtp_server.py"), "127.0.0.1", "8025", home & "/smtp-cert.pem", home & "/smtp-key.pem", Folder}
        ' Arguments: script, address, port, certificate and key taken from HOME, then the mail
        ' folder.
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", String.Join(" ", args)) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the server prints its first line, so mails sent after the constructor are
        ' not lost.
        Server.StandardOutput.ReadLine() ' smtp ready
    End Sub

    Public Function Mails() As String()
        If Not IO.Directory.Exists(Folder) Then Return {}
        ' Returns an empty array before the first mail creates the folder. Otherwise mails are
        ' ordered by file name.
        Return IO.Directory.GetFiles(Folder).OrderBy(Function(f) f).Select(Function(f) IO.File.ReadAllText(f)).ToArray()
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
    End Sub
End Class
