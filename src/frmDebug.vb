''' <summary>
''' Debug read-out of the duration of frmMain's last Timer tick.
''' </summary>
Public Class frmDebug

    ''' <summary>
    ''' Called by frmMain.Timer_Tick about every 0.5 s.
    ''' </summary>
    Public Sub RenewalTextBox()
        txtTimerTick.Text = frmMain.TimerTickTime()
    End Sub

End Class
