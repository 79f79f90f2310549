Partial Public Class AppTests

    <Fact>
    Public Sub J08_ProgramRun_TwoLoopsWithPauseEndStoppedWithOutputOff()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   Dim mon As frmMonitor = App.Forms.frmMonitor
                   Dim lblIndex As Label = Find(Of Label)(mon, "lblPrgIndex")
                   Dim lblLoop As Label = Find(Of Label)(mon, "lblPrgLoop")
                   ' Each row lasts 2 s, so one loop takes about 4 s and two loops about 8 s.
                   EnterProgram(ctl, "2", "2")
                   ' Two loops, committed with Enter. With chkProgStop set, the output is expected
                   ' off when the program ends.
                   Enter(ctl.txtPrgLoop, "2")
                   ctl.chkProgStop.Checked = True
                   Click(Find(Of Button)(ctl, "btnPrgStart"))
                   ' The monitor shows position as "index / count", so "1 / 2" in both labels
                   ' means row 1 of loop 1 is running.
                   WaitFor(Function() lblIndex.Text = "1 / 2" AndAlso lblLoop.Text = "1 / 2", 10, "first row")
                   ' In APP_PROGRAM_PAUSE, pressing start again resumes the program instead of
                   ' starting it over.
                   Click(Find(Of Button)(ctl, "btnPrgPause"))
                   WaitFor(Function() App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_PAUSE, 5, "pause")
                   Messages.Clear()
                   Click(Find(Of Button)(ctl, "btnPrgStart"))
                   ' Single also fails if the resume raised more than one box. The harness answers
                   ' the box with its first button.
                   Assert.Contains("プログラム制御を再開します", Messages.Single)
                   ' Well past the reply timeout of the last paced command.
                   WaitFor(Function() lblIndex.Text = "2 / 2" AndAlso lblLoop.Text = "2 / 2", 20, "second loop")
                   ' After row 2 of loop 2 the state returns to APP_PROGRAM_STOP, and chkProgStop
                   ' then switches the output off.
                   WaitFor(Function() App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP, 10, "program end")
                   WaitFor(Function() Find(Of Label)(mon, "lblOut").Text = "OUT OFF", 10, "OUT OFF at the end")
                   ' The last row's setpoint stays on the device.
                   App.Main.SetFreeCmd("VOLT?")
                   WaitFor(Function() App.Forms.frmFreeCmd.txtRcv.Text = "5.00", 10, "last setpoint")

                   ' Stopped before its end, the program leaves the output off too.
                   Click(Find(Of Button)(ctl, "btnPrgStart"))
                   WaitFor(Function() Find(Of Label)(mon, "lblOut").Text = "OUT ON", 10, "restart")
                   Click(Find(Of Button)(ctl, "btnPrgStop"))
                   ' Stop changes the state before the click returns, while OUT OFF reaches the
                   ' monitor only later.
                   Assert.Equal(frmMain.AppStateNum.APP_PROGRAM_STOP, App.Main.intAppStat)
                   WaitFor(Function() Find(Of Label)(mon, "lblOut").Text = "OUT OFF", 10, "OUT OFF after stop")
                   ' The loop count and stop flag are put back, so later tests start from one loop
                   ' with the flag off.
                   Enter(ctl.txtPrgLoop, "1")
                   ctl.chkProgStop.Checked = False
               End Sub)
    End Sub

    <Fact>
    Public Sub J08b_CcSweepOnOneDecimalUnit_SendsCurrentSlewInCurrentDigits()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   Dim g As DataGridView = ctl.DataGridView1
                   Device.Stop()
                   WaitFor(Function() App.Main.ToolStripStatusLabel1.Text = "(未接続)", 30, "offline")
                   Try
                       ' Port is already set, so the new process listens where the stored host
                       ' port points, now with a different model on address 1.
                       Device.Start("--units 1:ZX1600H")
                       ' Clicking the status label starts a new handshake.
                       App.Main.ToolStripStatusLabel1.PerformClick()
                       WaitFor(Function() App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP AndAlso ctl.pspCtrl.strName = "ZX1600H", 30, "handshake with a unit of one voltage decimal")
                       ' CC mode, one sweep row from 0 A to 0.5 A over 10 s: 0.05 A/s.
                       ctl.cmbPrgMode.SelectedIndex = 1
                       ' In CC mode the second column is the swept current: 0.5 A over 10 s gives
                       ' 0.5 / 10 = 0.05 A/s.
                       TypeCell(g, 0, 0, "100")
                       TypeCell(g, 1, 0, "0.5")
                       TypeCell(g, 2, 0, "10")
                       g.CurrentCell = g(3, 0)
                       ctl.ToolStripMenuItem2.PerformClick()
                       Click(Find(Of Button)(ctl, "btnPrgStart"))
                       WaitFor(Function() Find(Of Label)(App.Forms.frmMonitor, "lblMode").Text = "定電流(CC)", 10, "sweep started")
                       ' The unit holds its replies while the run stops, so the replies to queries
                       ' sent with pacing off come only after pacing is on again.
                       Device.Signal("STOP")
                       Dim sw As Stopwatch = Stopwatch.StartNew
                       ' These waits pump messages while the frozen unit leaves queries
                       ' unanswered, before and after the stop click.
                       WaitFor(Function() sw.ElapsedMilliseconds > 200, 1, "queries sent with pacing off")
                       Click(Find(Of Button)(ctl, "btnPrgStop"))
                       WaitFor(Function() sw.ElapsedMilliseconds > 500, 1, "pacing on again")
                       ' The slew query goes out before the thaw, so its reply comes with the held
                       ' ones. The expected 0.05 has the current's two digits.
                       App.Main.SetFreeCmd("CURR:SLEW:RIS?")
                       Device.Signal("CONT")
                       WaitFor(Function() App.Forms.frmFreeCmd.txtRcv.Text = "0.05", 10, "current slew")
                   Finally
                       ctl.ProgramEditNew()
                       ctl.cmbPrgMode.SelectedIndex = 0
                       Device.Stop()
                       WaitFor(Function() App.Main.ToolStripStatusLabel1.Text = "(未接続)", 30, "offline")
                       Device.Start()
                       App.Main.ToolStripStatusLabel1.PerformClick()
                       WaitFor(Function() App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP AndAlso ctl.pspCtrl.strName = "ZX400L", 30, "handshake with the ZX400L again")
                   End Try
               End Sub)
    End Sub

End Class
