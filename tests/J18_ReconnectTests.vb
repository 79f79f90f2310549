Partial Public Class AppTests

    <Fact>
    Public Sub J18a_SilentUnit_TakesLinkOffline()
        Ui.Run(Sub()
                   App.Connect()
                   ' Signalling STOP leaves the simulated unit unresponsive, so the app must fall
                   ' back to offline on its own and log the no-response entry.
                   Device.Signal("STOP")
                   Try
                       WaitFor(Function() App.Main.ToolStripStatusLabel1.Text = "(未接続)", 30, "offline")
                       Assert.Equal(frmMain.AppStateNum.APP_OFFLINE, App.Main.intAppStat)
                       WaitFor(Function() Find(Of RichTextBox)(App.Forms.frmMonitor, "richTextBox").Text.Contains("電源装置無応答"), 5, "log entry")
                       ' Offline, the firmware updaters can be started.
                       Assert.True(App.Main.tsmFwverUpdata.Enabled)
                   Finally
                       ' CONT sits in Finally so the unit resumes even if an assertion fails, and
                       ' later tests still find it answering.
                       Device.Signal("CONT")
                   End Try
               End Sub)
    End Sub

    <Fact>
    Public Sub J18b_ClickOnUnconnected_Reconnects()
        Ui.Run(Sub()
                   App.Connect()
                   ' The status is expected to read unconnected right after Connect, and clicking
                   ' that label starts a new handshake.
                   Assert.Equal("(未接続)", App.Main.ToolStripStatusLabel1.Text)
                   App.Main.ToolStripStatusLabel1.PerformClick()
                   WaitFor(Function() App.Main.ToolStripStatusLabel1.Text.StartsWith("ZX400L /") AndAlso App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP, 30, "handshake again")
                   ' Once connected again, the firmware updater menu is disabled, the opposite of
                   ' the offline case.
                   Assert.False(App.Main.tsmFwverUpdata.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub J18c_UnitOutsideTheSeriesOrOfUnknownModel_IsRefused()
        Ui.Run(Sub()
                   App.Connect()
                   ' Device.Stop ends the unit, so unlike the silent case the link is closed from
                   ' the unit's side.
                   Device.Stop()
                   WaitFor(Function() App.Main.ToolStripStatusLabel1.Text = "(未接続)", 30, "offline")
                   ' The link the unit closed is not read again and again.
                   Dim cpu As TimeSpan = Process.GetCurrentProcess().TotalProcessorTime
                   Thread.Sleep(2000)
                   Assert.InRange((Process.GetCurrentProcess().TotalProcessorTime - cpu).TotalSeconds, 0, 1)
                   ' A PX unit is outside the series, so the handshake must be refused with a
                   ' message, and the app must stay offline.
                   Device.Start("--units 1:PX100")
                   ' Messages are cleared before each click, so the wait matches only a refusal
                   ' from that attempt.
                   Messages.Clear()
                   App.Main.ToolStripStatusLabel1.PerformClick()
                   WaitFor(Function() Messages.Any(Function(m) m.Contains("ZXシリーズ専用")), 30, "refusal")
                   Assert.Equal("(未接続)", App.Main.ToolStripStatusLabel1.Text)
                   Assert.Equal(frmMain.AppStateNum.APP_OFFLINE, App.Main.intAppStat)

                   ' So is a unit of the series whose model code has no rating here.
                   Device.Stop()
                   Device.Start("--units 1:ZX999Q")
                   Messages.Clear()
                   App.Main.ToolStripStatusLabel1.PerformClick()
                   WaitFor(Function() Messages.Any(Function(m) m.Contains("ZXシリーズ専用")), 30, "refusal of an unknown model")
                   Assert.Equal(frmMain.AppStateNum.APP_OFFLINE, App.Main.intAppStat)

                   Device.Stop()
                   ' Restarting with default arguments brings back the ZX400L unit and leaves a
                   ' connected link.
                   Device.Start()
                   App.Main.ToolStripStatusLabel1.PerformClick()
                   WaitFor(Function() App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP AndAlso App.Main.ToolStripStatusLabel1.Text.StartsWith("ZX400L /"), 30, "handshake with a ZX unit")
               End Sub)
    End Sub

End Class
