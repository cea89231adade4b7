Module Helpers
    Public Const ProductKey As String = "Software\Weltavan Fire Browser"
    Public Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    ' Tests of jobs that End the process start a program here as its own process:
    ' Tests.exe PROGRAM BUTTON runs PROGRAM's own start and clicks BUTTON once its window is open.
    Sub Main(args As String())
        AddHandler Application.Idle, Sub()
                                         For Each form As Form In Application.OpenForms
                                             CType(form.Controls(args(1)), Button).PerformClick()
                                         Next
                                     End Sub
        Reflection.Assembly.LoadFrom(args(0)).EntryPoint.Invoke(Nothing, {New String() {}})
    End Sub

    Function InstallPath(name As String) As String
        Return Path.Combine(Application.StartupPath, name)
    End Function

    Function StartMono(ParamArray args As String()) As Process
        Return Process.Start(New ProcessStartInfo("mono", String.Join(" ", args.Select(Function(a) """" & a & """"))) With {.UseShellExecute = False})
    End Function

    ' Mono reads a key from disk again only once every handle on it is closed: tests close theirs.
    Function Value(subKey As String, name As String) As Object
        Using key As RegistryKey = Registry.CurrentUser.OpenSubKey(subKey)
            Return key?.GetValue(name)
        End Using
    End Function

    Sub SetProductValue(name As String, value As String)
        Using key As RegistryKey = Registry.CurrentUser.CreateSubKey(ProductKey)
            key.SetValue(name, value)
        End Using
    End Sub

    Function RunValue() As Object
        Return Value(RunKey, "AutoUpdater for Moznet Fire Browser")
    End Function

    Sub ClearProduct()
        Registry.CurrentUser.DeleteSubKeyTree(ProductKey, False)
    End Sub

    ' Starts Updater.exe from the install folder with no product key and waits for its Run value and first poll.
    ' Deleting the Run key also drops what in-process tests left open on it.
    Function StartUpdater() As Process
        ClearProduct()
        Registry.CurrentUser.DeleteSubKeyTree(RunKey, False)
        Dim updater As Process = StartMono(InstallPath("Updater.exe"))
        WaitFor(Function() "No".Equals(Value(ProductKey, "DeleteAU")) AndAlso RunValue() IsNot Nothing)
        Return updater
    End Function

    ' Mono keeps a registry key as a folder of files, which a write or a delete changes in steps: the
    ' Updater, polling every 250 ms, is held still meanwhile, so that it reads no half-changed key.
    Sub WhileHeld(updater As Process, change As Action)
        Process.Start("kill", "-STOP " & updater.Id).WaitForExit()
        Try
            change()
        Finally
            Process.Start("kill", "-CONT " & updater.Id).WaitForExit()
        End Try
    End Sub

    ' Runs check with the update server out of reach: requests go to a closed port.
    Sub WhileServerUnreachable(check As Action)
        Dim proxy As Net.IWebProxy = Net.WebRequest.DefaultWebProxy
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9")
        Try
            check()
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
        End Try
    End Sub

    Sub WaitFor(condition As Func(Of Boolean))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until condition()
            Assert.True(watch.ElapsedMilliseconds < 20000, "timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ' Runs answer on the next modal dialog once it is open.
    Sub WhenDialogOpens(answer As Action(Of Form))
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Modal)
                                   If dialog Is Nothing Then Return
                                   timer.Dispose()
                                   answer(dialog)
                               End Sub
        timer.Start()
    End Sub

    Sub ClickButton(dialog As Form, text As String)
        dialog.Controls.OfType(Of Button).First(Function(b) b.Text.Replace("&", "") = text).PerformClick()
    End Sub
End Module
