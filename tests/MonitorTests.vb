Imports Xunit
Imports Monitor = USBprotek.My.MyProject

' USBprotek : le moniteur (Main_Frm, instance par défaut) démarré sans sa clé, la fenêtre de blocage ouverte.
Public MustInherit Class LockedDesktop
    Implements IDisposable
    Protected ReadOnly Stick As New Stick()
    Protected ReadOnly Key As String = "cle" & Guid.NewGuid().ToString("N").Substring(0, 6)

    Protected Sub New(mail As String)
        Stick.SetKey(Key)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbMailto", mail)
        Ui.Run(Sub() Monitor.Forms.Main_Frm.Show())
        Assert.True(Ui.WaitFor(Function() Locked()))
    End Sub

    Protected Shared Function Locked() As Boolean
        Return Monitor.Forms.Main_Frm.valFenOpen = 1 AndAlso Application.OpenForms.OfType(Of USBprotek.Blok_Frm)().Any(Function(f) f.Visible)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub()
                   Monitor.Forms.Main_Frm.Timo.Enabled = False
                   If Locked() Then
                       Monitor.Forms.Blok_Frm.ctrlEND = 1
                       Monitor.Forms.Blok_Frm.Close()
                   End If
                   Monitor.Forms.Main_Frm.Close()
               End Sub)
        For Each p In Process.GetProcessesByName("explorer")
            p.Kill()
        Next
        Stick.Dispose()
    End Sub
End Class

Public Class MonitorTests
    Inherits LockedDesktop

    Public Sub New()
        MyBase.New("")
    End Sub

    Private Shared Function Shells() As Integer
        Return Process.GetProcessesByName("explorer").Length
    End Function

    <Fact>
    Public Sub Lock_ends_the_shell_and_goes_when_the_key_is_back()
        Dim shell = Process.Start("explorer")
        Assert.True(shell.WaitForExit(5000))
        Ui.Run(Sub() Monitor.Forms.Blok_Frm.Close())
        Assert.True(Ui.Read(Function() Locked()))
        IO.File.WriteAllText(IO.Path.Combine(Stick.Root, Key), "cle")
        Assert.True(Ui.WaitFor(Function() Not Locked() AndAlso Monitor.Forms.Main_Frm.valFenOpen = 0))
        Assert.True(Ui.WaitFor(Function() Shells() > 0))
        Ui.Run(Sub() Assert.True(Monitor.Forms.Main_Frm.Timo.Enabled))
    End Sub

    <Fact>
    Public Sub Rebuild_key_needs_the_password_then_unlocks()
        Dim blok = Ui.Read(Function() Monitor.Forms.Blok_Frm)
        Ui.Run(Sub()
                   blok.PwdRecovery.Text = "faux"
                   blok.Safe_Btn.PerformClick()
               End Sub)
        Assert.StartsWith("Désolé le mot de passe", Ui.LastMessage())
        Assert.True(Ui.Read(Function() Locked()))

        Ui.NextFile = Nothing
        Ui.Run(Sub()
                   blok.PwdRecovery.Text = Key
                   blok.Safe_Btn.PerformClick()
               End Sub)
        Assert.StartsWith("L'opération a étais annulé", Ui.LastMessage())
        Assert.True(Ui.Read(Function() Locked() AndAlso Monitor.Forms.Main_Frm.Timo.Enabled))

        Ui.NextFile = IO.Path.Combine(Stick.Root, Key)
        Ui.Run(Sub() blok.Safe_Btn.PerformClick())
        Assert.Contains("USBprotek by Vendor Studio", IO.File.ReadAllText(IO.Path.Combine(Stick.Root, Key)))
        Assert.True(IO.File.Exists(IO.Path.Combine(Stick.Root, "autorun.inf")))
        Assert.True(IO.File.Exists(IO.Path.Combine(Stick.Root, "icousb.ico")))
        Assert.True(Ui.WaitFor(Function() Not Locked() AndAlso Monitor.Forms.Main_Frm.Timo.Enabled))
    End Sub

    <Fact>
    Public Sub Mail_button_without_address_only_tells_so()
        Ui.Run(Sub() Monitor.Forms.Blok_Frm.sendPWDmailto.PerformClick())
        Assert.StartsWith("Désolé il semblerait qu'aucun mail", Ui.LastMessage())
        Assert.True(Ui.Read(Function() Locked()))
    End Sub
End Class

' Les mails de clé : la fenêtre de blocage envoie la clé à usbMailto, par le serveur de remplacement de stubs/.
Public Class LockMailTests
    Inherits LockedDesktop

    Public Sub New()
        MyBase.New("moi@exemple.test")
    End Sub

    Private Sub SendPassword()
        Ui.Run(Sub() Monitor.Forms.Blok_Frm.sendPWDmailto.PerformClick())
    End Sub

    <Fact>
    Public Sub Mail_button_sends_the_key_to_usbMailto()
        Using server As New SmtpStub()
            SendPassword()
            Assert.True(Ui.WaitFor(Function() server.Mails().Length = 1))
            Assert.Contains("To: moi@exemple.test", server.Mails()(0))
            Assert.Contains("-> " & Key & " <-", server.Mails()(0))
            Assert.Equal("Votre mot de passe a étais renvoyé vers le mail que vous avez choisi.", Ui.LastMessage())
        End Using
    End Sub

    <Fact>
    Public Sub Mail_failure_is_written_to_the_error_file()
        Dim errors = IO.Path.Combine(Application.StartupPath, "msgERROR-USBprotek.txt")
        IO.File.Delete(errors)
        SendPassword()
        Assert.Contains("Kev_EnvoieMail() -- ", IO.File.ReadAllText(errors))
    End Sub
End Class
