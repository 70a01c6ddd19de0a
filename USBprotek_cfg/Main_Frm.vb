Imports Microsoft.Win32
Imports system.io
Imports system.net.mail

Public Class Main_Frm
    Dim ctrlIKcfg As String
    Dim usbS, usbU, usbI, usbF, usbM, usbOne, usbURLi, StartOk, NotifERROR, DirectoryName As String
    Dim usbMailto As String

    Private Sub Main_Frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TTpExec()
            ctrlIKcfg = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing)

            If ctrlIKcfg <> "" Then
                ModifKey_Btn.Text = "Modifier clé d'accés"
            Else
                ModifKey_Btn.Text = "Créer clé d'accés"
            End If

            usbS = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbS", Nothing)
            If usbS = "1" Then
                chkSTART.Checked = True
            End If

            usbU = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbU", Nothing)
            If usbU = "1" Then
                chkUPDATE.Checked = True

            End If
            usbI = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbI", Nothing)
            If usbI = "1" Then
                chkNoimage.Checked = True
            End If

            usbF = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbF", Nothing)
            If usbF = "" Then
                chkFENOPTION.Checked = True
            End If

            usbM = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbM", Nothing)
            If usbM = "" Then
                chkMESS.Checked = True
            End If

            usbOne = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbOne", Nothing)
            If usbOne = "1" Then
                chk_CTRLONE.Checked = True

            End If

            usbMailto = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbMailto", Nothing)
            If usbMailto = "" Then
            Else
                MailClientSend.Text = usbMailto
            End If

            txtDEFIL.Text = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbMessage", Nothing)

            usbURLi = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\USBprotek", "usbURLi", Nothing)
            If usbURLi = Application.StartupPath & "\im.jpg" Then
                URLimgPerso.Text = ""
            Else
                URLimgPerso.Text = usbURLi
            End If

        Catch ex As Exception
            NotifERROR = "Main_Frm_Load -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Main_Frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            If chkOPENapp.Checked = True Then
                Process.Start(Application.StartupPath & "\USBprotek.exe")
            End If

            Dim AppName As String = Path.Combine(Application.StartupPath, "USBprotek.exe")

            If chkSTART.Checked = True Then
                Dim RegKey As Microsoft.Win32.RegistryKey
                RegKey = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKey.SetValue("usbS", "1", Microsoft.Win32.RegistryValueKind.String)

                Dim rk01 As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run")
                rk01.SetValue("USBprotek", AppName, Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKey As Microsoft.Win32.RegistryKey
                RegKey = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKey.SetValue("usbS", "", Microsoft.Win32.RegistryValueKind.String)
                StartOk = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "USBprotek", Nothing)
                If StartOk <> "" Then
                    Dim RegKeyS As Microsoft.Win32.RegistryKey
                    RegKeyS = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                    RegKeyS.DeleteValue("USBprotek")
                End If
            End If

            If (MailClientSend.Text = "") Or (MailClientSend.Text = "Inscrivez votre Mail (optionnel)") Then
            Else
                Dim RegKeyMs As Microsoft.Win32.RegistryKey
                RegKeyMs = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyMs.SetValue("usbMailto", MailClientSend.Text, Microsoft.Win32.RegistryValueKind.String)
            End If

            If chkUPDATE.Checked = True Then
                Dim RegKeyU As Microsoft.Win32.RegistryKey
                RegKeyU = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyU.SetValue("usbU", "1", Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKeyU As Microsoft.Win32.RegistryKey
                RegKeyU = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyU.SetValue("usbU", "", Microsoft.Win32.RegistryValueKind.String)
            End If

            If chkNoimage.Checked = True Then
                Dim RegKeyI As Microsoft.Win32.RegistryKey
                RegKeyI = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyI.SetValue("usbI", "1", Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKeyI As Microsoft.Win32.RegistryKey
                RegKeyI = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyI.SetValue("usbI", "", Microsoft.Win32.RegistryValueKind.String)
            End If

            If chkFENOPTION.Checked = False Then
                Dim RegKeyF As Microsoft.Win32.RegistryKey
                RegKeyF = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyF.SetValue("usbF", "1", Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKeyF As Microsoft.Win32.RegistryKey
                RegKeyF = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyF.SetValue("usbF", "", Microsoft.Win32.RegistryValueKind.String)
            End If

            If chkMESS.Checked = False Then
                Dim RegKeyM As Microsoft.Win32.RegistryKey
                RegKeyM = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyM.SetValue("usbM", "1", Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKeyM As Microsoft.Win32.RegistryKey
                RegKeyM = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyM.SetValue("usbM", "", Microsoft.Win32.RegistryValueKind.String)

                Dim RegKeyMe As Microsoft.Win32.RegistryKey
                RegKeyMe = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyMe.SetValue("usbMessage", txtDEFIL.Text, Microsoft.Win32.RegistryValueKind.String)
            End If

            If chk_CTRLONE.Checked = True Then
                Dim RegKeyCO As Microsoft.Win32.RegistryKey
                RegKeyCO = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyCO.SetValue("usbOne", "1", Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKeyCO As Microsoft.Win32.RegistryKey
                RegKeyCO = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyCO.SetValue("usbOne", "", Microsoft.Win32.RegistryValueKind.String)
            End If

            If URLimgPerso.Text <> "" Then
                Dim RegKeyUR As Microsoft.Win32.RegistryKey
                RegKeyUR = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyUR.SetValue("usbURLi", URLimgPerso.Text, Microsoft.Win32.RegistryValueKind.String)
            Else
                Dim RegKeyUR As Microsoft.Win32.RegistryKey
                RegKeyUR = Registry.CurrentUser.CreateSubKey("Software\USBprotek")
                RegKeyUR.SetValue("usbURLi", Application.StartupPath & "\im.jpg", Microsoft.Win32.RegistryValueKind.String)
            End If

        Catch ex As Exception
            NotifERROR = "Main_Frm_FormClosed -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub ModifKey_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ModifKey_Btn.Click
        Try
            If ModifKey_Btn.Text = "Modifier clé d'accés" Then

                If ctrlIKcfg <> Pwd_1.Text Then
                    Opacity = 0
                    MsgBox("Désolé le mot de passe de clé d'accès saisie n'est pas valide ! Entrez l'ancien mot de passe de clé d'accès.", MsgBoxStyle.Information)
                    Opacity = 100
                    Exit Sub
                End If

                'Pour enlever toute tentation de fraude l'application est tué pour pouvoir enregistrer une nouvelle clé
                Dim MyProcess() As Process
                Try
                    MyProcess = System.Diagnostics.Process.GetProcessesByName("USBprotek")
                    Dim iCpt As Integer
                    For iCpt = 0 To MyProcess.Length - 1
                        MyProcess(iCpt).Kill()
                    Next
                Catch ex As Exception
                    Throw
                End Try

                Pwd_1.Text = ""
                ModifKey_Btn.Text = "Enregistrer clé"
                Opacity = 0
                MsgBox("Saisissez votre nouveau mot de passe de clé d'accès et cliquer sur le bouton - Enregistrer clé -", MsgBoxStyle.Information)
                Opacity = 100
                Exit Sub

            ElseIf ModifKey_Btn.Text = "Créer clé d'accés" Then
                If Pwd_1.Text = "" Then
                    Opacity = 0
                    MsgBox("Vous n'avez saisi aucun mot de passe de clé d'accès !", MsgBoxStyle.Information)
                    Opacity = 100
                    Exit Sub
                End If
                CrerCFG()
            End If

            If ModifKey_Btn.Text = "Enregistrer clé" Then
                If Pwd_1.Text = "" Then
                    Opacity = 0
                    MsgBox("Vous n'avez saisi aucun mot de passe de clé d'accès !", MsgBoxStyle.Information)
                    Opacity = 100
                    Exit Sub
                End If
                CrerCFG()
            End If
        Catch ex As Exception
            NotifERROR = "ModifKey_Btn_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub CrerCFG()
        Try
            Dim fichDIALOG As New SaveFileDialog()
            With fichDIALOG
                .InitialDirectory = "C:"
                .FileName = Pwd_1.Text
                .CreatePrompt = True
                .OverwritePrompt = True
                .DefaultExt = ""

                If .ShowDialog = DialogResult.OK Then

                    Dim nomComplet As String = .FileName
                    Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(nomComplet)
                    sw.Write("USBprotek by NORLATOR MEDIA" & ControlChars.CrLf & _
                             "http://www.software.example/USBprotek" & ControlChars.CrLf & _
                             "support@software.example")
                    sw.WriteLine()
                    sw.Close()
                    SetAttr(nomComplet, vbHidden + vbSystem)

                    DirectoryName = IO.Path.GetDirectoryName(.FileName) & "\"
                    Try
                        If IO.File.Exists(DirectoryName & "autorun.inf") = False Then
                            IO.File.Copy(Application.StartupPath & "\autorun.inf", DirectoryName & "autorun.inf")
                            SetAttr(DirectoryName & "autorun.inf", vbHidden + vbSystem)
                        End If
                        If IO.File.Exists(DirectoryName & "icousb.ico") = False Then
                            IO.File.Copy(Application.StartupPath & "\icousb.ico", DirectoryName & "icousb.ico")
                            SetAttr(DirectoryName & "icousb.ico", vbHidden + vbSystem)
                        End If

                    Catch ex As Exception
                        NotifERROR = "CrerCFG() -- " & "(IO.File.Copy) -- " & ex.Message
                        AlertERROR()
                    End Try

                    Dim RegKey As Microsoft.Win32.RegistryKey
                    RegKey = Registry.CurrentUser.CreateSubKey("Software\Adobe\Param\8750")
                    RegKey.SetValue("Level", Pwd_1.Text, Microsoft.Win32.RegistryValueKind.String)

                    If (MailClientSend.Text = "") Or (MailClientSend.Text = "Email récupération mot de passe") Then
                    Else
                        Kev_EnvoieMail()
                    End If
                    Opacity = 0
                    MsgBox("USBprotek a étais correctement configuré." & ControlChars.CrLf & _
                           "Pour démarrer USBprotek à la fermeture de cette fenêtre, cliqué sur l'option Démarrer USBprotek, vous pouvez aussi le démarrer manuellement en cliquant sur le fichier USBprotek dans len menu démarrer.", MsgBoxStyle.OkOnly)
                    Opacity = 100
                Else
                    MsgBox("L'opération a étais annulé, aucun paramétres n'a étais pris en compte.", MsgBoxStyle.Information, Nothing)
                End If
            End With

            ctrlIKcfg = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing)
        Catch ex As Exception
            NotifERROR = "CrerCFG() -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub Kev_EnvoieMail()
        Dim mailSending As New System.Net.Mail.MailMessage()
        mailSending.From = New Net.Mail.MailAddress("sender@software.example")
        mailSending.To.Add(MailClientSend.Text)
        mailSending.Subject = "USBprotek clé numérique - Message automatique"
        mailSending.Body = "Bonjour" & ControlChars.CrLf & _
                           "Voici la clé numérique que vous avez choisie: " & "-> " & Pwd_1.Text & " <- " & "conservez la en cas de perte ou formatage de votre support externe."

        Dim clientMailSend As New System.Net.Mail.SmtpClient() ' hôte et port : system.net/mailSettings de App.config
        clientMailSend.Credentials = New System.Net.NetworkCredential("SMTP_USER", "SMTP_PASSWORD")
        clientMailSend.EnableSsl = True
        Try
            clientMailSend.Send(mailSending)
            mailSending.Dispose()
            clientMailSend.Dispose()
        Catch ex As Exception
            mailSending.Dispose()
            clientMailSend.Dispose()
            NotifERROR = "Kev_EnvoieMail() -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub Pwd_1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Pwd_1.KeyPress
        Try
            If Not Char.IsLetter(e.KeyChar) And Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
                e.Handled = True
            End If
        Catch ex As Exception
            NotifERROR = "Pwd_1_KeyPress -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub chkSTART_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSTART.Click
        Try
            If chkSTART.Checked = True Then
                ctrlIKcfg = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing)

                If ctrlIKcfg <> "" Then
                Else
                    Opacity = 0
                    MsgBox("Aucune configuration de clé d'accès n'a étais détecté, il est déconseillé d'activer cette option pour l'instant de même que démarrer USBprotek !", MsgBoxStyle.Information)
                    Opacity = 100
                    chkSTART.Checked = False
                End If
            End If
        Catch ex As Exception
            NotifERROR = "chkSTART_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub chkOPENapp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkOPENapp.Click
        Try
            Dim MyProcess() As Process = System.Diagnostics.Process.GetProcessesByName("USBprotek")
            If MyProcess.Length > 0 Then
                MsgBox("USBprotek est déja en cour d'activité.", MsgBoxStyle.Information, Nothing)
                chkOPENapp.Checked = False
                Exit Sub
            End If

            If chkOPENapp.Checked = True Then
                If ctrlIKcfg <> "" Then
                Else
                    Opacity = 0
                    MsgBox("Aucune configuration de clé d'accès n'a étais détecté, il est déconseillé d'activer cette option pour l'instant de même que démarrer USBprotek !", MsgBoxStyle.Information)
                    Opacity = 100
                    chkOPENapp.Checked = False
                End If
            End If
        Catch ex As Exception
            NotifERROR = "chkOPENapp_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub LinkSiteGalravan_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles LinkSiteGalravan.Click
        Try
            Process.Start("http://www.software.example/USBprotek")
        Catch ex As Exception
            NotifERROR = "LinkSiteGalravan_Click -- " & ex.Message
            AlertERROR()
        End Try

    End Sub
    Private Sub erazIMG_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles erazIMG_Btn.Click

        Try
            Dim ImageDialog As New OpenFileDialog()
            ImageDialog.InitialDirectory = "c:\"
            ImageDialog.Filter = "JPG (*.jpg)|*.jpg|PNG (*.png)|*.png"
            ImageDialog.FilterIndex = 1
            ImageDialog.RestoreDirectory = True

            If ImageDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                Dim Fich As System.IO.Stream = ImageDialog.OpenFile()
                If (Fich IsNot Nothing) Then
                    URLimgPerso.Text = ImageDialog.FileName
                    Fich.Close()
                End If
            Else
            End If
        Catch ex As Exception
            NotifERROR = "erazIMG_Btn_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub
    Private Sub TTpExec()
        Try
            TTp.SetToolTip(Help_Pwd, "Plus d'infos...")
            TTp.SetToolTip(Help_CtrlOpenSeul, "Plus d'infos...")
            TTp.SetToolTip(Help_FenOpt, "Plus d'infos...")
            TTp.SetToolTip(chkSTART, "En cliquant cette option, USBprotek se lancera automatiquement au démarrage de votre ordinateur (conseillé)")
            TTp.SetToolTip(chkOPENapp, "En cliquant cette option, USBprotek se lancera directement après la fermeture de ce panneau de configuration")

        Catch ex As Exception
            NotifERROR = "TTpExec -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub AchetezSoft_Btn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AchetezSoft_Btn.Click
        Try
            Process.Start("http://www.software.example/USBprotek/usbprotek_download.html")
        Catch ex As Exception
            NotifERROR = "LinkSiteGalravan_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Help_FenOpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_FenOpt.Click
        Try
            Opacity = 0
            MsgBox("Si vous décochez cette option, la console de récupération de clé d'accès perdu ne sera pas visible. En cas de probléme, (perte de votre clé d'accès ou mot de passe) pour l'afficher il vous suffira de double-cliquez sur la fenêtre de blocage.", MsgBoxStyle.Information)
            Opacity = 100
        Catch ex As Exception
            NotifERROR = "Help_FenOpt_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Help_Pwd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Pwd.Click
        Try
            Opacity = 0
            MsgBox("N'oubliez pas votre mot de passe. Bien que la sécurité offerte par USBprotek soit orienté particuliers, les opérations pour le débloquer sans mot de passe sont complexe et ne sont pas à la portée de tous. Conservez précieusement votre mot de passe !" & ControlChars.CrLf & ControlChars.CrLf & _
                   "Norlator Media ne pourra être tenu pour responsable de toutes indisponibilité d'accès à votre PC. Vous utilisez USBprotek en connaissance de cause." & ControlChars.CrLf & ControlChars.CrLf & _
                   "Si vous n'étes pas certains de le mémoriser, renseigner votre mail dans l'espace prévue cela vous permettra de le récupérer en cas de probléme.", MsgBoxStyle.Exclamation)
            Opacity = 100
        Catch ex As Exception
            NotifERROR = "Help_Pwd_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Help_CtrlOpenSeul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_CtrlOpenSeul.Click
        Opacity = 0
        MsgBox("Si vous cochez cette option USBprotek vérifira la présence de votre clé numérique uniquement au démarrage du PC." & ControlChars.CrLf & ControlChars.CrLf & _
               "Si l'option est déchoché USBprotek vérifira si votre clé numérique (USB etc) est constamment connecté au PC, si vous enlevé la clé numérique (USB etc), le bureau se bloquera automatiquement." & ControlChars.CrLf & ControlChars.CrLf & _
               " Visitez l'aide en ligne pour bien comprendre la distinction entre ses deux modes et les avantages de l'un et l'autre.", MsgBoxStyle.Information)
        Opacity = 100
    End Sub

    Private Sub Help_formPWD_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_formPWD.Click
        Try
            Opacity = 0
            MsgBox("Choisissez une clé d'accès chiffres/lettre uniquement, évitez les accents", MsgBoxStyle.Information)
            Opacity = 100
        Catch ex As Exception
            NotifERROR = "Help_formPWD_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Help_Mail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Mail.Click
        Try
            Opacity = 0
            MsgBox("Si vous voulez recevoir une copie de votre mot de passe sur votre boite mail, renseignez le dans l'espace prévue." & ControlChars.CrLf & ControlChars.CrLf & _
                   "Cette option vous permettra aussi de vous faire renvoyer votre mot de passe via la console de récupération en cas de perte. (conseillé)", MsgBoxStyle.Information)
            Opacity = 100
        Catch ex As Exception
            NotifERROR = "Help_Mail_Click -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Help_Buy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Buy.Click
        Opacity = 0
        MsgBox("Acetez la version compléte au prix d'aun simple appel téléphonique Allopass sécurisé." & ControlChars.CrLf & ControlChars.CrLf & _
               "La version compléte vous permet de profiter de toutes les options de USBprotek sans limite, seulement pour 1.80€ (France)", MsgBoxStyle.Information)
        Opacity = 100
    End Sub

    Private Sub AlertERROR()
        Try
            Dim sw As System.IO.StreamWriter = System.IO.File.AppendText(Application.StartupPath & "\msgERROR-USBprotek.txt")
            sw.Write("############################################################" & ControlChars.CrLf)
            sw.Write(Date.Now & " - " & "Main_Frm_USBprotek-cfg free version" & " - " & ControlChars.CrLf)
            sw.Write("Informations configuration:" & ControlChars.CrLf)
            sw.Write("usbS: " & usbS & ControlChars.CrLf)
            sw.Write("StartOk: " & StartOk & ControlChars.CrLf)
            sw.Write("------------------------------------------------------------" & ControlChars.CrLf)
            sw.Write(NotifERROR & ControlChars.CrLf)
            sw.Write("############################################################" & ControlChars.CrLf)
            sw.WriteLine()
            sw.Close()
        Catch ex As Exception
            NotifERROR = "AlertERROR() -- " & ex.Message
        End Try
    End Sub

End Class
