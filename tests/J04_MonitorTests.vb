Partial Public Class AppTests

    <Fact>
    Public Sub J04_Monitor_ShowsComputedReadings_OvpTripSwitchesOff()
        Ui.Run(Sub()
                   App.Connect()
                   Dim main As frmMain = App.Main
                   Dim mon As frmMonitor = App.Forms.frmMonitor
                   main.SetCv(12)
                   main.SetCc(2)
                   main.SetOutput(frmMain.OUT_ON)
                   ' 10 ohm load: 12 V drives 1.2 A, under the 2 A limit, so the unit is in CV.
                   WaitFor(Function() Find(Of Label)(mon, "lblMeasVolt").Text = "12.00" AndAlso Find(Of Label)(mon, "lblMeasCurr").Text = "1.20" AndAlso Find(Of Label)(mon, "lblMode").Text = "定電圧(CV)", 10, "CV reading")
                   ' Power is computed from the readings: 12.00 V × 1.20 A = 14.40 W.
                   Assert.Equal("14.40", Find(Of Label)(mon, "lblMeasPow").Text)
                   Assert.Equal("OUT ON", Find(Of Label)(mon, "lblOut").Text)

                   ' A 0.5 A limit is below the 1.2 A the load draws, so the unit goes to CC, and
                   ' 0.5 A through 10 ohm gives 5.00 V.
                   main.SetCc(0.5)
                   WaitFor(Function() Find(Of Label)(mon, "lblMode").Text = "定電流(CC)" AndAlso Find(Of Label)(mon, "lblMeasVolt").Text = "5.00", 10, "CC reading")

                   main.SetCc(2)
                   ' The limit goes back to 2 A, then OVP at 10 V is below the 12 V setpoint, so
                   ' the unit trips, logs it and switches the output off.
                   main.SetOvp(10)
                   WaitFor(Function() Find(Of RichTextBox)(mon, "richTextBox").Text.Contains("過電圧保護"), 10, "OVP trip in the log")
                   WaitFor(Function() Find(Of Label)(mon, "lblOut").Text = "OUT OFF" AndAlso Find(Of Label)(mon, "lblMode").Text = "- - - -", 10, "output off and alarm cleared")
                   Dim psp As frmMain.PowerSupplyProperty
                   ' GetPsParam fills psp by reference, so the program's own output state is
                   ' checked, not only the label.
                   main.GetPsParam(psp)
                   Assert.Equal(frmMain.OUT_OFF, psp.intOutput)
                   ' OVP goes back to the 88 V the handshake read, because the later tests share
                   ' this connected session.
                   main.SetOvp(88)
               End Sub)
    End Sub

End Class
