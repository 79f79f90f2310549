' Keeps the address combo on frmControl disabled while this form is open and re-enables it on
' close.
Option Strict Off
Option Explicit On
Partial Public Class frmFunction
    Inherits System.Windows.Forms.Form

    Private Sub frmFunction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        frmControl.cmbAddr.Enabled = False   ' 20101104
        ' Offline, the open button is disabled; in any other state, its enabled state is left
        ' unchanged.
        If frmMain.intAppStat = frmMain.AppStateNum.APP_OFFLINE Then btnFncOpen.Enabled = False ' 20100708

        CommandType = CommandTypeMode.StateRcv
        Make_Function_Property() ' 20101101
        Function_send()
    End Sub


    Private Sub frmFunction_FormClosing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.FormClosing
        frmControl.cmbAddr.Enabled = True   ' 20101104
    End Sub
End Class
