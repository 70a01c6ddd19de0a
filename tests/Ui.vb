Imports System.Reflection
Imports System.Threading

' Fil d'interface partagé par les tests : les formulaires des programmes y vivent comme dans
' leur propre processus, et les dialogues (MsgBox, SaveFileDialog) y sont répondus comme par un utilisateur.
Public Module Ui
    Public ReadOnly Messages As New List(Of String)
    Public NextFile As String ' chemin tapé au prochain dialogue de fichier ; Nothing = Annuler
    Private Pump As Control
    Private ReadOnly Answered As New HashSet(Of Form)

    Sub New()
        ' le fil ne touche pas aux champs du module : il attend la fin de ce constructeur partagé
        Dim ready As New ManualResetEvent(False)
        Dim pumpOnThread As Control = Nothing
        Dim t As New Thread(Sub()
                                pumpOnThread = New Control()
                                Dim handle = pumpOnThread.Handle
                                Dim answer As New Windows.Forms.Timer With {.Interval = 50, .Enabled = True}
                                AddHandler answer.Tick, Sub(s, e) AnswerDialogs()
                                ready.Set()
                                Application.Run()
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
        Pump = pumpOnThread
    End Sub

    Public Sub Run(action As Action)
        Pump.Invoke(action)
    End Sub

    Public Function Read(Of T)(getter As Func(Of T)) As T
        Return CType(Pump.Invoke(getter), T)
    End Function

    ' Attend qu'une condition lue sur le fil d'interface soit vraie (les Timer des programmes tournent entre-temps)
    Public Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 15) As Boolean
        Dim limit = DateTime.Now.AddSeconds(seconds)
        While DateTime.Now < limit
            If Read(condition) Then Return True
            Thread.Sleep(100)
        End While
        Return False
    End Function

    Private Sub AnswerDialogs()
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
            If Not f.Visible OrElse Answered.Contains(f) Then Continue For
            If f.GetType().Name = "MessageBoxForm" Then
                SyncLock Messages
                    Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                End SyncLock
                Answered.Add(f)
                Click(f.AcceptButton)
            ElseIf f.GetType().Name = "DialogForm" Then
                Dim name = f.Controls.OfType(Of ComboBox)().FirstOrDefault(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown)
                If name Is Nothing Then Continue For
                Answered.Add(f)
                If NextFile Is Nothing Then
                    Click(f.CancelButton)
                Else
                    name.Text = NextFile
                    NextFile = Nothing
                    Click(f.AcceptButton)
                End If
            End If
        Next
    End Sub

    ' le clic passe par la file de messages : un dialogue qu'il ouvre ne bloque pas ce Timer
    Private Sub Click(button As IButtonControl)
        Pump.BeginInvoke(New Action(AddressOf button.PerformClick))
    End Sub

    ' une commande du système, son code de sortie (un programme lancé par un autre tourne sous mono : pgrep/pkill -f le trouvent)
    Public Function Exec(command As String, args As String) As Integer
        Dim p = Process.Start(New ProcessStartInfo(command, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        p.WaitForExit()
        Return p.ExitCode
    End Function

    ' le dossier d'installation des commandes du README (bin/), où le moniteur est l'exe natif USBprotek.exe
    Public ReadOnly Install As String = IO.Path.GetFullPath(IO.Path.Combine(Application.StartupPath, "..", "..", "bin"))

    ' un programme lancé depuis le dossier d'installation, comme le dit le README
    Public Function StartInstalled(command As String, Optional args As String = "") As Process
        Return Process.Start(New ProcessStartInfo(command, args) With {.UseShellExecute = False, .WorkingDirectory = Install})
    End Function

    ' le moniteur natif : les autres programmes le trouvent sous le nom USBprotek
    Public Function StartMonitor() As Process
        Return StartInstalled(IO.Path.Combine(Install, "USBprotek.exe"))
    End Function

    Public Function LastMessage() As String
        SyncLock Messages
            Return If(Messages.Count = 0, "", Messages(Messages.Count - 1))
        End SyncLock
    End Function
End Module
