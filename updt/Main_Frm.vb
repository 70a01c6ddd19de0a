' Downloads and starts a software update through an embedded browser. At load it reads the
' CONFIGini section of updtCONF.ini into text boxes, titles the window and navigates to LinkPAGE.
' Each completed page is compared with two box values. The page-download URL kills processes named
' by killAPP and starts LinkUpdate. The soft-download URL replaces the file in the temp folder
' with LinkDownload's content, kills those processes and runs the file through InstallUPDT, which
' shows fin.html. The text boxes carry state from load to the handler. Errors are caught per
' method, stored in NotifERROR and appended to a log by AlertERROR.
Imports System.IO


Public Class Main_Frm
    Private NameSoft As String
    Private NameSoftUPDT As String
    Private killAPP As String
    Private LinkPAGE As String
    Private LinkPageDownload As String
    Private LinkSoftDownload As String
    Private LinkUpdate As String
    Private LinkDownload As String
    Private cConfig As String
    Private cIniFile As String
    Private istat As Integer
    Private NotifERROR As String
    Private FolderTemp As String = Environment.GetEnvironmentVariable("temp")

#Region "fonction lecture / écriture fichier ini"

    Declare Function GetPrivateProfileString Lib "Kernel32" Alias "GetPrivateProfileStringA" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Int16, ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Fills a space-padded buffer through the API. An empty key name uses a 1024-character buffer,
    ''' any other key 415. Returns the API's count, and callers Trim the value.
    ''' </summary>
    Function Get_Private_Profile_String(ByVal cAppName As String, ByVal cKeyName As String, ByVal cKeyDefault As String, ByRef cKeyValue As String, ByVal cProfName As String) As Integer
        If cKeyName = "" Then
            cKeyValue = Space(1024 + 1)
            Get_Private_Profile_String = GetPrivateProfileString(cAppName, "", "", cKeyValue, 1024, cProfName)
        Else
            cKeyValue = Space(414 + 1)
            Get_Private_Profile_String = GetPrivateProfileString(cAppName, cKeyName, cKeyDefault, cKeyValue, 415, cProfName)
        End If
    End Function
#End Region

    ''' <summary>
    ''' Each field first holds its own key name, used for the lookup. A missing file or key yields
    ''' the "" default, so the box stays empty.
    ''' </summary>
    Private Sub confINI()
        Try
            Dim sect As String
            sect = "CONFIGini"
            NameSoft = "NameSoft"
            NameSoftUPDT = "NameSoftUPDT"
            killAPP = "killAPP"
            LinkPAGE = "LinkPAGE"
            LinkPageDownload = "LinkPageDownload"
            LinkSoftDownload = "LinkSoftDownload"
            LinkUpdate = "LinkUpdate"
            LinkDownload = "LinkDownload"
            cConfig = Space(414 + 1)
            cIniFile = Application.StartupPath & "\updtCONF.ini"
            istat = Get_Private_Profile_String(sect, NameSoft, "", cConfig, cIniFile)
            NameSoft_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, NameSoftUPDT, "", cConfig, cIniFile)
            NameSoftUPDT_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, killAPP, "", cConfig, cIniFile)
            killAPP_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, LinkPAGE, "", cConfig, cIniFile)
            LinkPAGE_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, LinkPageDownload, "", cConfig, cIniFile)
            LinkPageDownload_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, LinkSoftDownload, "", cConfig, cIniFile)
            LinkSoftDownload_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, LinkUpdate, "", cConfig, cIniFile)
            LinkUpdate_txt.Text = Trim(cConfig)
            istat = Get_Private_Profile_String(sect, LinkDownload, "", cConfig, cIniFile)
            LinkDownload_txt.Text = Trim(cConfig)
        Catch ex As Exception
            NotifERROR = "confINI() -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    Private Sub Main_Frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            'CHARGEMENT DU FICHIER CONFIGINI
            Call confINI()

            ' For example, NameSoft "USBprotek" gives "Outils de mise à jour du logiciel
            ' USBprotek".
            Text = "Outils de mise à jour du logiciel " + NameSoft_txt.Text

            'chargement de la page
            WB_web.Navigate(LinkPAGE_txt.Text)
        Catch ex As Exception
            NotifERROR = "Main_Frm_Load -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    Private Sub WB_web_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WB_web.DocumentCompleted
        Try
            AbsoluteUri_txt.Text = e.Url.AbsoluteUri
            If AbsoluteUri_txt.Text = LinkPageDownload_txt.Text Then
                Try
                    Dim processes As Process()
                    ' The name is matched without ".exe". If no process matches, the array is
                    ' empty and nothing is killed.
                    processes = Process.GetProcessesByName(killAPP_txt.Text)
                    Dim i As Integer
                    For i = 0 To processes.Length - 1
                        processes(i).Kill()
                    Next
                Catch ex As Exception
                    Throw
                End Try

                ' Started only after the kills.
                Process.Start(LinkUpdate_txt.Text)
            End If
            If AbsoluteUri_txt.Text = LinkSoftDownload_txt.Text Then
                ' Without overwrite, DownloadFile refuses an existing file, hence the deletion
                ' first.
                If File.Exists(FolderTemp & "\" & NameSoftUPDT_txt.Text) Then
                    Kill(FolderTemp & "\" & NameSoftUPDT_txt.Text)
                End If
                ' The download finishes before the kills, so the application keeps running while
                ' it loads.
                My.Computer.Network.DownloadFile(LinkDownload_txt.Text, FolderTemp & "\" & NameSoftUPDT_txt.Text)

                Try
                    Dim processes As Process()
                    processes = Process.GetProcessesByName(killAPP_txt.Text)
                    Dim i As Integer
                    For i = 0 To processes.Length - 1
                        processes(i).Kill()
                    Next
                Catch ex As Exception
                    Throw
                End Try

                Call InstallUPDT()
            End If
        Catch ex As Exception
            NotifERROR = "WB_web_DocumentCompleted -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    ''' <summary>
    ''' If starting the file throws, the end page is not shown, and the error is logged.
    ''' </summary>
    Private Sub InstallUPDT()
        Try
            Process.Start(FolderTemp & "\" & NameSoftUPDT_txt.Text)
            WB_web.Navigate(Application.StartupPath & "\fin.html")
        Catch ex As Exception
            NotifERROR = "InstallUPDT() -- " & ex.Message
            Call AlertERROR()
        End Try
    End Sub

    ''' <summary>
    ''' Appends a framed, timestamped block next to the executable. If writing fails, only
    ''' NotifERROR is updated.
    ''' </summary>
    Private Sub AlertERROR()
        Try
            Dim fWrite As StreamWriter
            fWrite = File.AppendText(Application.StartupPath & "\msgERROR-USBprotek.txt")
            fWrite.Write("############################################################" & vbNewLine)
            fWrite.Write(DateTime.Now & " - Main_Frm_UPDT - " & vbNewLine)
            fWrite.Write(NotifERROR & vbNewLine)
            fWrite.Write("############################################################" & vbNewLine)
            fWrite.WriteLine()
            fWrite.Close()
        Catch ex As Exception
            NotifERROR = "AlertERROR() -- " & ex.Message
        End Try
    End Sub
End Class
