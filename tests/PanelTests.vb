' Drives the configuration panel's default Main_Frm instance on Ui's shared interface thread and
' checks what it leaves behind: registry values, files on a Stick folder, mails received by
' SmtpStub, and message box texts captured by Ui. Each test starts with Open, which sets the key
' and options before showing the form, so the form's load always reads a known state. Dialogs are
' answered by Ui's timer. LastMessage gives the text of the latest message box, and NextFile is
' typed into the next file dialog. Dispose closes the form after every test.
Imports System.Reflection
Imports Microsoft.Win32
Imports Xunit
Imports Panel = USBprotek_cfg.My.MyProject

' USBprotek_cfg : le panneau de configuration (instance par défaut de Main_Frm), ses dialogues répondus comme par un utilisateur.
Public Class PanelTests
    Implements IDisposable
    ''' <summary>
    ''' Full-path form for Registry.GetValue/SetValue. Open deletes the same subtree through
    ''' Registry.CurrentUser.
    ''' </summary>
    Private Const Options As String = "HKEY_CURRENT_USER\Software\USBprotek"

    ''' <summary>
    ''' The form lives on Ui's thread, so it is only touched inside Ui.Run or Ui.Read.
    ''' </summary>
    Private Shared Function Form() As USBprotek_cfg.Main_Frm
        Return Panel.Forms.Main_Frm
    End Function

    ''' <summary>
    ''' The order matters: the key and options must be written before Show, because the form's load
    ''' reads them. Passing False means a missing subtree is not an error, and the default mail
    ''' writes an empty usbMailto.
    ''' </summary>
    Private Shared Sub Open(key As String, Optional mail As String = "")
        Stick.SetKey(key)
        Registry.CurrentUser.DeleteSubKeyTree("Software\USBprotek", False)
        Registry.SetValue(Options, "usbMailto", mail)
        Ui.Run(Sub() Form().Show())
    End Sub

    ' un clic de souris : la case se coche ou se décoche, puis l'événement Click
    Private Shared Sub UserClick(control As Control)
        ' PerformClick exists only on buttons, so check boxes go through the protected OnClick by
        ' reflection. Callers wrap this in Ui.Run.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Returns True when the form's key handler left Handled False, that is, the character was
    ''' accepted. For example, "#" is expected to set Handled, so Typed returns False.
    ''' </summary>
    Private Shared Function Typed(c As Char) As Boolean
        Dim e As New KeyPressEventArgs(c)
        Ui.Run(Sub() GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Form().Pwd_1, {e}))
        Return Not e.Handled
    End Function

    ''' <summary>
    ''' Both steps run in one synchronous UI call. Message boxes that the click opens are answered
    ''' by Ui's timer while Invoke waits.
    ''' </summary>
    Private Shared Sub ClickKeyButton(password As String)
        Ui.Run(Sub()
                   Form().Pwd_1.Text = password
                   Form().ModifKey_Btn.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub Reads_key_and_options_from_the_registry()
        ' With an empty key the button offers creation, and the mail option shows up in
        ' MailClientSend.
        Open("", "moi@exemple.test")
        Assert.Equal("Créer clé d'accés", Ui.Read(Function() Form().ModifKey_Btn.Text))
        Assert.Equal("moi@exemple.test", Ui.Read(Function() Form().MailClientSend.Text))
        ' Closing and reopening makes the form load again, this time with a key.
        Ui.Run(Sub() Form().Close())
        Open("secret1")
        Assert.Equal("Modifier clé d'accés", Ui.Read(Function() Form().ModifKey_Btn.Text))
    End Sub

    <Fact>
    Public Sub Create_key_writes_it_on_the_stick()
        Open("")
        ' An empty password is refused with a message before any file dialog.
        ClickKeyButton("")
        Assert.Equal("Vous n'avez saisi aucun mot de passe de clé d'accès !", Ui.LastMessage())
        Using stick As New Stick()
            ' NextFile is set before the click, so the save dialog answers with this path on the
            ' stick.
            Ui.NextFile = IO.Path.Combine(stick.Root, "cle42")
            ClickKeyButton("cle42")
            Assert.Equal({"USBprotek by NORLATOR MEDIA", "http://www.software.example/USBprotek", "support@software.example"}, IO.File.ReadAllLines(IO.Path.Combine(stick.Root, "cle42")))
            Assert.True(IO.File.Exists(IO.Path.Combine(stick.Root, "autorun.inf")))
            Assert.True(IO.File.Exists(IO.Path.Combine(stick.Root, "icousb.ico")))
            ' The new key also goes back to the registry value that Stick.SetKey writes.
            Assert.Equal("cle42", Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing))
            Assert.StartsWith("USBprotek a étais correctement configuré.", Ui.LastMessage())
        End Using
    End Sub

    <Fact>
    Public Sub Create_key_mails_it_to_the_typed_address()
        Open("")
        ' The server must be ready before the click, since the mail is sent during it.
        Using stick As New Stick(), server As New SmtpStub()
            Ui.Run(Sub() Form().MailClientSend.Text = "moi@exemple.test")
            Ui.NextFile = IO.Path.Combine(stick.Root, "cle77")
            ClickKeyButton("cle77")
            Assert.Equal(1, server.Mails().Length)
            Assert.Contains("To: moi@exemple.test", server.Mails()(0))
            Assert.Contains("-> cle77 <-", server.Mails()(0))
        End Using
    End Sub

    <Fact>
    Public Sub Change_key_needs_the_old_password()
        ' A wrong old password is refused. The right one ends the running monitor within 5 s and
        ' switches the button to saving.
        Open("ancien")
        ClickKeyButton("faux")
        Assert.StartsWith("Désolé le mot de passe de clé d'accès saisie n'est pas valide", Ui.LastMessage())
        Dim running = Ui.StartMonitor()
        ClickKeyButton("ancien")
        Assert.True(running.WaitForExit(5000))
        Assert.Equal("Enregistrer clé", Ui.Read(Function() Form().ModifKey_Btn.Text))
        Using stick As New Stick()
            Ui.NextFile = IO.Path.Combine(stick.Root, "nouveau")
            ClickKeyButton("nouveau")
            Assert.True(IO.File.Exists(IO.Path.Combine(stick.Root, "nouveau")))
            Assert.Equal("nouveau", Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing))
        End Using
    End Sub

    <Fact>
    Public Sub Password_takes_only_letters_and_digits()
        Open("")
        ' AndAlso requires each character to be accepted, including Backspace.
        Assert.True(Typed("a"c) AndAlso Typed("7"c) AndAlso Typed(ControlChars.Back))
        ' OrElse fails the test if any of these characters is accepted.
        Assert.False(Typed("#"c) OrElse Typed(" "c) OrElse Typed("-"c))
    End Sub

    <Fact>
    Public Sub Closing_saves_the_options_and_starts_the_monitor()
        Open("secret2")
        Ui.Run(Sub()
                   UserClick(Form().chkSTART)
                   UserClick(Form().chkOPENapp)
               End Sub)
        ' lancé depuis un autre dossier, le panneau inscrit quand même le moniteur de son propre dossier dans Run
        Dim folder = Environment.CurrentDirectory
        Environment.CurrentDirectory = IO.Path.GetTempPath()
        Try
            Ui.Run(Sub() Form().Close())
            ' Closing writes the ticked options as "1", registers the monitor in Run and starts
            ' it, which pgrep finds.
            Assert.Equal("1", Registry.GetValue(Options, "usbS", Nothing))
            Assert.Equal(IO.Path.Combine(Application.StartupPath, "USBprotek.exe"), Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "USBprotek", ""))
            Assert.Equal("1", Registry.GetValue(Options, "usbOne", Nothing))
            Assert.True(Ui.WaitFor(Function() Ui.Exec("pgrep", "-f bin.USBprotek.exe") = 0))
        Finally
            Environment.CurrentDirectory = folder
            ' Runs in Finally so the started monitor never outlives the test.
            Ui.Exec("pkill", "-f bin.USBprotek.exe")
        End Try
        ' Open is not called here, so the saved options remain. Unticking START and closing
        ' empties usbS and removes the Run value.
        Stick.SetKey("secret2")
        Ui.Run(Sub()
                   Form().Show()
                   UserClick(Form().chkSTART)
                   Form().Close()
               End Sub)
        Assert.Equal("", Registry.GetValue(Options, "usbS", Nothing))
        Assert.Null(Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "USBprotek", Nothing))
    End Sub

    <Fact>
    Public Sub Start_options_are_refused_without_a_key_or_when_running()
        Open("")
        ' While a monitor runs, ticking chkOPENapp is refused. Kill comes after Ui.Run, which
        ' returns only once the handler and its message box are done.
        Dim running = Ui.StartMonitor()
        Ui.Run(Sub() UserClick(Form().chkOPENapp))
        running.Kill()
        Assert.Equal("USBprotek est déja en cour d'activité.", Ui.LastMessage())
        ' With no key both options are refused, so neither stays checked.
        Ui.Run(Sub() UserClick(Form().chkSTART))
        Assert.StartsWith("Aucune configuration de clé d'accès", Ui.LastMessage())
        Ui.Run(Sub() UserClick(Form().chkOPENapp))
        Assert.False(Ui.Read(Function() Form().chkSTART.Checked OrElse Form().chkOPENapp.Checked))
    End Sub

    <Fact>
    Public Sub Free_version_keeps_its_options_locked_and_helps()
        Open("")
        ' Without a key every premium option is disabled. OrElse fails on the first enabled one.
        Assert.False(Ui.Read(Function() Form().chkUPDATE.Enabled OrElse Form().chk_CTRLONE.Enabled OrElse Form().chkFENOPTION.Enabled OrElse
                                        Form().chkMESS.Enabled OrElse Form().txtDEFIL.Enabled OrElse Form().URLimgPerso.Enabled OrElse
                                        Form().erazIMG_Btn.Enabled OrElse Form().chkNoimage.Enabled))
        Ui.Run(Sub() Form().Help_formPWD.PerformClick())
        Assert.Equal("Choisissez une clé d'accès chiffres/lettre uniquement, évitez les accents", Ui.LastMessage())
        Assert.Equal("Plus d'infos...", Ui.Read(Function() Form().TTp.GetToolTip(Form().Help_Pwd)))
    End Sub

    ''' <summary>
    ''' Each test gets its own instance, which is disposed afterwards, so every test ends with the
    ''' form closed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Ui.Run(Sub() Form().Close())
    End Sub
End Class
