<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main_Frm
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Frm))
        Me.Pwd_1 = New System.Windows.Forms.TextBox()
        Me.chkUPDATE = New System.Windows.Forms.CheckBox()
        Me.chkSTART = New System.Windows.Forms.CheckBox()
        Me.chkOPENapp = New System.Windows.Forms.CheckBox()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.LinkSiteGalravan = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ModifKey_Btn = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.URLimgPerso = New System.Windows.Forms.TextBox()
        Me.chkNoimage = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.erazIMG_Btn = New System.Windows.Forms.Button()
        Me.chkFENOPTION = New System.Windows.Forms.CheckBox()
        Me.Help_FenOpt = New System.Windows.Forms.Button()
        Me.chkMESS = New System.Windows.Forms.CheckBox()
        Me.txtDEFIL = New System.Windows.Forms.TextBox()
        Me.chk_CTRLONE = New System.Windows.Forms.CheckBox()
        Me.Help_CtrlOpenSeul = New System.Windows.Forms.Button()
        Me.TTp = New System.Windows.Forms.ToolTip(Me.components)
        Me.Help_Pwd = New System.Windows.Forms.Button()
        Me.MailClientSend = New System.Windows.Forms.TextBox()
        Me.Help_formPWD = New System.Windows.Forms.Button()
        Me.Help_Mail = New System.Windows.Forms.Button()
        Me.AchetezSoft_Btn = New System.Windows.Forms.Button()
        Me.Help_Buy = New System.Windows.Forms.Button()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pwd_1
        '
        Me.Pwd_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Pwd_1.Location = New System.Drawing.Point(12, 68)
        Me.Pwd_1.Name = "Pwd_1"
        Me.Pwd_1.Size = New System.Drawing.Size(198, 20)
        Me.Pwd_1.TabIndex = 1
        '
        'chkUPDATE
        '
        Me.chkUPDATE.AutoSize = True
        Me.chkUPDATE.BackColor = System.Drawing.Color.Transparent
        Me.chkUPDATE.Checked = True
        Me.chkUPDATE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkUPDATE.Enabled = False
        Me.chkUPDATE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkUPDATE.Location = New System.Drawing.Point(12, 166)
        Me.chkUPDATE.Name = "chkUPDATE"
        Me.chkUPDATE.Size = New System.Drawing.Size(213, 17)
        Me.chkUPDATE.TabIndex = 4
        Me.chkUPDATE.Text = "Vérifier automatiquement les mises à jour"
        Me.chkUPDATE.UseVisualStyleBackColor = False
        '
        'chkSTART
        '
        Me.chkSTART.AutoSize = True
        Me.chkSTART.BackColor = System.Drawing.Color.Transparent
        Me.chkSTART.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkSTART.Location = New System.Drawing.Point(12, 120)
        Me.chkSTART.Name = "chkSTART"
        Me.chkSTART.Size = New System.Drawing.Size(248, 17)
        Me.chkSTART.TabIndex = 5
        Me.chkSTART.Text = "Lancer USBprotek au démarrage de l'ordinateur"
        Me.chkSTART.UseVisualStyleBackColor = False
        '
        'chkOPENapp
        '
        Me.chkOPENapp.AutoSize = True
        Me.chkOPENapp.BackColor = System.Drawing.Color.Transparent
        Me.chkOPENapp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkOPENapp.ForeColor = System.Drawing.Color.Green
        Me.chkOPENapp.Location = New System.Drawing.Point(12, 189)
        Me.chkOPENapp.Name = "chkOPENapp"
        Me.chkOPENapp.Size = New System.Drawing.Size(266, 17)
        Me.chkOPENapp.TabIndex = 7
        Me.chkOPENapp.Text = "Démarrer USBprotek à la fermeture de cette fenêtre"
        Me.chkOPENapp.UseVisualStyleBackColor = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LinkSiteGalravan})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 448)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(388, 22)
        Me.StatusStrip1.TabIndex = 8
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'LinkSiteGalravan
        '
        Me.LinkSiteGalravan.ActiveLinkColor = System.Drawing.Color.Black
        Me.LinkSiteGalravan.BackColor = System.Drawing.Color.Transparent
        Me.LinkSiteGalravan.IsLink = True
        Me.LinkSiteGalravan.LinkColor = System.Drawing.Color.Black
        Me.LinkSiteGalravan.Name = "LinkSiteGalravan"
        Me.LinkSiteGalravan.Size = New System.Drawing.Size(353, 17)
        Me.LinkSiteGalravan.Text = "Visitez le site Galravan pour plus de soft et vérifier les mises à jour"
        '
        'ModifKey_Btn
        '
        Me.ModifKey_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ModifKey_Btn.Location = New System.Drawing.Point(241, 68)
        Me.ModifKey_Btn.Name = "ModifKey_Btn"
        Me.ModifKey_Btn.Size = New System.Drawing.Size(135, 47)
        Me.ModifKey_Btn.TabIndex = 9
        Me.ModifKey_Btn.Text = "id"
        Me.ModifKey_Btn.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Red
        Me.Label2.Location = New System.Drawing.Point(9, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(347, 26)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Ne placez surtout pas votre clé d'accès dans un répertoire." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Elle doit se trouv" & _
            "er à la racine de votre clé USB !    Lire -->"
        '
        'URLimgPerso
        '
        Me.URLimgPerso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.URLimgPerso.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.URLimgPerso.Enabled = False
        Me.URLimgPerso.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.URLimgPerso.Location = New System.Drawing.Point(12, 349)
        Me.URLimgPerso.Name = "URLimgPerso"
        Me.URLimgPerso.Size = New System.Drawing.Size(365, 23)
        Me.URLimgPerso.TabIndex = 11
        Me.URLimgPerso.UseSystemPasswordChar = True
        '
        'chkNoimage
        '
        Me.chkNoimage.AutoSize = True
        Me.chkNoimage.Enabled = False
        Me.chkNoimage.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkNoimage.ForeColor = System.Drawing.Color.Black
        Me.chkNoimage.Location = New System.Drawing.Point(250, 430)
        Me.chkNoimage.Name = "chkNoimage"
        Me.chkNoimage.Size = New System.Drawing.Size(69, 17)
        Me.chkNoimage.TabIndex = 12
        Me.chkNoimage.Text = "Fond Noir"
        Me.chkNoimage.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(9, 409)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(310, 13)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Vous pouvez aussi mettre l'URL d'une photo du WEB."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Blue
        Me.Label4.Location = New System.Drawing.Point(12, 431)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(225, 13)
        Me.Label4.TabIndex = 14
        Me.Label4.Text = "Pour ne rien afficher cochez l'option >"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Blue
        Me.Label5.Location = New System.Drawing.Point(9, 289)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(376, 52)
        Me.Label5.TabIndex = 15
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'erazIMG_Btn
        '
        Me.erazIMG_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.erazIMG_Btn.Enabled = False
        Me.erazIMG_Btn.Location = New System.Drawing.Point(12, 378)
        Me.erazIMG_Btn.Name = "erazIMG_Btn"
        Me.erazIMG_Btn.Size = New System.Drawing.Size(365, 23)
        Me.erazIMG_Btn.TabIndex = 16
        Me.erazIMG_Btn.Text = "Choisir une image"
        Me.erazIMG_Btn.UseVisualStyleBackColor = True
        '
        'chkFENOPTION
        '
        Me.chkFENOPTION.AutoSize = True
        Me.chkFENOPTION.BackColor = System.Drawing.Color.Transparent
        Me.chkFENOPTION.Checked = True
        Me.chkFENOPTION.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkFENOPTION.Enabled = False
        Me.chkFENOPTION.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkFENOPTION.Location = New System.Drawing.Point(12, 212)
        Me.chkFENOPTION.Name = "chkFENOPTION"
        Me.chkFENOPTION.Size = New System.Drawing.Size(309, 17)
        Me.chkFENOPTION.TabIndex = 17
        Me.chkFENOPTION.Text = "Afficher la fenétre de récupération de clé pendant le blocage"
        Me.chkFENOPTION.UseVisualStyleBackColor = False
        '
        'Help_FenOpt
        '
        Me.Help_FenOpt.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_FenOpt.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_FenOpt.Location = New System.Drawing.Point(358, 212)
        Me.Help_FenOpt.Name = "Help_FenOpt"
        Me.Help_FenOpt.Size = New System.Drawing.Size(19, 20)
        Me.Help_FenOpt.TabIndex = 18
        Me.Help_FenOpt.Text = "?"
        Me.Help_FenOpt.UseVisualStyleBackColor = True
        '
        'chkMESS
        '
        Me.chkMESS.AutoSize = True
        Me.chkMESS.BackColor = System.Drawing.Color.Transparent
        Me.chkMESS.Checked = True
        Me.chkMESS.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMESS.Enabled = False
        Me.chkMESS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkMESS.Location = New System.Drawing.Point(12, 235)
        Me.chkMESS.Name = "chkMESS"
        Me.chkMESS.Size = New System.Drawing.Size(293, 17)
        Me.chkMESS.TabIndex = 20
        Me.chkMESS.Text = "Afficher message texte défilant. Entrez le texte ci-dessous"
        Me.chkMESS.UseVisualStyleBackColor = False
        '
        'txtDEFIL
        '
        Me.txtDEFIL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDEFIL.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDEFIL.Enabled = False
        Me.txtDEFIL.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtDEFIL.Location = New System.Drawing.Point(12, 259)
        Me.txtDEFIL.Name = "txtDEFIL"
        Me.txtDEFIL.Size = New System.Drawing.Size(365, 23)
        Me.txtDEFIL.TabIndex = 21
        '
        'chk_CTRLONE
        '
        Me.chk_CTRLONE.AutoSize = True
        Me.chk_CTRLONE.BackColor = System.Drawing.Color.Transparent
        Me.chk_CTRLONE.Checked = True
        Me.chk_CTRLONE.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chk_CTRLONE.Enabled = False
        Me.chk_CTRLONE.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chk_CTRLONE.Location = New System.Drawing.Point(12, 143)
        Me.chk_CTRLONE.Name = "chk_CTRLONE"
        Me.chk_CTRLONE.Size = New System.Drawing.Size(321, 17)
        Me.chk_CTRLONE.TabIndex = 22
        Me.chk_CTRLONE.Text = "Contrôler la clé d'accès seulement au démarrage de l'ordinateur"
        Me.chk_CTRLONE.UseVisualStyleBackColor = False
        '
        'Help_CtrlOpenSeul
        '
        Me.Help_CtrlOpenSeul.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_CtrlOpenSeul.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_CtrlOpenSeul.Location = New System.Drawing.Point(358, 143)
        Me.Help_CtrlOpenSeul.Name = "Help_CtrlOpenSeul"
        Me.Help_CtrlOpenSeul.Size = New System.Drawing.Size(19, 20)
        Me.Help_CtrlOpenSeul.TabIndex = 23
        Me.Help_CtrlOpenSeul.Text = "?"
        Me.Help_CtrlOpenSeul.UseVisualStyleBackColor = True
        '
        'Help_Pwd
        '
        Me.Help_Pwd.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_Pwd.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Pwd.Location = New System.Drawing.Point(358, 41)
        Me.Help_Pwd.Name = "Help_Pwd"
        Me.Help_Pwd.Size = New System.Drawing.Size(19, 20)
        Me.Help_Pwd.TabIndex = 24
        Me.Help_Pwd.Text = "?"
        Me.Help_Pwd.UseVisualStyleBackColor = True
        '
        'MailClientSend
        '
        Me.MailClientSend.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MailClientSend.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MailClientSend.Location = New System.Drawing.Point(12, 94)
        Me.MailClientSend.Name = "MailClientSend"
        Me.MailClientSend.Size = New System.Drawing.Size(198, 21)
        Me.MailClientSend.TabIndex = 26
        Me.MailClientSend.Text = "Email récupération mot de passe"
        Me.MailClientSend.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Help_formPWD
        '
        Me.Help_formPWD.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_formPWD.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_formPWD.Location = New System.Drawing.Point(216, 68)
        Me.Help_formPWD.Name = "Help_formPWD"
        Me.Help_formPWD.Size = New System.Drawing.Size(19, 20)
        Me.Help_formPWD.TabIndex = 28
        Me.Help_formPWD.Text = "?"
        Me.Help_formPWD.UseVisualStyleBackColor = True
        '
        'Help_Mail
        '
        Me.Help_Mail.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_Mail.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Mail.Location = New System.Drawing.Point(216, 95)
        Me.Help_Mail.Name = "Help_Mail"
        Me.Help_Mail.Size = New System.Drawing.Size(19, 20)
        Me.Help_Mail.TabIndex = 29
        Me.Help_Mail.Text = "?"
        Me.Help_Mail.UseVisualStyleBackColor = True
        '
        'AchetezSoft_Btn
        '
        Me.AchetezSoft_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AchetezSoft_Btn.ForeColor = System.Drawing.Color.DarkGreen
        Me.AchetezSoft_Btn.Location = New System.Drawing.Point(28, 4)
        Me.AchetezSoft_Btn.Name = "AchetezSoft_Btn"
        Me.AchetezSoft_Btn.Size = New System.Drawing.Size(321, 24)
        Me.AchetezSoft_Btn.TabIndex = 30
        Me.AchetezSoft_Btn.Text = "La version compléte au prix d'un appel sécurisé Allopass 1.80€"
        Me.AchetezSoft_Btn.UseVisualStyleBackColor = True
        '
        'Help_Buy
        '
        Me.Help_Buy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Help_Buy.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Help_Buy.Location = New System.Drawing.Point(357, 6)
        Me.Help_Buy.Name = "Help_Buy"
        Me.Help_Buy.Size = New System.Drawing.Size(19, 20)
        Me.Help_Buy.TabIndex = 31
        Me.Help_Buy.Text = "?"
        Me.Help_Buy.UseVisualStyleBackColor = True
        '
        'Main_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(388, 470)
        Me.Controls.Add(Me.Help_Buy)
        Me.Controls.Add(Me.AchetezSoft_Btn)
        Me.Controls.Add(Me.Help_Mail)
        Me.Controls.Add(Me.Help_formPWD)
        Me.Controls.Add(Me.MailClientSend)
        Me.Controls.Add(Me.Help_Pwd)
        Me.Controls.Add(Me.Help_CtrlOpenSeul)
        Me.Controls.Add(Me.chk_CTRLONE)
        Me.Controls.Add(Me.txtDEFIL)
        Me.Controls.Add(Me.chkMESS)
        Me.Controls.Add(Me.Help_FenOpt)
        Me.Controls.Add(Me.chkFENOPTION)
        Me.Controls.Add(Me.erazIMG_Btn)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkNoimage)
        Me.Controls.Add(Me.URLimgPerso)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ModifKey_Btn)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.chkOPENapp)
        Me.Controls.Add(Me.chkSTART)
        Me.Controls.Add(Me.chkUPDATE)
        Me.Controls.Add(Me.Pwd_1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(394, 498)
        Me.Name = "Main_Frm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Configuration USBprotek"
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Pwd_1 As System.Windows.Forms.TextBox
    Friend WithEvents chkUPDATE As System.Windows.Forms.CheckBox
    Friend WithEvents chkSTART As System.Windows.Forms.CheckBox
    Friend WithEvents chkOPENapp As System.Windows.Forms.CheckBox
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents LinkSiteGalravan As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ModifKey_Btn As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents URLimgPerso As System.Windows.Forms.TextBox
    Friend WithEvents chkNoimage As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents erazIMG_Btn As System.Windows.Forms.Button
    Friend WithEvents chkFENOPTION As System.Windows.Forms.CheckBox
    Friend WithEvents Help_FenOpt As System.Windows.Forms.Button
    Friend WithEvents chkMESS As System.Windows.Forms.CheckBox
    Friend WithEvents txtDEFIL As System.Windows.Forms.TextBox
    Friend WithEvents chk_CTRLONE As System.Windows.Forms.CheckBox
    Friend WithEvents Help_CtrlOpenSeul As System.Windows.Forms.Button
    Friend WithEvents TTp As System.Windows.Forms.ToolTip
    Friend WithEvents Help_Pwd As System.Windows.Forms.Button
    Friend WithEvents MailClientSend As System.Windows.Forms.TextBox
    Friend WithEvents Help_formPWD As System.Windows.Forms.Button
    Friend WithEvents Help_Mail As System.Windows.Forms.Button
    Friend WithEvents AchetezSoft_Btn As System.Windows.Forms.Button
    Friend WithEvents Help_Buy As System.Windows.Forms.Button

End Class
