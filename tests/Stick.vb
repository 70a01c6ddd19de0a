' Clé USB de remplacement : un dossier monté en système de fichiers à part (tmpfs), vu comme un lecteur prêt.
Public Class Stick
    Implements IDisposable
    Public ReadOnly Root As String = IO.Path.Combine(IO.Path.GetTempPath(), "stick" & Guid.NewGuid().ToString("N").Substring(0, 8))

    Public Sub New()
        IO.Directory.CreateDirectory(Root)
        Sh("mount", "-t tmpfs /dev/usbcle " & Root) ' Mono ne liste que les montages dont la source est un chemin
    End Sub

    Public Shared Sub Sh(cmd As String, args As String)
        Dim code = Ui.Exec(cmd, args)
        If code <> 0 Then Throw New Exception(cmd & " " & args & " : " & code)
    End Sub

    Public Shared Sub SetKey(value As String)
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Adobe\Param\8750", "Level", value)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Sh("umount", "-l " & Root)
        IO.Directory.Delete(Root)
    End Sub
End Class
