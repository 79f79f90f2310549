Partial Public Class AppTests

    ''' <summary>
    ''' Reads the unit's FUNCTION settings, sends one changed setting, and then round-trips the form
    ''' through a saved file.
    ''' </summary>
    <Fact>
    Public Sub J13_Function_ReadEditSend_SaveAndOpenFile()
        Ui.Run(Sub()
                   App.Connect()
                   App.Main.tsmiFunction.PerformClick()
                   Dim fn As frmFunction = App.Forms.frmFunction
                   ' The parity answer is the last of a ZX unit's FUNCTION read-out.
                   WaitFor(Function() Find(Of Label)(fn, "LblSystCommSerPar").Text = "0＝なし", 15, "FUNCTION read-out")
                   Assert.Equal("1＝9600bps", Find(Of Label)(fn, "LblSystCommSerBaud").Text)
                   Assert.Equal(0, fn.CmbMeasMvav.SelectedIndex)

                   ' Index 1 is sent and then queried with a free command, so a reply of "1"
                   ' confirms that the unit stored it.
                   fn.CmbMeasMvav.SelectedIndex = 1
                   fn.btnFncSnd.PerformClick()
                   App.Main.SetFreeCmd("MEAS:MVAV?")
                   WaitFor(Function() App.Forms.frmFreeCmd.txtRcv.Text = "1", 10, "setting sent")

                   ' A fresh GUID name keeps separate runs from reading each other's file.
                   Dim file As String = Path.Combine(Path.GetTempPath(), "func_" & Guid.NewGuid.ToString & ".csv")
                   CallPrivate(fn, "SaveFunction", file)
                   ' Resetting the combo to 0 before loading means the final check proves the 1
                   ' came from the file, not from the form's own state.
                   fn.CmbMeasMvav.SelectedIndex = 0
                   Assert.True(CBool(CallPrivate(fn, "Check_File_Format", file)))
                   CallPrivate(fn, "Function_Data_Set", file)
                   Assert.Equal(1, fn.CmbMeasMvav.SelectedIndex)
                   fn.btnClosed.PerformClick()
               End Sub)
    End Sub

End Class
