Imports System.IO

Public Class frmMain
    ''' <summary>
    ''' Registry path shared by checker, tmr_Tick and Timer1_Tick; it holds the AutoUpdate and
    ''' DeleteAU values that steer the updater.
    ''' </summary>
    Private hkey As String = "HKEY_CURRENT_USER\Software\Weltavan Fire Browser"
    ''' <summary>
    ''' Counts running processes whose name is the given file name without extension; a count above
    ''' one means another instance exists besides this one. If the lookup throws, a message box
    ''' appears and the function returns its default False.
    ''' </summary>
    Public Function Anwendung_laeuft(ByVal Dateiname As String) As Boolean
        Try
            If Process.GetProcessesByName(Path.GetFileNameWithoutExtension(Dateiname)).Length > 1 Then
                Anwendung_laeuft = True
            Else
                Anwendung_laeuft = False
            End If

        Catch ex As Exception
            MessageBox.Show("Modul2: Fehler in Anwendung_läuft:" & vbLf & ex.Message)
        End Try
    End Function
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' A second instance exits here, so only the first one registers itself and starts
        ' checking.
        If Anwendung_laeuft(Process.GetCurrentProcess.MainModule.ModuleName) Then
            Application.Exit()
        Else
            ' Stores the quoted entry-assembly path in the per-user Run key so the updater starts
            ' at logon; the quotes keep paths with spaces intact.
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").SetValue("AutoUpdater for Moznet Fire Browser", """" & Reflection.Assembly.GetEntryAssembly.Location & """")

            checker()
        End If
    End Sub

    Private Sub checker()
        Try
            Dim setting As String = My.Computer.Registry.GetValue(hkey, "AutoUpdate", Nothing)
            ' VB string comparison treats Nothing and "" as equal, so both a missing and an empty
            ' AutoUpdate value take the Else branch.
            If setting <> Nothing Then
                If setting = "Yes" Then
                    Dim newupdate As New Net.WebClient
                    Dim neuversion As String = (newupdate.DownloadString("http://updates.example/AvailUpdate/version.txt"))
                    Dim meinversion As Diagnostics.FileVersionInfo = Diagnostics.FileVersionInfo.GetVersionInfo(Application.StartupPath & "\Weltavan Fire Browser.exe")
                    If neuversion.Trim() <> meinversion.FileVersion Then
                        tmr.Start()
                    End If
                ElseIf setting = "No" Then
                    tmr.Stop()
                    NotifyIcon1.Visible = False
                End If
            Else
                ' A missing or empty setting becomes "Yes" and checker runs again, so a first run
                ' behaves as if updates were enabled.
                My.Computer.Registry.SetValue(hkey, "AutoUpdate", "Yes")
                Application.DoEvents()
                checker()
            End If
        Catch ex As Exception
            ' Any failure, such as a download error or a missing executable, starts tmr so
            ' tmr_Tick retries the check.
            tmr.Start()
        End Try
    End Sub

    Private Sub tmr_Tick(sender As Object, e As EventArgs) Handles tmr.Tick
        Try
            Dim setting As String = My.Computer.Registry.GetValue(hkey, "AutoUpdate", Nothing)
            If setting = "Yes" Then
                Dim newupdate As New Net.WebClient
                Dim neuversion As String = (newupdate.DownloadString("http://updates.example/AvailUpdate/version.txt"))
                Dim meinversion As Diagnostics.FileVersionInfo = Diagnostics.FileVersionInfo.GetVersionInfo(Application.StartupPath & "\Weltavan Fire Browser.exe")
                If neuversion.Trim() <> meinversion.FileVersion Then
                    ' The balloon shows for 18000 ms and tmr stops, so the notice appears once
                    ' until a menu item calls checker again.
                    NotifyIcon1.Visible = True
                    Application.DoEvents()
                    NotifyIcon1.ShowBalloonTip(18000)
                    tmr.Stop()

                End If
            ElseIf setting = "No" Then
                ' With "No" the timer keeps ticking and only hides the icon, so switching back to
                ' "Yes" is noticed on a later tick; exceptions in this handler are ignored.
                tmr.Start()
                NotifyIcon1.Visible = False

            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RemindMeLaterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles RemindMeLaterToolStripMenuItem.Click
        ' checker restarts tmr if the versions still differ, so the icon returns on a later tick.
        checker()


        NotifyIcon1.Visible = False
    End Sub

    Private Sub DownloadToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadToolStripMenuItem.Click
        Dim web As New WebBrowser
        web.ScriptErrorsSuppressed = True

        ' The WebBrowser is never added to the form; it only navigates to the archive address.
        web.Navigate("http://updates.example/AvailUpdate/Moznet.zip")

        checker()

        NotifyIcon1.Visible = False
    End Sub

    Private Sub NotifyIcon1_MouseDown(sender As Object, e As MouseEventArgs) Handles NotifyIcon1.MouseDown
        NotifyIcon1.ContextMenuStrip = cmsMain

        ' Reflection, thats handy :) 
        Dim mi As Reflection.MethodInfo = GetType(NotifyIcon).GetMethod("ShowContextMenu", System.Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        ' Invoking the non-public ShowContextMenu opens cmsMain for any mouse button, not only a
        ' right click.
        mi.Invoke(NotifyIcon1, Nothing)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Polled flag: "Yes" removes the Run entry (False means no error if absent) and ends the
        ' process; a missing or empty value is written as "No".
        Dim str As String = My.Computer.Registry.GetValue(hkey, "DeleteAU", Nothing)
        If str <> Nothing Then
            If str = "Yes" Then
                Dim rkey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
                rkey.DeleteValue("AutoUpdater for Moznet Fire Browser", False)
                Application.DoEvents()
                End
            End If
        Else
            My.Computer.Registry.SetValue(hkey, "DeleteAU", "No")
        End If

    End Sub
End Class
