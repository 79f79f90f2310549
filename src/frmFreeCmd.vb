''' <summary>
''' Window > command line: sends any command to the power supply and shows its reply.
''' </summary>
Public Class frmFreeCmd

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' An empty command is not sent.
        If txtCmd.Text.Trim = "" Then
            Exit Sub
        End If
        frmMain.SetFreeCmd(txtCmd.Text.Trim)
    End Sub

    Private Sub txtCmd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCmd.KeyDown
        If e.KeyData = Keys.Enter Then
            btnSend_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Called through frmMain.FreeCmdDelegate with the reply to the last command.
    ''' </summary>
    Public Sub RcvFreeCmd(ByVal str As String)
        txtRcv.Text = str
    End Sub

End Class
