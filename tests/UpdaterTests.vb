''' <summary>
''' Exercises the Updater's frmMain inside this process, with each form test starting from no
''' product key through StartForm. One test runs Updater.exe as a separate process, because its
''' reaction to DeleteAU ends the process. Shortening the timer interval makes a tick come almost at
''' once. When the server can be reached, the tick stops the timer and shows the tray icon. When it
''' can't, the timer keeps running and the icon stays hidden. Both tray menu items must re-arm the
''' timer and hide the icon.
''' </summary>
Public Class UpdaterTests

    ' The form as the Updater starts it, with no product key yet.
    Private Function StartForm() As Updater.frmMain
        ClearProduct()
        Dim form As New Updater.frmMain
        form.Show()
        Return form
    End Function

    <Fact>
    Sub StartWritesRunValueAndAutoUpdateAndStartsTheTimer()
        Using form As Updater.frmMain = StartForm()
            ' The Run value must be the quoted location of this process's entry assembly.
            Assert.Equal("""" & Reflection.Assembly.GetEntryAssembly().Location & """", RunValue())
            Assert.Equal("Yes", Value(ProductKey, "AutoUpdate"))
            Assert.True(form.tmr.Enabled)
        End Using
    End Sub

    <Fact>
    Sub StartWithAutoUpdateNoLeavesTheTimerOff()
        ClearProduct()
        SetProductValue("AutoUpdate", "No")
        Using form As New Updater.frmMain
            form.Show()
            ' A stored AutoUpdate of "No" is kept as it is, and both the timer and the tray icon
            ' stay off.
            Assert.False(form.tmr.Enabled)
            Assert.False(form.NotifyIcon1.Visible)
            Assert.Equal("No", Value(ProductKey, "AutoUpdate"))
        End Using
    End Sub

    <Fact>
    Sub TickShowsTheUpdateNotice()
        Using form As Updater.frmMain = StartForm()
            form.tmr.Interval = 10
            WaitFor(Function() Not form.tmr.Enabled)
            Assert.True(form.NotifyIcon1.Visible)
            form.NotifyIcon1.Visible = False ' closes the balloon while the display is there
        End Using
    End Sub

    <Fact>
    Sub TickWithTheServerUnreachableKeepsTheTimer()
        Using form As Updater.frmMain = StartForm()
            WhileServerUnreachable(Sub()
                                       form.tmr.Interval = 10
                                       Dim watch As Stopwatch = Stopwatch.StartNew()
                                       ' At a 10 ms interval, 500 ms allows many failed ticks;
                                       ' WaitFor pumps messages, so the timer's ticks actually
                                       ' fire.
                                       WaitFor(Function() watch.ElapsedMilliseconds > 500)
                                       Assert.True(form.tmr.Enabled)
                                       Assert.False(form.NotifyIcon1.Visible)
                                   End Sub)
        End Using
    End Sub

    <Fact>
    Sub DownloadChecksAgainAndHidesTheIcon()
        Using form As Updater.frmMain = StartForm()
            form.tmr.Stop()
            form.NotifyIcon1.Visible = True
            form.DownloadToolStripMenuItem.PerformClick()
            Assert.True(form.tmr.Enabled)
            Assert.False(form.NotifyIcon1.Visible)
        End Using
    End Sub

    <Fact>
    Sub RemindMeLaterChecksAgainAndHidesTheIcon()
        Using form As Updater.frmMain = StartForm()
            form.tmr.Stop()
            form.NotifyIcon1.Visible = True
            form.RemindMeLaterToolStripMenuItem.PerformClick()
            Assert.True(form.tmr.Enabled)
            Assert.False(form.NotifyIcon1.Visible)
        End Using
    End Sub

    <Fact>
    Sub DeleteAUYesRemovesTheRunValueAndEnds()
        Using updater As Process = StartUpdater()
            ' DeleteAU is written while the Updater is stopped; on its next poll it must remove
            ' its Run value and exit.
            WhileHeld(updater, Sub() SetProductValue("DeleteAU", "Yes"))
            Assert.True(updater.WaitForExit(20000))
            Assert.Null(RunValue())
            ClearProduct()
        End Using
    End Sub
End Class
