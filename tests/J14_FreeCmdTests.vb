Partial Public Class AppTests

    ''' <summary>
    ''' Sends an identification query from the command-line window and waits for the unit's identity
    ''' string.
    ''' </summary>
    <Fact>
    Public Sub J14_CommandLine_SendsAndShowsReply()
        Ui.Run(Sub()
                   App.Connect()
                   App.Main.ToolStripMenuItem1.PerformClick()
                   Dim fc As frmFreeCmd = App.Forms.frmFreeCmd
                   Assert.True(fc.Visible)
                   fc.txtCmd.Text = "*IDN?"
                   ' The reply arrives later, so it is polled for up to 10 seconds.
                   fc.btnSend.PerformClick()
                   WaitFor(Function() fc.txtRcv.Text = "TORTENO,ZX400L,000001,1.05", 10, "reply")
                   fc.Close()
               End Sub)
    End Sub

End Class
