Partial Public Class AppTests

    <Fact>
    Public Sub J02_LanHandshake_ShowsModelRangesAndSetpoints()
        Ui.Run(Sub()
                   App.Connect()
                   Dim main As frmMain = App.Main
                   Dim ctl As frmControl = Global.WindowsApplication.My.MyProject.Forms.frmControl
                   Dim mon As frmMonitor = Global.WindowsApplication.My.MyProject.Forms.frmMonitor
                   ' The handshake fills the status label with the model and its voltage and
                   ' current ranges at two decimals.
                   Assert.StartsWith("ZX400L / 0.00～84.00V, 0.00～42.00A", main.ToolStripStatusLabel1.Text)
                   ' The monitor's name label can update after the status label, so it is waited
                   ' for, not asserted.
                   WaitFor(Function() Find(Of Label)(mon, "lblName").Text = "ZX400L", 5, "monitor model")
                   Assert.Equal(88D, ctl.pspCtrl.dblOvp)
                   Assert.Equal(2, Find(Of NumericUpDown)(ctl, "udVolt").DecimalPlaces)
                   ' The voltage box follows the model's two decimals, and its maximum sits just
                   ' above the 84.00 V top of the range.
                   Assert.Equal(84.001D, Find(Of NumericUpDown)(ctl, "udVolt").Maximum)
                   Assert.Equal(frmMain.AppStateNum.APP_PROGRAM_STOP, main.intAppStat)
               End Sub)
    End Sub

End Class
