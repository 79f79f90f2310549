Partial Public Class AppTests

    ''' <summary>
    ''' Named to run last: it closes the program.
    ''' </summary>
    <Fact>
    Public Sub Z_J20_Quit_RefusedWhileProgramRuns_OtherwiseSavesSettings()
        ' Quitting is tried twice: first while a program runs, then after it is stopped.
        Ui.Run(Sub()
                   App.Connect()
                   Dim main As frmMain = App.Main
                   Dim ctl As frmControl = App.Forms.frmControl
                   EnterProgram(ctl, "30", "30")
                   Click(Find(Of Button)(ctl, "btnPrgStart"))
                   WaitFor(Function() main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_RUN, 10, "program run")
                   Messages.Clear()
                   main.tsmiQuit.PerformClick()
                   ' Messages.Single fails on zero or several messages, so this also proves that
                   ' exactly one dialog was raised and that it mentions program control.
                   Assert.Contains("プログラム制御中", Messages.Single)
                   Assert.True(main.Visible)
                   Click(Find(Of Button)(ctl, "btnPrgStop"))
                   WaitFor(Function() main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP, 10, "program stop")

                   ' A distinctive location set just before quitting can be found in both the
                   ' in-memory settings and the user.config file written on exit.
                   ctl.Location = New Point(40, 50)
                   main.tsmiQuit.PerformClick()
                   ' IsDisposed shows that this second quit went through, because the program was
                   ' stopped first.
                   Assert.True(main.IsDisposed)
                   Assert.Equal(New Point(40, 50), Global.WindowsApplication.My.MySettings.Default.frmControlLocation)
                   ' Saved to the user's settings file too.
                   Assert.Contains(Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories), _
                                   Function(f) IO.File.ReadAllText(f).Contains("<value>40, 50</value>"))
               End Sub)
    End Sub

End Class
