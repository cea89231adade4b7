' Compares the installed browser's file version with version text fetched from the update server.
' On request, it downloads a zip package into the install folder, extracts it over the existing
' files and deletes the package. Failures show as exception messages in the labels.
Imports System.IO
Imports System.IO.Compression
Public Class frmUpdate

    Private Sub frmUpdate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim installed As String = Nothing
        Dim available As String = Nothing
        Dim web As New Net.WebClient
        Try
            installed = FileVersionInfo.GetVersionInfo(Application.StartupPath & "\Weltavan Fire Browser.exe").FileVersion
            lblInstalled.Text = "Installed version: " & installed
        Catch ex As Exception
            lblInstalled.Text = ex.Message
        End Try
        Try
            available = web.DownloadString("http://updates.example/AvailUpdate/version.txt")
            lblAvailable.Text = "Available version: " & available
        Catch ex As Exception
            lblAvailable.Text = ex.Message
        End Try
        ' If either lookup failed, its label already shows the error and the status is left blank.
        If installed Is Nothing Or available Is Nothing Then
            lblStatus.Text = ""
        ElseIf available.Trim() <> installed Then
            lblStatus.Text = "An update is available."
        Else
            lblStatus.Text = "Weltavan Fire Browser is up to date."
        End If
    End Sub

    Private Sub btnUpdate_Click(sender As Object, e As EventArgs) Handles btnUpdate.Click
        Dim package As String = Application.StartupPath & "\Moznet.zip"
        Dim web As New Net.WebClient
        Try
            web.DownloadFile("http://updates.example/AvailUpdate/Moznet.zip", package)
            Using archive As ZipArchive = ZipFile.OpenRead(package)
                For Each entry As ZipArchiveEntry In archive.Entries
                    Dim target As String = Path.Combine(Application.StartupPath, entry.FullName)
                    Directory.CreateDirectory(Path.GetDirectoryName(target))
                    ' Folder entries have an empty Name and need only the directory created above.
                    If entry.Name <> "" Then entry.ExtractToFile(target, True)
                Next
            End Using
            ' Skipped if extraction throws, so the zip stays behind.
            File.Delete(package)
            lblStatus.Text = "Weltavan Fire Browser is updated."
        Catch ex As Exception
            lblStatus.Text = ex.Message
        End Try
    End Sub
End Class
