Partial Public Class AppTests

    ''' <summary>
    ''' Hides and reshows the monitor with its toggle, then checks the layout that the
    ''' default-location command produces.
    ''' </summary>
    <Fact>
    Public Sub J17_WindowMenu_HidesShowsAndArranges()
        Ui.Run(Sub()
                   App.Connect()
                   Dim main As frmMain = App.Main
                   Dim mon As frmMonitor = App.Forms.frmMonitor
                   Dim ctl As frmControl = App.Forms.frmControl
                   main.chkMontor.PerformClick()
                   Assert.False(mon.Visible)
                   main.chkMontor.PerformClick()
                   Assert.True(mon.Visible)
                   ' Moving the control window away first makes the later assertion prove that the
                   ' menu moved it.
                   ctl.Location = New Point(300, 200)
                   main.DefaultLocation.PerformClick()
                   ' In the default layout the monitor sits at the top-left corner and the control
                   ' window sits directly to its right, offset by the monitor's width.
                   Assert.Equal(New Point(0, 0), mon.Location)
                   Assert.Equal(New Point(mon.Width, 0), ctl.Location)
               End Sub)
    End Sub

    <Fact>
    Public Sub J19_About_ShowsVersionAndDevice()
        Ui.Run(Sub()
                   App.Connect()
                   App.Main.tsmiAbout.PerformClick()
                   Dim ab As frmAbout = App.Forms.frmAbout
                   Assert.True(ab.Visible)
                   Assert.StartsWith("Version ", ab.lblVersion.Text)
                   ' The device label must echo the same identity string that the unit returns to
                   ' *IDN?.
                   Assert.Equal("TORTENO,ZX400L,000001,1.05", ab.lblDevice.Text)
                   ab.btnOK.PerformClick()
               End Sub)
    End Sub

    <Fact>
    Public Sub J21_Debug_ShowsMainTimerTickTime()
        Ui.Run(Sub()
                   App.Connect()
                   ' Passes once the debug form's tick-time box holds a number, which needs the
                   ' main timer to have ticked at least once.
                   WaitFor(Function() IsNumeric(App.Forms.frmDebug.txtTimerTick.Text), 5, "tick time")
               End Sub)
    End Sub

End Class
