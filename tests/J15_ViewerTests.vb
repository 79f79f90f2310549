Partial Public Class AppTests

    ''' <summary>
    ''' Enters a program, opens the program viewer, and checks that its chart plots the entered
    ''' values.
    ''' </summary>
    <Fact>
    Public Sub J15_ProgramViewer_ChartsTheProgram()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   EnterProgram(ctl)
                   Click(Find(Of Button)(ctl, "btnPrgView"))
                   Dim pv As frmProgView = App.Forms.frmProgView
                   WaitFor(Function() pv.Visible, 10, "program viewer")
                   ' ys(i) collects the first Y value of every point in chart series i, so the
                   ' checks below hold whatever the order or count of points.
                   Dim ys = Function(i As Integer) pv.ChartProgView.Series(i).Points.Select(Function(p) p.YValues(0)).ToList
                   ' Series 1 must contain 12.5 and 5.0, and series 2 must contain 2.0 and 1.0.
                   Assert.Contains(12.5, ys(1))
                   Assert.Contains(5.0, ys(1))
                   Assert.Contains(2.0, ys(2))
                   Assert.Contains(1.0, ys(2))
                   pv.Close()
               End Sub)
    End Sub

    ''' <summary>
    ''' With output on at 12 and 2, the realtime chart must show 12.0 in series 0 and 1.2 in series
    ''' 1, a measured value rather than the set 2.
    ''' </summary>
    <Fact>
    Public Sub J16_RealTimeViewer_ReceivesMeasuredSamples()
        Ui.Run(Sub()
                   App.Connect()
                   App.Main.SetCv(12)
                   App.Main.SetCc(2)
                   App.Main.SetOutput(frmMain.OUT_ON)
                   App.Main.chkRealview.PerformClick()
                   Dim rv As frmRealTimeViewer = App.Forms.frmRealTimeViewer
                   Assert.True(rv.Visible)
                   WaitFor(Function() rv.ChartRealtime.Series(0).Points.Any(Function(p) p.YValues(0) = 12.0) AndAlso rv.ChartRealtime.Series(1).Points.Any(Function(p) p.YValues(0) = 1.2), 15, "measured samples")
                   ' Text pasted into a maximum box, past its key filter, is refused on Enter.
                   For Each name As String In {"txtMaxVolt", "txtMaxAmp"}
                       Dim box As TextBox = Find(Of TextBox)(rv, name)
                       Dim before As String = box.Text
                       box.Text = "5a"
                       ' OnKeyPress is protected, so it is reached by reflection, and ChrW(13) is
                       ' Enter, which raises the box's KeyPress handling as a real key would.
                       GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(box, {New KeyPressEventArgs(ChrW(13))})
                       Assert.Equal(before, box.Text)
                   Next
                   ' Clicking again toggles the viewer off, and after output is switched off the
                   ' test waits for the config menu to be enabled again.
                   App.Main.chkRealview.PerformClick()
                   Assert.False(App.Main.chkRealview.Checked)
                   App.Main.SetOutput(frmMain.OUT_OFF)
                   WaitFor(Function() App.Main.tsmiConfig.Enabled, 5, "panel unlocked")
               End Sub)
    End Sub

End Class
