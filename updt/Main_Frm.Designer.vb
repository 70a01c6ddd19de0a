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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main_Frm))
        Me.WB_web = New System.Windows.Forms.WebBrowser()
        Me.LinkDownload_txt = New System.Windows.Forms.TextBox()
        Me.LinkUpdate_txt = New System.Windows.Forms.TextBox()
        Me.NameSoft_txt = New System.Windows.Forms.TextBox()
        Me.NameSoftUPDT_txt = New System.Windows.Forms.TextBox()
        Me.LinkPAGE_txt = New System.Windows.Forms.TextBox()
        Me.killAPP_txt = New System.Windows.Forms.TextBox()
        Me.LinkPageDownload_txt = New System.Windows.Forms.TextBox()
        Me.LinkSoftDownload_txt = New System.Windows.Forms.TextBox()
        Me.AbsoluteUri_txt = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'WB_web
        '
        Me.WB_web.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WB_web.Location = New System.Drawing.Point(0, 0)
        Me.WB_web.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WB_web.Name = "WB_web"
        Me.WB_web.ScriptErrorsSuppressed = True
        Me.WB_web.Size = New System.Drawing.Size(484, 197)
        Me.WB_web.TabIndex = 0
        '
        'LinkDownload_txt
        '
        Me.LinkDownload_txt.Location = New System.Drawing.Point(122, 319)
        Me.LinkDownload_txt.Name = "LinkDownload_txt"
        Me.LinkDownload_txt.Size = New System.Drawing.Size(10, 20)
        Me.LinkDownload_txt.TabIndex = 1
        '
        'LinkUpdate_txt
        '
        Me.LinkUpdate_txt.Location = New System.Drawing.Point(106, 319)
        Me.LinkUpdate_txt.Name = "LinkUpdate_txt"
        Me.LinkUpdate_txt.Size = New System.Drawing.Size(10, 20)
        Me.LinkUpdate_txt.TabIndex = 3
        '
        'NameSoft_txt
        '
        Me.NameSoft_txt.Location = New System.Drawing.Point(12, 319)
        Me.NameSoft_txt.Name = "NameSoft_txt"
        Me.NameSoft_txt.Size = New System.Drawing.Size(10, 20)
        Me.NameSoft_txt.TabIndex = 5
        '
        'NameSoftUPDT_txt
        '
        Me.NameSoftUPDT_txt.Location = New System.Drawing.Point(26, 319)
        Me.NameSoftUPDT_txt.Name = "NameSoftUPDT_txt"
        Me.NameSoftUPDT_txt.Size = New System.Drawing.Size(10, 20)
        Me.NameSoftUPDT_txt.TabIndex = 4
        '
        'LinkPAGE_txt
        '
        Me.LinkPAGE_txt.Location = New System.Drawing.Point(58, 319)
        Me.LinkPAGE_txt.Name = "LinkPAGE_txt"
        Me.LinkPAGE_txt.Size = New System.Drawing.Size(10, 20)
        Me.LinkPAGE_txt.TabIndex = 7
        '
        'killAPP_txt
        '
        Me.killAPP_txt.Location = New System.Drawing.Point(42, 319)
        Me.killAPP_txt.Name = "killAPP_txt"
        Me.killAPP_txt.Size = New System.Drawing.Size(10, 20)
        Me.killAPP_txt.TabIndex = 6
        '
        'LinkPageDownload_txt
        '
        Me.LinkPageDownload_txt.Location = New System.Drawing.Point(74, 319)
        Me.LinkPageDownload_txt.Name = "LinkPageDownload_txt"
        Me.LinkPageDownload_txt.Size = New System.Drawing.Size(10, 20)
        Me.LinkPageDownload_txt.TabIndex = 9
        '
        'LinkSoftDownload_txt
        '
        Me.LinkSoftDownload_txt.Location = New System.Drawing.Point(90, 319)
        Me.LinkSoftDownload_txt.Name = "LinkSoftDownload_txt"
        Me.LinkSoftDownload_txt.Size = New System.Drawing.Size(10, 20)
        Me.LinkSoftDownload_txt.TabIndex = 8
        '
        'AbsoluteUri_txt
        '
        Me.AbsoluteUri_txt.Location = New System.Drawing.Point(138, 319)
        Me.AbsoluteUri_txt.Name = "AbsoluteUri_txt"
        Me.AbsoluteUri_txt.Size = New System.Drawing.Size(10, 20)
        Me.AbsoluteUri_txt.TabIndex = 10
        '
        'Main_Frm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 197)
        Me.Controls.Add(Me.AbsoluteUri_txt)
        Me.Controls.Add(Me.LinkPageDownload_txt)
        Me.Controls.Add(Me.LinkSoftDownload_txt)
        Me.Controls.Add(Me.LinkPAGE_txt)
        Me.Controls.Add(Me.killAPP_txt)
        Me.Controls.Add(Me.NameSoft_txt)
        Me.Controls.Add(Me.NameSoftUPDT_txt)
        Me.Controls.Add(Me.LinkUpdate_txt)
        Me.Controls.Add(Me.LinkDownload_txt)
        Me.Controls.Add(Me.WB_web)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(500, 233)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(500, 233)
        Me.Name = "Main_Frm"
        Me.Text = "UPDT Outil de mise à jour logiciel Norlator Media"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents WB_web As System.Windows.Forms.WebBrowser
    Friend WithEvents LinkDownload_txt As System.Windows.Forms.TextBox
    Friend WithEvents LinkUpdate_txt As System.Windows.Forms.TextBox
    Friend WithEvents NameSoft_txt As System.Windows.Forms.TextBox
    Friend WithEvents NameSoftUPDT_txt As System.Windows.Forms.TextBox
    Friend WithEvents LinkPAGE_txt As System.Windows.Forms.TextBox
    Friend WithEvents killAPP_txt As System.Windows.Forms.TextBox
    Friend WithEvents LinkPageDownload_txt As System.Windows.Forms.TextBox
    Friend WithEvents LinkSoftDownload_txt As System.Windows.Forms.TextBox
    Friend WithEvents AbsoluteUri_txt As System.Windows.Forms.TextBox

End Class
