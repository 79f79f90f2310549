Partial Public Class AppTests

    <Fact>
    Public Sub J08_ProgramRun_StepThenSweep_EndsStoppedWithOutputOff()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   Dim mon As frmMonitor = App.Forms.frmMonitor
                   EnterProgram(ctl, "1", "1.5")
                   ctl.chkProgStop.Checked = True
                   Click(Find(Of Button)(ctl, "btnPrgStart"))
                   WaitFor(Function() Find(Of Label)(mon, "lblPrgIndex").Text = "1 / 2", 10, "first row")
                   WaitFor(Function() Find(Of Label)(mon, "lblPrgIndex").Text = "2 / 2", 10, "second row")
                   WaitFor(Function() App.Main.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP, 10, "program end")
                   WaitFor(Function() Find(Of Label)(mon, "lblOut").Text = "OUT OFF", 10, "OUT OFF at the end")
                   ' The last row's setpoint stays on the device.
                   App.Main.SetFreeCmd("VOLT?")
                   WaitFor(Function() App.Forms.frmFreeCmd.txtRcv.Text = "5.00", 10, "last setpoint")
                   ctl.chkProgStop.Checked = False
               End Sub)
    End Sub

End Class
