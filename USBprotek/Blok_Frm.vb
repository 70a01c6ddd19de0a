' Displays a lock form with an image and a scrolling message that refuses to close until the user
' types the access password stored in the registry. Once the password matches, the user saves a
' hidden key file to a chosen folder, autorun.inf and icousb.ico are copied beside it, and the
' form closes. Load enables Main_Frm.KillProc; the close path disables it, starts explorer,
' deletes im.jpg and calls Main_Frm.DechargPil. The ctrlEND field gates the two: FormClosing
' cancels any close while it is 0. Every handler reports failures by setting NotifERRORb and
' calling AlertERROR, which appends them to a log file.
Imports System.Net.Mail

Public Class Blok_Frm

    ''' <summary>
    ''' Loaded into Pic_Affich through ImageLocation when the form loads.
    ''' </summary>
    Private urlIMAGE As String = "http://vendor.example/2013/images/imagefree.png"
    Private usbMessage As String = "USBprotek free version. Passez à la version compléte au prix d'un simple appel téléphonique et profiter de nombreuses options. Merci de contribuer."

    ''' <summary>
    ''' Holds the stored access password, read again from the registry value Level each time it is
    ''' checked or mailed, so a change made while the form is open is picked up.
    ''' </summary>
    Private ctrlIKsafe As String
    ''' <summary>
    ''' Close gate read by FormClosing: 0 cancels any close, and in this file only a completed key
    ''' save in Safe_Btn_Click sets it to 1.
    ''' </summary>
    Public ctrlEND As Integer = 0
    ''' <summary>
    ''' Message handed to AlertERROR; each catch sets it before the call, since AlertERROR writes
    ''' whatever it holds.
    ''' </summary>
    Private NotifERRORb As String

    ''' <summary>
    ''' Target folder of the key file, kept with a trailing backslash so file names can be appended
    ''' directly.
    ''' </summary>
    Private DirectoryName As String
    ''' <summary>
    ''' Recovery address read once at load; sendPWDmailto_Click tests it before Kev_EnvoieMail uses
    ''' it.
    ''' </summary>
    Private usbMailto As String

    '--- LOAD - lancement du formulaire
    Private Sub Blok_Frm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            '--- relevé supplémentaire
            usbMailto = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbMailto", Nothing)

            ' The inner Try keeps a layout failure from skipping the image, message and KillProc
            ' steps below.
            Try
                '-- message defil
                TextDefil.Width = Me.Width
                PositionObject.Top = Me.Height - 150
                ' Width / 2 gives a Double that VB rounds on assignment; a 1024 px form puts the
                ' control at 512 - 140 = 372.
                PositionObject.Left = (Me.Width / 2) - 140

            Catch ex As Exception
                NotifERRORb = "Blok_Frm_Load -- TextDefil.Width - PositionObject.Top - PositionObject.Left" & ex.Message
                AlertERROR()
            End Try

            ' CHARGEMENT FINAL
            Pic_Affich.ImageLocation = urlIMAGE
            MessageDefil.Text = usbMessage
            ' Appel du processus d'écoute
            Main_Frm.KillProc.Enabled = True

        Catch ex As Exception
            NotifERRORb = "Blok_Frm_Load -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    '--- Une tentative de déloquage du Fenètre est détécté
    Private Sub Blok_Frm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Runs only after FormClosing allowed the close. The steps share one Try, so if starting
        ' explorer or deleting im.jpg throws, DechargPil is not reached and the error is only
        ' logged.
        Try
            Main_Frm.valFenOpen = 0
            Main_Frm.KillProc.Enabled = False
            Process.Start("explorer")
            If IO.File.Exists(Application.StartupPath & "\im.jpg") Then FileSystem.Kill(Application.StartupPath & "\im.jpg")
            ' DEBLOQUE PROGRAMME
            Main_Frm.DechargPil()
        Catch ex As Exception
            NotifERRORb = "Blok_Frm_FormClosed -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Blok_Frm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Cancels the close whatever its reason until ctrlEND is nonzero; Safe_Btn_Click sets it
        ' just before calling Close.
        If ctrlEND = 0 Then e.Cancel = True
    End Sub


    Private Sub TimDefil_Tick(sender As System.Object, e As System.EventArgs) Handles TimDefil.Tick
        Try
            ' Moves the label 7 px per tick and wraps it to -380 once its left edge reaches the
            ' form width; with an 800 px form it goes from -380 to 796 in 168 ticks, to 803 on the
            ' next, and restarts on the tick after.
            If MessageDefil.Left < Me.Width Then
                MessageDefil.Left = MessageDefil.Left + 7

            Else
                MessageDefil.Left = -380

            End If

        Catch ex As Exception
            NotifERRORb = "TimDefil_Tick -- " & ex.Message
            AlertERROR()
        End Try
    End Sub


    Private Sub Safe_Btn_Click(sender As Object, e As System.EventArgs) Handles Safe_Btn.Click
        Try
            ' The typed text must equal this stored value for the save path to run.
            ctrlIKsafe = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing)

            'contrats MDP
            If ctrlIKsafe <> PwdRecovery.Text Then
                MsgBox("Désolé le mot de passe de clé d'accès saisie n'est pas identique à celui connu !", MsgBoxStyle.Exclamation)
            Else
                ' Main_Frm.Timo stays off while the dialogs are open and is turned back on only if
                ' the user cancels the save.
                Main_Frm.Timo.Enabled = False ' DESAC CTRL
                MsgBox("Assuré vous d'avoir branché votre support externe, clé USB etc. Quand vous étes prêt cliquez sur le bouton OK et sélectionnez l'endroit ou enregistrer votre clé d'accès", MsgBoxStyle.Information)

                Dim SaveUsbKeyNew As New SaveFileDialog

                'recupere le nom
                With SaveUsbKeyNew
                    .InitialDirectory = "C:"
                    ' The typed password becomes the suggested file name; with DefaultExt empty no
                    ' extension is added, and the two prompts ask before creating a new file or
                    ' reusing an existing one.
                    .FileName = PwdRecovery.Text
                    .CreatePrompt = True
                    .OverwritePrompt = True
                    .DefaultExt = ""
                End With

                If SaveUsbKeyNew.ShowDialog() = DialogResult.OK Then
                    '------------- ------------ --- Création du pwd de recup
                    Dim cheminsave As String
                    Dim fichsave As IO.StreamWriter
                    cheminsave = SaveUsbKeyNew.FileName
                    ' AppendText creates the file or adds to an existing one, so saving over an
                    ' earlier key file appends a further copy of the text.
                    fichsave = IO.File.AppendText(cheminsave)

                    'sauegarde USR key
                    fichsave.Write("USBprotek by Vendor Studio" & ControlChars.CrLf & "http://vendor.example/USBprotek" & ControlChars.CrLf & "support@vendor.example")
                    fichsave.WriteLine()
                    fichsave.Close()
                    ' Marking the file hidden and system keeps it out of a default Explorer view.
                    FileSystem.SetAttr(cheminsave, FileAttribute.Hidden Or FileAttribute.System)
                    '------------------------------

                    'Copy extarct and open vers
                    DirectoryName = DirectoryName & IO.Path.GetDirectoryName(SaveUsbKeyNew.FileName) & "\"

                    '---------------copie en cache des fichiers autorun.inf et ico ---------------
                    Try
                        ' Files already present are left as they are; a copy failure is logged by
                        ' the inner catch and does not stop the form from closing.
                        If Not IO.File.Exists(DirectoryName & "autorun.inf") Then
                            IO.File.Copy(Application.StartupPath & "\autorun.inf", DirectoryName & "autorun.inf")
                            FileSystem.SetAttr(DirectoryName & "autorun.inf", FileAttribute.Hidden Or FileAttribute.System)
                        End If
                        If Not IO.File.Exists(DirectoryName & "icousb.ico") Then
                            IO.File.Copy(Application.StartupPath & "\icousb.ico", DirectoryName & "icousb.ico")
                            FileSystem.SetAttr(DirectoryName & "icousb.ico", FileAttribute.Hidden Or FileAttribute.System)
                        End If
                    Catch ex As Exception
                        NotifERRORb = "CrerCFG() -- (IO.File.Copy) -- " & ex.Message
                        AlertERROR()
                    End Try

                    ' Setting the gate before Close lets FormClosing pass, which then runs
                    ' Blok_Frm_FormClosed.
                    ctrlEND = 1
                    Me.Close()
                Else
                    ' Cancelling leaves ctrlEND at 0, so the form stays open.
                    MsgBox("L'opération a étais annulé, aucun paramétres n'a étais pris en compte.", MsgBoxStyle.Information)
                    Main_Frm.Timo.Enabled = True
                    Exit Sub
                End If

            End If

        Catch ex As Exception
            NotifERRORb = "Safe_Btn_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub sendPWDmailto_Click(sender As Object, e As EventArgs) Handles sendPWDmailto.Click
        Try
            ' Also treats the placeholder text "Email récupération mot de passe" as no address.
            If usbMailto = "" Or usbMailto = "Email récupération mot de passe" Then
                MsgBox("Désolé il semblerait qu'aucun mail n'a étais configuré, le mot de passe ne peut étre renvoyé.", MsgBoxStyle.Information)
                Exit Sub
            Else
                Kev_EnvoieMail()

            End If

        Catch ex As Exception
            NotifERRORb = "sendPWDmailto_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Kev_EnvoieMail()
        ' Read again here so the mail carries the current registry value.
        ctrlIKsafe = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing)

        Dim Mail As New MailMessage()
        Mail.From = New MailAddress("noreply@vendor.example")
        Mail.To.Add(usbMailto)
        Mail.Subject = "USBprotek Console de récupération - Message automatique"
        Mail.Body = "Bonjour" & ControlChars.CrLf & "Voici votre mot de passe: -> " & ctrlIKsafe & " <-"
        Dim Smtp As New SmtpClient() ' hôte et port : system.net/mailSettings de App.config
        Smtp.Credentials = New System.Net.NetworkCredential("<SMTP_USER>", "<SMTP_PASSWORD>")
        Smtp.EnableSsl = True
        ' Both objects are disposed on success and on failure; on failure the method logs and
        ' returns before the confirmation box.
        Try
            Smtp.Send(Mail)
            Mail.Dispose()
            Smtp.Dispose()
        Catch ex As Exception
            Mail.Dispose()
            Smtp.Dispose()
            'Alert
            NotifERRORb = "Kev_EnvoieMail() -- " & ex.Message
            AlertERROR()
            Exit Sub
        End Try

        MsgBox("Votre mot de passe a étais renvoyé vers le mail que vous avez choisi.", MsgBoxStyle.Information)
    End Sub

    ''' <summary>
    ''' Appends a framed block with the current time and NotifERRORb to msgERROR-USBprotek.txt in
    ''' the program folder, creating the file on first use.
    ''' </summary>
    Private Sub AlertERROR()
        Try

            Dim cheminERROR As String
            Dim fichERROR As IO.StreamWriter
            cheminERROR = Application.StartupPath & "\msgERROR-USBprotek.txt"

            fichERROR = IO.File.AppendText(cheminERROR)
            fichERROR.Write("############################################################" & ControlChars.CrLf)
            fichERROR.Write(DateTime.Now & " - Blok_Frm free version - " & ControlChars.CrLf)
            fichERROR.Write("Informations configuration:" & ControlChars.CrLf)
            fichERROR.Write("ctrlEND: " & ControlChars.CrLf)
            fichERROR.Write("------------------------------------------------------------" & ControlChars.CrLf)
            fichERROR.Write(NotifERRORb & ControlChars.CrLf)
            fichERROR.Write("############################################################" & ControlChars.CrLf)

            fichERROR.WriteLine()
            fichERROR.Close()

        Catch ex As Exception
            ' A logging failure is reported nowhere; its message only replaces NotifERRORb until
            ' the next error overwrites it.
            NotifERRORb = "AlertERROR() -- " & ex.Message
        End Try
    End Sub

End Class
