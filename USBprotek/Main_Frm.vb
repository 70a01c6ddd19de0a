Public Class Main_Frm

    Public valFenOpen As Integer = 0
    Private NotifERROR As String

    '--- LOAD - lancement de la surveillance, la fenêtre reste invisible
    Private Sub Main_Frm_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Timo.Enabled = True
        Catch ex As Exception
            NotifERROR = "Main_Frm_Load -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub Main_Frm_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Me.Hide()
    End Sub

    '--- Contrôle de la clé d'accès à la racine des lecteurs prêts
    Private Sub Timo_Tick(sender As System.Object, e As System.EventArgs) Handles Timo.Tick
        Try
            Dim ctrlIK As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", Nothing)
            Dim cleOK As Boolean = False
            If ctrlIK <> "" Then
                For Each lecteur As IO.DriveInfo In IO.DriveInfo.GetDrives()
                    If lecteur.IsReady AndAlso IO.File.Exists(IO.Path.Combine(lecteur.RootDirectory.FullName, ctrlIK)) Then cleOK = True
                Next
            End If

            If cleOK = False And valFenOpen = 0 Then
                ' BLOQUE LE BUREAU
                valFenOpen = 1
                Blok_Frm.Show()
            ElseIf cleOK = True And valFenOpen = 1 Then
                ' CLE DE RETOUR
                Blok_Frm.ctrlEND = 1
                Blok_Frm.Close()
            End If
        Catch ex As Exception
            NotifERROR = "Timo_Tick -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    '--- Le bureau (explorer) reste fermé tant que la fenêtre de blocage est ouverte
    Private Sub KillProc_Tick(sender As System.Object, e As System.EventArgs) Handles KillProc.Tick
        Try
            Dim processes As Process() = Process.GetProcessesByName("explorer")
            Dim i As Integer
            For i = 0 To processes.Length - 1
                processes(i).Kill()
            Next
        Catch ex As Exception
            NotifERROR = "KillProc_Tick -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    '--- Relance de la surveillance après le déblocage
    Public Sub DechargPil()
        Try
            Timo.Enabled = True
        Catch ex As Exception
            NotifERROR = "DechargPil() -- " & ex.Message
            AlertERROR()
        End Try
    End Sub

    Private Sub AlertERROR()
        Try
            Dim fichERROR As IO.StreamWriter
            fichERROR = IO.File.AppendText(Application.StartupPath & "\msgERROR-USBprotek.txt")
            fichERROR.Write("############################################################" & ControlChars.CrLf)
            fichERROR.Write(DateTime.Now & " - Main_Frm free version - " & ControlChars.CrLf)
            fichERROR.Write(NotifERROR & ControlChars.CrLf)
            fichERROR.Write("############################################################" & ControlChars.CrLf)
            fichERROR.WriteLine()
            fichERROR.Close()
        Catch ex As Exception
            NotifERROR = "AlertERROR() -- " & ex.Message
        End Try
    End Sub

End Class
