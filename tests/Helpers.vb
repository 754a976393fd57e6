' Drives the forms as the program joins them: frmMain shown and its timers run by the message loop.
Module Helpers
    ' The startup tick would wait on its message box while UpgradeSettings is True.
    Function Start() As frmMain
        Application.SetUnhandledExceptionMode(UnhandledExceptionMode.ThrowException)
        Settings.UpgradeSettings = False
        Dim main As New frmMain
        main.Show()
        PumpUntil(Function() AppState.MainForm Is main)
        Return main
    End Function

    ' Brings the speed-test timer due and lets its tick run; the tick then sets the next interval.
    Sub RunSpeedTest(main As frmMain)
        main.tmrSpeedTest.Interval = 1
        PumpUntil(Function() main.tmrSpeedTest.Interval <> 1)
    End Sub

    ' The same with a speedtest.exe that prints the given output, found in the current directory.
    Sub RunSpeedTest(main As frmMain, output As String)
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(folder)
        IO.File.WriteAllText(IO.Path.Combine(folder, "speedtest.exe"), "#!/bin/sh" & vbLf & "printf '%s' '" & output & "'" & vbLf)
        Process.Start("chmod", "+x " & folder & "/speedtest.exe").WaitForExit()
        Dim before As String = Environment.CurrentDirectory
        Environment.CurrentDirectory = folder
        Try
            RunSpeedTest(main)
        Finally
            Environment.CurrentDirectory = before
        End Try
    End Sub

    ' Opens frmOptions with the Options button and acts on it once its dialog loop runs.
    Sub OpenOptions(main As frmMain, act As Action(Of frmOptions))
        Dim due As New Timer With {.Interval = 100}
        AddHandler due.Tick, Sub()
                                 due.Stop()
                                 act(Application.OpenForms.OfType(Of frmOptions)().Single())
                             End Sub
        due.Start()
        main.btnOptions.PerformClick()
    End Sub

    Sub PumpUntil(done As Func(Of Boolean))
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Do Until done()
            If watch.Elapsed.TotalSeconds > 30 Then Throw New TimeoutException()
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
