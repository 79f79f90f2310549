Partial Public Class AppTests

    <Fact>
    Public Sub J06_VoltageUpperLimit_SwitchesOutputOffAndLogs()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   Dim mon As frmMonitor = App.Forms.frmMonitor
                   ' Enter commits a 10 V upper limit, below the 12 V setpoint sent next, so
                   ' switching on triggers the voltage-limit stop.
                   Enter(ctl.txtVoltUp, "10")
                   Find(Of NumericUpDown)(ctl, "udVolt").Value = 12D
                   Click(Find(Of Button)(ctl, "btnSetVolt"))
                   Click(Find(Of Button)(ctl, "btnOutOn"))
                   WaitFor(Function() Find(Of RichTextBox)(mon, "richTextBox").Text.Contains("電圧上限"), 10, "stop on the voltage upper limit")
                   WaitFor(Function() Find(Of Label)(mon, "lblOut").Text = "OUT OFF", 10, "output off")
                   ' Clears the limit box again, because later tests in the shared session switch
                   ' on at 12 V.
                   Enter(ctl.txtVoltUp, "")
               End Sub)
    End Sub

End Class
