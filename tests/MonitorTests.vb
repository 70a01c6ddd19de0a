Imports Xunit
Imports Monitor = USBprotek.My.MyProject

' 002_USBprotek : le moniteur (Main_Frm, instance par défaut) et sa fenêtre de blocage, sur le fil d'interface.
Public Class MonitorTests
    Implements IDisposable
    Private ReadOnly Stick As New Stick()
    Private ReadOnly Key As String = "cle" & Guid.NewGuid().ToString("N").Substring(0, 6)

    Public Sub New()
        Stick.SetKey(Key)
        Ui.Run(Sub() Monitor.Forms.Main_Frm.Show())
        Assert.True(Ui.WaitFor(Function() Locked()))
    End Sub

    Private Shared Function Locked() As Boolean
        Return Monitor.Forms.Main_Frm.valFenOpen = 1 AndAlso Application.OpenForms.OfType(Of USBprotek.Blok_Frm)().Any(Function(f) f.Visible)
    End Function

    Private Shared Function Shells() As Integer
        Return Process.GetProcessesByName("explorer").Length
    End Function

    <Fact>
    Public Sub Lock_ends_the_shell_and_goes_when_the_key_is_back()
        Dim shell = Process.Start("explorer")
        Assert.True(shell.WaitForExit(5000))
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

        Ui.NextFile = IO.Path.Combine(Stick.Root, Key)
        Ui.Run(Sub()
                   blok.PwdRecovery.Text = Key
                   blok.Safe_Btn.PerformClick()
               End Sub)
        Assert.Contains("USBprotek by Vendor Studio", IO.File.ReadAllText(IO.Path.Combine(Stick.Root, Key)))
        Assert.True(IO.File.Exists(IO.Path.Combine(Stick.Root, "autorun.inf")))
        Assert.True(IO.File.Exists(IO.Path.Combine(Stick.Root, "icousb.ico")))
        Assert.True(Ui.WaitFor(Function() Not Locked() AndAlso Monitor.Forms.Main_Frm.Timo.Enabled))
    End Sub

    <Fact>
    Public Sub Mail_button_without_address_only_tells_so()
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbMailto", "")
        Ui.Run(Sub() Monitor.Forms.Blok_Frm.sendPWDmailto.PerformClick())
        Assert.StartsWith("Désolé il semblerait qu'aucun mail", Ui.LastMessage())
        Assert.True(Ui.Read(Function() Locked()))
    End Sub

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
