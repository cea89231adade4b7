' Offers an update or an uninstall of the browser. On a confirmed uninstall it clears and rewrites
' registry values, then writes a batch script beside the program and launches it hidden. The form
' then closes, so the script can finish deleting the program files, the uninstaller and itself.
Imports System.IO
Imports Microsoft.Win32
Public Class frmMain

    ''' <summary>
    ''' Full hive path, as Registry.SetValue needs; the delete call uses the path relative to
    ''' CurrentUser instead.
    ''' </summary>
    Public hkey As String = "HKEY_CURRENT_USER\SOFTWARE\Weltavan Fire Browser"

    ''' <summary>
    ''' If writing the script fails, the error is shown and the script is never started.
    ''' </summary>
    Private Sub DeleteFiles()
        Dim procInfo As New ProcessStartInfo
        procInfo.FileName = Application.StartupPath & "\uninstall.bat" 'set name
        procInfo.WindowStyle = ProcessWindowStyle.Hidden ' so we cant see it hehe
        Try
            Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\uninstall.bat")
                With sw
                    'So lets add our commands
                    .WriteLine("@CD /D " & Application.StartupPath)
                    ' The script runs alongside this process, so it erases the running uninstaller
                    ' again until that has exited.
                    .WriteLine(":uninstaller")
                    .WriteLine("@ERASE /Q /F " & Chr(34) & IO.Path.GetFileName(Application.ExecutablePath) & Chr(34)) 'this uninstaller
                    .WriteLine("@IF EXIST " & Chr(34) & IO.Path.GetFileName(Application.ExecutablePath) & Chr(34) & " GOTO uninstaller")
                    .WriteLine("@ERASE /Q /F " & Chr(34) & IO.Path.GetFileName(Application.StartupPath & "\Weltavan Fire Browser.exe") & Chr(34)) 'browser
                    .WriteLine("@ERASE /Q /F " & Chr(34) & IO.Path.GetFileName(Application.StartupPath & "\Error.log") & Chr(34)) 'error log
                    .WriteLine("@ERASE /Q /F " & Chr(34) & IO.Path.GetFileName(Application.StartupPath & "\README.txt") & Chr(34)) ' read me text
                    .WriteLine("@ERASE /Q /F " & Chr(34) & IO.Path.GetFileName(Application.StartupPath & "\FastColoredTextBox.dll") & Chr(34))
                    .WriteLine("@ERASE /Q /F " & Chr(34) & IO.Path.GetFileName(Application.StartupPath & "\Updater.exe") & Chr(34))
                    ' RD takes full paths and removes each folder with its contents.
                    .WriteLine("@RD /S /Q " & Chr(34) & Application.StartupPath & "\Scratch" & Chr(34)) ' try to delete folder
                    .WriteLine("@RD /S /Q " & Chr(34) & Application.StartupPath & "\Data" & Chr(34)) ' try to delete folder
                    .WriteLine("@ERASE /Q /F uninstall.bat")

                End With
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            Exit Sub
        End Try
        ' Not waited on; this process must exit before the retry loop can erase its executable.
        Process.Start(procInfo) ' Start process lol
    End Sub
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        rbUpdate.Checked = True
    End Sub

    Private Sub btnCancle_Click(sender As Object, e As EventArgs) Handles btnCancle.Click
        End
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        If rbUninstall.Checked = True Then
            Dim answer = MessageBox.Show("Are you sure to uninstall Weltavan Fire Browser?", "Weltavan Fire Browser Uninstaller", MessageBoxButtons.YesNo)
            If answer = DialogResult.Yes Then
                ' False means a missing key raises no exception.
                My.Computer.Registry.CurrentUser.DeleteSubKeyTree("SOFTWARE\Weltavan Fire Browser", False)
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Internet Explorer", "Windows", "True")
                ' SetValue recreates the key just deleted, holding only this value.
                My.Computer.Registry.SetValue(hkey, "DeleteAU", "Yes")
                Application.DoEvents()
                DeleteFiles()
                ' Closing ends the process, letting the script's erase loop succeed.
                Me.Close()
            End If

        Else
            frmUpdate.ShowDialog()
        End If

    End Sub
End Class
