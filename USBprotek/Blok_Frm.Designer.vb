<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Blok_Frm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Blok_Frm))
        Me.Pic_Affich = New System.Windows.Forms.PictureBox()
        Me.TimDefil = New System.Windows.Forms.Timer(Me.components)
        Me.MessageDefil = New System.Windows.Forms.Label()
        Me.TextDefil = New System.Windows.Forms.Panel()
        Me.Safe_Btn = New System.Windows.Forms.Button()
        Me.PositionObject = New System.Windows.Forms.Panel()
        Me.sendPWDmailto = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PwdRecovery = New System.Windows.Forms.TextBox()
        CType(Me.Pic_Affich, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TextDefil.SuspendLayout()
        Me.PositionObject.SuspendLayout()
        Me.SuspendLayout()
        '
        'Pic_Affich
        '
        Me.Pic_Affich.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pic_Affich.Location = New System.Drawing.Point(0, 0)
        Me.Pic_Affich.Margin = New System.Windows.Forms.Padding(0)
        Me.Pic_Affich.Name = "Pic_Affich"
        Me.Pic_Affich.Size = New System.Drawing.Size(308, 177)
        Me.Pic_Affich.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.Pic_Affich.TabIndex = 0
        Me.Pic_Affich.TabStop = False
        '
        'TimDefil
        '
        Me.TimDefil.Enabled = True
        '
        'MessageDefil
        '
        Me.MessageDefil.AutoSize = True
        Me.MessageDefil.BackColor = System.Drawing.Color.Transparent
        Me.MessageDefil.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MessageDefil.ForeColor = System.Drawing.Color.White
        Me.MessageDefil.Location = New System.Drawing.Point(-3, 1)
        Me.MessageDefil.Name = "MessageDefil"
        Me.MessageDefil.Size = New System.Drawing.Size(440, 13)
        Me.MessageDefil.TabIndex = 2
        Me.MessageDefil.Text = "<< USBprotek veuillez insérer votre clée USB pour accéder au bureaux >>"
        '
        'TextDefil
        '
        Me.TextDefil.BackColor = System.Drawing.Color.Red
        Me.TextDefil.Controls.Add(Me.MessageDefil)
        Me.TextDefil.Location = New System.Drawing.Point(0, 1)
        Me.TextDefil.Name = "TextDefil"
        Me.TextDefil.Size = New System.Drawing.Size(200, 17)
        Me.TextDefil.TabIndex = 3
        '
        'Safe_Btn
        '
        Me.Safe_Btn.BackColor = System.Drawing.Color.Red
        Me.Safe_Btn.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Safe_Btn.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.Safe_Btn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.Safe_Btn.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Safe_Btn.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Safe_Btn.ForeColor = System.Drawing.Color.White
        Me.Safe_Btn.Location = New System.Drawing.Point(0, 48)
        Me.Safe_Btn.Name = "Safe_Btn"
        Me.Safe_Btn.Size = New System.Drawing.Size(280, 23)
        Me.Safe_Btn.TabIndex = 4
        Me.Safe_Btn.Text = "Réconstruire clé accès"
        Me.Safe_Btn.UseVisualStyleBackColor = False
        '
        'PositionObject
        '
        Me.PositionObject.BackColor = System.Drawing.Color.Black
        Me.PositionObject.Controls.Add(Me.sendPWDmailto)
        Me.PositionObject.Controls.Add(Me.Label1)
        Me.PositionObject.Controls.Add(Me.PwdRecovery)
        Me.PositionObject.Controls.Add(Me.Safe_Btn)
        Me.PositionObject.Location = New System.Drawing.Point(12, 60)
        Me.PositionObject.Name = "PositionObject"
        Me.PositionObject.Size = New System.Drawing.Size(280, 101)
        Me.PositionObject.TabIndex = 5
        '
        'sendPWDmailto
        '
        Me.sendPWDmailto.BackColor = System.Drawing.Color.Red
        Me.sendPWDmailto.Cursor = System.Windows.Forms.Cursors.Hand
        Me.sendPWDmailto.FlatAppearance.BorderColor = System.Drawing.Color.Black
        Me.sendPWDmailto.FlatAppearance.MouseDownBackColor = System.Drawing.Color.Yellow
        Me.sendPWDmailto.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.sendPWDmailto.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sendPWDmailto.ForeColor = System.Drawing.Color.White
        Me.sendPWDmailto.Location = New System.Drawing.Point(0, 77)
        Me.sendPWDmailto.Name = "sendPWDmailto"
        Me.sendPWDmailto.Size = New System.Drawing.Size(280, 23)
        Me.sendPWDmailto.TabIndex = 7
        Me.sendPWDmailto.Text = "Récupérer votre mot de passe par mail"
        Me.sendPWDmailto.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(13, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(254, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Vous n'avez pas/plus votre clé USB ?"
        '
        'PwdRecovery
        '
        Me.PwdRecovery.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PwdRecovery.Location = New System.Drawing.Point(0, 22)
        Me.PwdRecovery.Name = "PwdRecovery"
        Me.PwdRecovery.Size = New System.Drawing.Size(280, 20)
        Me.PwdRecovery.TabIndex = 5
        '
        'Blok_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(308, 177)
        Me.Controls.Add(Me.PositionObject)
        Me.Controls.Add(Me.TextDefil)
        Me.Controls.Add(Me.Pic_Affich)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Blok_Frm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "USBprotek is ON"
        Me.TopMost = True
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Pic_Affich, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TextDefil.ResumeLayout(False)
        Me.TextDefil.PerformLayout()
        Me.PositionObject.ResumeLayout(False)
        Me.PositionObject.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pic_Affich As System.Windows.Forms.PictureBox
    Friend WithEvents TimDefil As System.Windows.Forms.Timer
    Friend WithEvents MessageDefil As System.Windows.Forms.Label
    Friend WithEvents TextDefil As System.Windows.Forms.Panel
    Friend WithEvents Safe_Btn As System.Windows.Forms.Button
    Friend WithEvents PositionObject As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PwdRecovery As System.Windows.Forms.TextBox
    Friend WithEvents sendPWDmailto As System.Windows.Forms.Button
End Class
