''' <summary>
''' Drives the Uninstaller's main form inside this process, and runs its Cancel path as a child
''' process through Tests.exe, then checks the registry and install folder after each choice.
''' Uninstall and update tests answer the modal dialog through WhenDialogOpens, which has to be
''' armed before the click because the modal dialog blocks PerformClick until it closes. Under Mono
''' the uninstall click ends in a Win32Exception when it tries to start the .bat, so the asserts
''' check what was done before that point. Tests that write product values delete the product key
''' afterwards, so the next test starts without one.
''' </summary>
Public Class UninstallerTests

    <Fact>
    Sub OpenShowsWelcomeWithUpdatePreselected()
        Using form As New Uninstaller.frmMain
            form.Show()
            Assert.Contains("Welcome to", form.Label1.Text)
            Assert.True(form.rbUpdate.Checked)
            Assert.False(form.rbUninstall.Checked)
        End Using
    End Sub

    <Fact>
    Sub CancelEndsTheProgram()
        ' Cancel is expected to end the process, so it runs in its own mono process: Helpers.Main
        ' clicks the control named btnCancle once the window is idle, and a zero exit code within
        ' 20 s is the pass.
        Using uninstaller As Process = StartMono(InstallPath("Tests.exe"), InstallPath("Uninstaller.exe"), "btnCancle")
            Assert.True(uninstaller.WaitForExit(20000))
            Assert.Equal(0, uninstaller.ExitCode)
        End Using
    End Sub

    <Fact>
    Sub UninstallConfirmedRemovesTheProductAndEndsTheUpdater()
        Dim script As String = InstallPath("uninstall.bat")
        File.Delete(script)
        ' StartUpdater returns only after the Updater has written DeleteAU "No" and its Run value,
        ' so the later exit check measures its reaction to the uninstall and not a start-up
        ' failure.
        Using updater As Process = StartUpdater(), form As New Uninstaller.frmMain
            Try
                form.Show()
                form.rbUninstall.Checked = True
                ' The Yes answer is armed before the click, and the click that follows runs while
                ' the Updater is stopped, so its 250 ms poll never sees a half-written key.
                WhenDialogOpens(Sub(box) ClickButton(box, "Yes"))
                ' Mono can't start a .bat: what runs before that is done.
                WhileHeld(updater, Sub() Assert.Throws(Of ComponentModel.Win32Exception)(Sub() form.btnOK.PerformClick()))
                Using product As RegistryKey = Registry.CurrentUser.OpenSubKey(ProductKey)
                    ' After a confirmed uninstall, DeleteAU must be the only value left in the
                    ' product key.
                    Assert.Equal({"DeleteAU"}, product.GetValueNames())
                End Using
                Assert.Equal("Yes", Value(ProductKey, "DeleteAU"))
                Assert.Equal("True", Value("Software\Microsoft\Internet Explorer", "Windows"))
                Dim lines As String = File.ReadAllText(script)
                ' The generated script must name each product file and the Scratch and Data
                ' folders as quoted paths, and it must erase itself.
                For Each name As String In {"Weltavan Fire Browser.exe", "Error.log", "README.txt", "FastColoredTextBox.dll", "Updater.exe", "\Scratch""", "\Data""", "ERASE /Q /F uninstall.bat"}
                    Assert.Contains(name, lines)
                Next
                ' Seeing DeleteAU "Yes", the Updater must remove its own Run value and exit on its
                ' own.
                Assert.True(updater.WaitForExit(20000))
                Assert.Null(RunValue())
            Finally
                ClearProduct()
            End Try
        End Using
    End Sub

    <Fact>
    Sub UninstallConfirmedWithoutTheProductKeyStillRemovesTheProduct()
        File.Delete(InstallPath("uninstall.bat"))
        ' Even with no product key at all, a confirmed uninstall still writes DeleteAU "Yes" and
        ' the script.
        ClearProduct()
        Using form As New Uninstaller.frmMain
            form.Show()
            form.rbUninstall.Checked = True
            WhenDialogOpens(Sub(box) ClickButton(box, "Yes"))
            Assert.Throws(Of ComponentModel.Win32Exception)(Sub() form.btnOK.PerformClick())
        End Using
        Assert.Equal("Yes", Value(ProductKey, "DeleteAU"))
        Assert.True(File.Exists(InstallPath("uninstall.bat")))
        ClearProduct()
    End Sub

    <Fact>
    Sub UninstallDeclinedChangesNothing()
        Dim script As String = InstallPath("uninstall.bat")
        File.Delete(script)
        SetProductValue("AutoUpdate", "Yes")
        Using form As New Uninstaller.frmMain
            form.Show()
            form.rbUninstall.Checked = True
            WhenDialogOpens(Sub(box) ClickButton(box, "No"))
            ' Answering No must leave the form open, keep AutoUpdate "Yes" and write no script.
            form.btnOK.PerformClick()
            Assert.True(form.Visible)
        End Using
        Assert.Equal("Yes", Value(ProductKey, "AutoUpdate"))
        Assert.False(File.Exists(script))
        ClearProduct()
    End Sub

    <Fact>
    Sub UpdateDialogReportsVersionsAndUnpacksThePackage()
        Dim readme As String = InstallPath("README.txt")
        File.Delete(readme)
        ' Both strings are filled inside the callback while the modal update dialog is open, and
        ' they are read only after it has closed.
        Dim shown As String = Nothing, done As String = Nothing
        Using form As New Uninstaller.frmMain
            form.Show()
            WhenDialogOpens(Sub(dialog)
                                Dim update As Uninstaller.frmUpdate = DirectCast(dialog, Uninstaller.frmUpdate)
                                shown = update.lblInstalled.Text & "|" & update.lblAvailable.Text & "|" & update.lblStatus.Text
                                update.btnUpdate.PerformClick()
                                done = update.lblStatus.Text
                                update.btnClose.PerformClick()
                            End Sub)
            form.btnOK.PerformClick()
            Assert.True(form.Visible)
        End Using
        Assert.Matches("Installed version: 1\.0\.0\.0\|Available version: 2\.0\.0\.0\s*\|An update is available\.", shown)
        Assert.Equal("Weltavan Fire Browser is updated.", done)
        ' README.txt comes back only if the package was extracted, and the zip must be deleted
        ' afterwards.
        Assert.True(File.Exists(readme))
        Assert.False(File.Exists(InstallPath("Moznet.zip")))
    End Sub

    <Fact>
    Sub UpdateDialogShowsWhyTheServerCantBeReached()
        ' With requests sent to a closed port, the available label holds the exception message and
        ' the status stays empty because the available version stays Nothing; the Update click
        ' then fails at the download and shows that message instead.
        WhileServerUnreachable(Sub()
                                   Using update As New Uninstaller.frmUpdate
                                       update.Show()
                                       Assert.Equal("Installed version: 1.0.0.0", update.lblInstalled.Text)
                                       Assert.DoesNotContain("Available version", update.lblAvailable.Text)
                                       Assert.NotEmpty(update.lblAvailable.Text)
                                       Assert.Equal("", update.lblStatus.Text)
                                       update.btnUpdate.PerformClick()
                                       Assert.NotEmpty(update.lblStatus.Text)
                                       Assert.NotEqual("Weltavan Fire Browser is updated.", update.lblStatus.Text)
                                   End Using
                               End Sub)
    End Sub
End Class
