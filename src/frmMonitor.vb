''' <summary>
''' Displays a power supply's live readings, output state, mode, elapsed program time and program
''' position in labels, and keeps a timestamped, coloured event log. The timer's Tick handler calls
''' frmMain.MonitorRenewal, and this form's MonitorRenewal redraws the labels from the arguments it
''' receives and from shared fields on frmMain. The previous status word is kept in lngStatusOld, so
''' a protection trip or warning is logged only on the pass where its bit first appears. For trips,
''' that same pass also stops the program, switches the output off and shows a message box. The
''' elapsed-time clock lives in fields on frmMain and is restarted on every pass where output is off
''' and no program or sequence is running.
''' </summary>
Public Class frmMonitor
    ''' <summary>
    ''' Status word from the last completed pass. A trip's actions run only when its bit is set now
    ''' and clear here. Zero means no bit counts as already seen.
    ''' </summary>
    Private lngStatusOld As Long = 0
    ''' <summary>
    ''' Value of frmMain.intAppStat at the previous call. It is used to log the move into offline
    ''' only once.
    ''' </summary>
    Private intAppStatOld As frmMain.AppStateNum = frmMain.AppStateNum.APP_INIT

    ''' <summary>
    ''' Refreshes the display in a fixed order: handle the offline and init states (both return
    ''' early), then show readings, output and elapsed time, then program position, and finally mode
    ''' and alarms. Any exception in the body ends up in the Catch.
    ''' </summary>
    Public Sub MonitorRenewal(ByVal app As frmMain.AppStateNum, ByVal psp As frmMain.PowerSupplyProperty, ByVal pm As frmMain.ProgramManage, ByVal sw As Stopwatch)
        Try
        ' Tests frmMain.intAppStat rather than the app argument, so the log line and status-bar
        ' text appear once, on the change into offline.
        If Not intAppStatOld = frmMain.AppStateNum.APP_OFFLINE And frmMain.intAppStat = frmMain.AppStateNum.APP_OFFLINE Then

            AddLog("電源装置無応答", Color.Black)
            frmMain.ToolStripStatusLabel1.Text = "(未接続)"
        End If
        ' Stored before the early exits, so the offline check stays correct while offline or
        ' initializing.
        intAppStatOld = frmMain.intAppStat
        ' Offline blanks the readings and returns before lngStatusOld is stored and before the
        ' timer is enabled.
        If app = frmMain.AppStateNum.APP_OFFLINE Then
            lblName.Font = New Font("Meiryo UI", 14.0F)
            lblName.Text = "未接続"
            lblOut.ForeColor = Color.White
            lblOut.Text = "- - - -"
            lblMeasVolt.Text = "- - - -"
            lblMeasCurr.Text = "- - - -"
            lblMeasPow.Text = "- - - -"
            lblMode.ForeColor = Color.White
            lblMode.Text = "- - - -"
            lblElapsedTime.Text = "- - - -"
            lblPrgIndex.Font = New Font("Meiryo UI", 14.0F)
            lblPrgIndex.Text = "- - - -"
            lblPrgLoop.Text = "- - - -"
            Exit Sub
        ElseIf app = frmMain.AppStateNum.APP_INIT Then
            Exit Sub
        End If

        ' When the name contains this text, the label keeps its previous content.
        If Not psp.strName.Contains("TORTENO") Then
            lblName.Text = psp.strName
        End If
        ' The digit count builds the format string. For example, intVolt_Digit 2 gives "F2", so
        ' 12.3456 shows as 12.35.
        lblMeasVolt.Text = psp.dblMeasVolt.ToString("F" + psp.intVolt_Digit.ToString)
        lblMeasCurr.Text = psp.dblMeasCurr.ToString("F" + psp.intCurr_Digit.ToString)
        ' Power is formatted with the voltage digit count.
        lblMeasPow.Text = psp.dblMeasPow.ToString("F" + psp.intVolt_Digit.ToString)

        If 0 < (psp.lngStatus And frmMain.STAT_DDON_STS) OrElse app = frmMain.AppStateNum.APP_PROGRAM_RUN OrElse frmMain.blnSeqRun Then
            ' Output can be off while a program or sequence is running, so the label reflects the
            ' bit itself.
            If 0 = (psp.lngStatus And frmMain.STAT_DDON_STS) Then
                lblOut.ForeColor = Color.DarkGray
                lblOut.Text = "OUT OFF"

            Else
                lblOut.ForeColor = Color.OrangeRed
                lblOut.Text = "OUT ON"
            End If
            If app = frmMain.AppStateNum.APP_PROGRAM_STOP OrElse app = frmMain.AppStateNum.APP_PROGRAM_RUN Then
                ' Comparing with Nothing tests for the default DateTime, so a cleared start date
                ' starts the clock on this pass.
                If frmMain.mfLogData.dtStartDate = Nothing Then
                    frmMain.mfLogData.dtStartDate = System.DateTime.Now
                Else
                    Dim tspn As System.TimeSpan = System.DateTime.Now.Subtract(frmMain.mfLogData.dtStartDate)
                    ' lngPauseElapsedTime is in ticks. If it exceeds the time since start, it is
                    ' reset to zero so the shown time cannot go negative.
                    If tspn.Ticks - frmMain.lngPauseElapsedTime < 0 Then
                        frmMain.lngPauseElapsedTime = 0
                    End If
                End If
                ' Elapsed time is now minus start minus paused ticks. Started 10 minutes ago with
                ' 1,200,000,000 paused ticks (2 minutes), it gives 8 minutes.
                frmMain.tspnElapsedTime = System.DateTime.Now.Subtract(frmMain.mfLogData.dtStartDate) _
                    - New System.TimeSpan(frmMain.lngPauseElapsedTime)
                ' Whole days are folded into the hours. One day, 2 h, 5 min, 9 s shows as
                ' 026:05:09.
                lblElapsedTime.Text = (frmMain.tspnElapsedTime.Hours + 24 * frmMain.tspnElapsedTime.Days).ToString("000") & ":" & frmMain.tspnElapsedTime.Minutes.ToString("00") & ":" & frmMain.tspnElapsedTime.Seconds.ToString("00")
            End If
            If app = frmMain.AppStateNum.APP_INIT Or app = frmMain.AppStateNum.APP_PROGRAM_STOP Or app = frmMain.AppStateNum.APP_ALARM Then
            Else
                ' intIndex is zero-based and shown one-based, so index 0 with intIndexEnd 5 shows
                ' "1 / 5".
                lblPrgIndex.Text = (pm.intIndex + 1).ToString & " / " & pm.intIndexEnd.ToString
                ' A loop end of 0 shows the count followed by "Loop" instead of a limit.
                If pm.lngLoopEnd = 0 Then
                    lblPrgLoop.Text = pm.lngLoop.ToString & " / Loop"
                Else
                    lblPrgLoop.Text = pm.lngLoop.ToString & " / " & pm.lngLoopEnd.ToString
                End If
                ' Long texts switch to the smaller font. Only the offline branch, ResetLabelProg
                ' and Load set it back to 14.
                If lblPrgIndex.Text.Length > 13 Then
                    lblPrgIndex.Font = New Font("Meiryo UI", 11.25F)
                End If
            End If
        Else
            ' The start time is reset on every idle pass, so when output turns on the elapsed time
            ' starts near zero.
            lblOut.ForeColor = Color.DarkGray
            lblOut.Text = "OUT OFF"
            frmMain.mfLogData.dtStartDate = System.DateTime.Now
            frmMain.tspnElapsedTime = System.TimeSpan.Zero

        End If
        ' CV or CC is shown only when exactly one of the CV and CC bits is set. The ElseIf order sets
        ' priority: only the first matching condition is shown.
        If 0 < (psp.lngStatus And frmMain.STAT_CV_STS) And 0 = (psp.lngStatus And frmMain.STAT_CC_STS) Then
            lblMode.ForeColor = Color.Lime
            lblMode.Text = "定電圧(CV)"
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_CC_STS) And 0 = (psp.lngStatus And frmMain.STAT_CV_STS) Then
            lblMode.ForeColor = Color.HotPink
            lblMode.Text = "定電流(CC)"
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_OVP_ALM) Then
            lblMode.ForeColor = Color.Red
            lblMode.Text = "過電圧保護"
            If 0 = (lngStatusOld And frmMain.STAT_OVP_ALM) Then
                lngStatusOld = psp.lngStatus
                AddLog("過電圧保護", Color.Red)
                frmMain.ProgramStop()
                ' The flag is cleared only for the SetOutput(OUT_OFF) call and then restored, so its
                ' value after the trip is unchanged.
                Dim blnOutpSaved As Boolean = frmControl.blnGlobalOutp
                frmControl.blnGlobalOutp = False
                frmMain.SetOutput(frmMain.OUT_OFF)
                frmControl.blnGlobalOutp = blnOutpSaved
                MessageBox.Show("電源装置の過電圧保護が発生しました。", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                frmMain.SetAlmCle()
                frmControl.ProgramStopButton()
            End If
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_OCP_ALM) Then
            lblMode.ForeColor = Color.Red
            lblMode.Text = "過電流保護"
            If 0 = (lngStatusOld And frmMain.STAT_OCP_ALM) Then
                lngStatusOld = psp.lngStatus
                AddLog("過電流保護", Color.Red)
                frmMain.ProgramStop()
                Dim blnOutpSaved As Boolean = frmControl.blnGlobalOutp
                frmControl.blnGlobalOutp = False
                frmMain.SetOutput(frmMain.OUT_OFF)
                frmControl.blnGlobalOutp = blnOutpSaved
                MessageBox.Show("電源装置の過電流保護が発生しました。", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                frmMain.SetAlmCle()
                frmControl.ProgramStopButton()
            End If
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_OHP_ALM) Then
            lblMode.ForeColor = Color.Red
            lblMode.Text = "過温度保護"
            If 0 = (lngStatusOld And frmMain.STAT_OHP_ALM) Then
                lngStatusOld = psp.lngStatus
                AddLog("過温度保護", Color.Red)
                frmMain.ProgramStop()
                Dim blnOutpSaved As Boolean = frmControl.blnGlobalOutp
                frmControl.blnGlobalOutp = False
                frmMain.SetOutput(frmMain.OUT_OFF)
                frmControl.blnGlobalOutp = blnOutpSaved
                MessageBox.Show("電源装置の過温度保護が発生しました。" & vbCrLf & "ご使用状況の確認(環境,負荷容量)してください。", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                frmMain.SetAlmCle()
                frmControl.ProgramStopButton()
            End If
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_FAN_ALM) Then
            lblMode.ForeColor = Color.Yellow
            lblMode.Text = "FAN状態異常"
            If 0 = (lngStatusOld And frmMain.STAT_FAN_ALM) Then
                AddLog("FAN状態異常", Color.Yellow)
            End If
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_PL_STS) Then
            lblMode.ForeColor = Color.Yellow
            lblMode.Text = "電力制限"
            If 0 = (lngStatusOld And frmMain.STAT_PL_STS) Then
                AddLog("電力制限", Color.Yellow)
            End If
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_ADOV_ALM) Then
            lblMode.ForeColor = Color.Red
            lblMode.Text = "AC/DC OVP"
            If 0 = (lngStatusOld And frmMain.STAT_ADOV_ALM) Then
                lngStatusOld = psp.lngStatus
                AddLog("AC/DC OVP", Color.Red)
                frmMain.ProgramStop()
                Dim blnOutpSaved As Boolean = frmControl.blnGlobalOutp
                frmControl.blnGlobalOutp = False
                frmMain.SetOutput(frmMain.OUT_OFF)
                frmControl.blnGlobalOutp = blnOutpSaved
                MessageBox.Show("電源装置のAC/DC内部過電圧保護が発生しました。" & vbCrLf & "故障が考えられますので弊社カスタマーサービスまでご連絡下さい。", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                frmMain.SetAlmCle()
                frmControl.ProgramStopButton()
            End If
        ElseIf 0 < (psp.lngStatus And frmMain.STAT_TRIP_LT_STS) Then
            lblMode.ForeColor = Color.Red
            lblMode.Text = "非常停止入力"
            If 0 = (lngStatusOld And frmMain.STAT_TRIP_LT_STS) Then
                lngStatusOld = psp.lngStatus
                AddLog("非常停止入力", Color.Red)
                frmMain.ProgramStop()
                Dim blnOutpSaved As Boolean = frmControl.blnGlobalOutp
                frmControl.blnGlobalOutp = False
                frmMain.SetOutput(frmMain.OUT_OFF)
                frmControl.blnGlobalOutp = blnOutpSaved
                MessageBox.Show("電源装置が非常停止入力を検出しました。", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                frmMain.SetAlmCle()
                frmControl.ProgramStopButton()
            End If
        Else
            lblMode.ForeColor = Color.White
            lblMode.Text = "- - - -"
        End If
        ' Stored on every completed pass, so a bit that clears and later returns is treated as
        ' new.
        lngStatusOld = psp.lngStatus
        ' The timer starts only after a first pass that reaches this point, meaning a state other
        ' than offline or init.
        If Not Timer.Enabled Then Timer.Enabled = True
        Catch
            ' A trip whose handling failed part-way is taken up again on the next pass.
            lngStatusOld = 0
        End Try
    End Sub

    ''' <summary>
    ''' Adds a class style that disables the window's close command, so the user cannot close the
    ''' monitor from its title bar or system menu.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get
            Const CS_NOCLOSE As Integer = &H200
            Dim cp As CreateParams = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            Return cp
        End Get
    End Property

    Private Sub frmMonitor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Restores the saved position, then shows the same blank state as offline, with an empty
        ' log.
        Me.Location = My.Settings.frmMonitorLocation
        lblOut.ForeColor = Color.White
        lblOut.Text = "- - - -"
        lblMeasVolt.Text = "- - - -"
        lblMeasCurr.Text = "- - - -"
        lblMeasPow.Text = "- - - -"
        lblMode.ForeColor = Color.White
        lblMode.Text = "- - - -"
        lblName.Font = New Font("Meiryo UI", 14.0F)
        lblName.Text = "未接続"
        lblElapsedTime.Text = "- - - -"
        lblPrgIndex.Font = New Font("Meiryo UI", 14.0F)
        lblPrgIndex.Text = "- - - -"
        lblPrgLoop.Text = "- - - -"
        lblMode.Text = "- - - -"
        richTextBox.Text = ""
    End Sub

    ''' <summary>
    ''' A count of 1 clears the label. Any other value, 0 included, shows the count followed by the
    ''' parallel text.
    ''' </summary>
    Public Sub Para_Dev_Set(ByVal intPara As Integer)
        If intPara = 1 Then
            LblParaDev.Text = ""
        Else
            LblParaDev.Text = intPara & "台" & vbCrLf & "並列"
        End If
    End Sub

    Public Sub DefaultLocation()
        Me.Location = New Point(0, 0)
    End Sub

    Public Sub ResetLabelProg()
        lblPrgIndex.Font = New Font("Meiryo UI", 14.0F)
        lblPrgIndex.Text = "- - - -"
        lblPrgLoop.Text = "- - - -"
    End Sub


    ''' <summary>
    ''' Each tick hands the refresh to frmMain, which is where this form's MonitorRenewal is
    ''' reached.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer.Tick
        frmMain.MonitorRenewal()
    End Sub

#Region "ログ関係"
    ''' <summary>
    ''' Each entry goes at the end with a line break before every entry except the first. The
    ''' timestamp is written in black, then the message in the given colour, and the view scrolls to
    ''' the caret. SelectionColor is set before each AppendText so the appended text takes that
    ''' colour.
    ''' </summary>
    Public Sub AddLog(ByVal strLogtext As String, ByVal LogtxtColor As Color)
        richTextBox.SelectionLength = 0
        If 0 < richTextBox.Text.Length Then
            richTextBox.AppendText(Environment.NewLine)
        End If
        richTextBox.SelectionColor = Color.Black
        richTextBox.AppendText((System.DateTime.Now).ToString() & " : ")
        richTextBox.SelectionColor = LogtxtColor
        richTextBox.AppendText(strLogtext)
        richTextBox.ScrollToCaret()
    End Sub

    ''' <summary>
    ''' Removes all entries. The next AddLog then starts without a leading line break.
    ''' </summary>
    Public Sub ClearLog()
        richTextBox.Text = ""
    End Sub

#End Region

End Class
