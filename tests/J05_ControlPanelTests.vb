Partial Public Class AppTests

    <Fact>
    Public Sub J05_ControlPanel_SetsVoltageAndSwitchesOutput()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   Dim fc As frmFreeCmd = App.Forms.frmFreeCmd
                   ' Setting Value stands in for typing, and btnSetVolt then sends the 15 V
                   ' setpoint.
                   Find(Of NumericUpDown)(ctl, "udVolt").Value = 15D
                   Click(Find(Of Button)(ctl, "btnSetVolt"))
                   ' Global output: the ON goes to every address at once.
                   ctl.CheckBox1.Checked = True
                   Click(Find(Of Button)(ctl, "btnOutOn"))
                   WaitFor(Function() Find(Of Label)(App.Forms.frmMonitor, "lblOut").Text = "OUT ON", 10, "output on")
                   ' Both queries go in one free command, so the reply field holds both answers
                   ' joined by a semicolon.
                   App.Main.SetFreeCmd("VOLT?;:OUTP?")
                   WaitFor(Function() fc.txtRcv.Text = "15.00;ON", 10, "device setpoint and output")

                   ' The global flag is cleared before OFF so that OFF goes only to the controlled
                   ' address, which OUTP? then reads back.
                   ctl.CheckBox1.Checked = False
                   Click(Find(Of Button)(ctl, "btnOutOff"))
                   App.Main.SetFreeCmd("OUTP?")
                   WaitFor(Function() fc.txtRcv.Text = "OFF", 10, "output off")
               End Sub)
    End Sub

    <Fact>
    Public Sub J05_AddressPick_RevertsToControlledAddress()
        Ui.Run(Sub()
                   App.Connect()
                   Dim cmb As ComboBox = App.Forms.frmControl.cmbAddr
                   ' Picks the third entry while address 1 is under control.
                   cmb.SelectedIndex = 2
                   ' Setting SelectedIndex closes no drop-down, so OnDropDownClosed is called by
                   ' reflection, and the form's handler puts the text back to the controlled
                   ' address.
                   GetType(ComboBox).GetMethod("OnDropDownClosed", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(cmb, {EventArgs.Empty})
                   Assert.Equal("ADDR 1", cmb.Text)
               End Sub)
    End Sub

End Class
