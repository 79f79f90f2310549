' Handles the control form's limit entries and program-run buttons. Each text box follows the same
' cycle: TextChanged turns it yellow to mark an uncommitted edit, and Enter in KeyDown parses the
' text, clamps it, stores it in pspCtrl, seCtrl or pmCtrl, rewrites it in canonical format and
' turns it back to Window colour. If parsing throws, the box reverts or clears and its enable flag
' drops. The Start, Pause and Stop handlers share blnPauseClick, so a start after a pause resumes
' without reloading program parameters. Check_Prog uses Check_Prog_End to find the last complete
' grid row, then fills the arrayDG* arrays that frmProgView plots.
Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

    Private Sub udDeltaR_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles udDeltaR.ValueChanged

        Try

            ' Acts only on a user change: the value must differ from pspCtrl.dblDeltaR and the
            ' control must have focus. Changes made while it lacks focus fall to the yellow
            ' branch.
            If pspCtrl.dblDeltaR <> udDeltaR.Value And udDeltaR.Focused Then

                pspCtrl.dblDeltaR = udDeltaR.Value


                ' Values below udDeltaRMax are accepted and remembered in hdnDeltaRVal as the last
                ' good value. Any other value makes the control show that remembered value again.
                If pspCtrl.dblDeltaR < udDeltaRMax Then
                    udDeltaR.Value = pspCtrl.dblDeltaR
                    udDeltaR.BackColor = SystemColors.Window
                    hdnDeltaRVal = CDec(pspCtrl.dblDeltaR)
                Else
                    ' Setting a different value here raises ValueChanged again while the control
                    ' still has focus, so the nested call runs the accept path with the restored
                    ' value.
                    udDeltaR.Value = hdnDeltaRVal
                End If


            Else
                udDeltaR.BackColor = Color.Yellow
            End If

        Catch Ex As Exception
            ' On any conversion failure the control is resynchronised with the stored value.
            udDeltaR.Value = pspCtrl.dblDeltaR
            udDeltaR.BackColor = SystemColors.Window
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] OVP蓄電圧の入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtOvp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOvp.KeyDown

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then

                ' The text converts implicitly to Double. Non-numeric or empty text throws here,
                ' before any stored value changes, and the Catch restores the previous value.
                pspCtrl.dblOvp = txtOvp.Text

                ' The Double-to-String comparisons convert the text to a number. For example, with
                ' dblOvp_MAX = 60, the entry "75" is stored as 60, and entries below dblOvp_min
                ' are raised to that minimum.
                If pspCtrl.dblOvp_MAX < txtOvp.Text Then
                    pspCtrl.dblOvp = pspCtrl.dblOvp_MAX
                End If

                If txtOvp.Text < pspCtrl.dblOvp_min Then
                    pspCtrl.dblOvp = pspCtrl.dblOvp_min
                End If
                ' The text is rewritten with intOvp_Digit decimals (2 gives "60.00"). That raises
                ' TextChanged and turns the box yellow, so the Window colour must be set after
                ' this line, not before.
                txtOvp.Text = pspCtrl.dblOvp.ToString("F" + pspCtrl.intOvp_Digit.ToString())
                txtOvp.BackColor = SystemColors.Window

                ' Moves the OVP marker along a 188-pixel scale in proportion to the voltage
                ' rating. For example, 30 V on a 60 V rating gives CInt(94) = 94 px right of
                ' intOvpPointX. The text label uses the same offset from its own origin.
                LblOvpPoint.Location = New Point(CInt(pspCtrl.dblOvp / pspCtrl.dblVolt_MAX * 188) + intOvpPointX, intOvpPointY)
                LblOvpPointText.Location = New Point(CInt(pspCtrl.dblOvp / pspCtrl.dblVolt_MAX * 188) + intOvpPointTextX, intOvpPointTextY)

            Else
                txtOvp.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            txtOvp.Text = pspCtrl.dblOvp.ToString("F" + pspCtrl.intOvp_Digit.ToString())
            txtOvp.BackColor = SystemColors.Window
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] OVP蓄電圧の入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtOvp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOvp.TextChanged
        ' Yellow marks text that has been edited but not yet committed with Enter. Programmatic
        ' text changes also land here, which is why the commit handlers reset the colour last.
        txtOvp.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] OCPの入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtOcp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtOcp.KeyDown

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then

                ' This follows the same parse, clamp and reformat sequence as OVP, but uses the
                ' OCP limits, intOcp_Digit and the current rating.
                pspCtrl.dblOcp = txtOcp.Text

                If pspCtrl.dblOcp_MAX < txtOcp.Text Then
                    pspCtrl.dblOcp = pspCtrl.dblOcp_MAX
                End If
                If txtOcp.Text < pspCtrl.dblOcp_min Then
                    pspCtrl.dblOcp = pspCtrl.dblOcp_min
                End If

                txtOcp.Text = pspCtrl.dblOcp.ToString("F" + pspCtrl.intOcp_Digit.ToString())
                txtOcp.BackColor = SystemColors.Window

                ' Current-axis marker offset: dblOcp / dblCurr_MAX scaled to 188 px, added to
                ' intOcpPointX. For example, 5 A on a 20 A rating gives 47 px.
                LblOcpPoint.Location = New Point(CInt(pspCtrl.dblOcp / pspCtrl.dblCurr_MAX * 188) + intOcpPointX, intOcpPointY)
                LblOcpPointText.Location = New Point(CInt(pspCtrl.dblOcp / pspCtrl.dblCurr_MAX * 188) + intOcpPointTextX, intOcpPointTextY)

            Else
                txtOcp.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            txtOcp.Text = pspCtrl.dblOcp.ToString("F" + pspCtrl.intOcp_Digit.ToString())
            txtOcp.BackColor = SystemColors.Window
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] OCPの入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtOcp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOcp.TextChanged
        txtOcp.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 経過時間の入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtElapsedTime_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtElapsedTime.KeyDown

        Dim hh As Integer = 0
        Dim mm As Integer = 0
        Dim ss As Integer = 0
        Dim ts As TimeSpan

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then


                ' Accepts "ss", "mm:ss" or "hh:mm:ss". With more than three fields, only the first
                ' three are used.
                Dim strElapsedTime As String() = txtElapsedTime.Text.Split(New [Char]() {":"c})

                If strElapsedTime.Length = 1 Then
                    ' Splitting never returns zero elements. Empty text gives one empty field, so
                    ' converting it on the next line throws, and the Catch clears the box and
                    ' disables the elapsed-time limit.
                    If strElapsedTime.Length = 0 Then
                        txtElapsedTime.Text = ""
                        seCtrl.blnElapsedTime_Ena = False
                        txtElapsedTime.BackColor = SystemColors.Window
                    End If
                    ss = strElapsedTime(0)
                ElseIf strElapsedTime.Length = 2 Then
                    ss = strElapsedTime(1)
                    mm = strElapsedTime(0)
                Else
                    ss = strElapsedTime(2)
                    mm = strElapsedTime(1)
                    hh = strElapsedTime(0)
                End If

                ' Overflow carries upward. For example, "0:90" gives ss = 90, which becomes mm = 1
                ' and ss = 30, displayed as "000:01:30".
                If ss > 59 Then
                    mm += ss \ 60
                    ss = ss Mod 60
                End If
                If mm > 59 Then
                    hh += mm \ 60
                    mm = mm Mod 60
                End If
                ' Hours are capped at 999 to fit the three-digit display. Minutes and seconds are
                ' already below 60 by this point.
                If hh > 999 Then
                    hh = 999
                End If

                txtElapsedTime.Text = hh.ToString("000") & ":" & mm.ToString("00") & ":" & ss.ToString("00")
                seCtrl.blnElapsedTime_Ena = True
                ts = New TimeSpan(hh, mm, ss)
                ' The limit is stored twice, as a TimeSpan and as total milliseconds. For example,
                ' 000:01:30 gives lngElapsedTime = 90000.
                seCtrl.tsElapsedTime = ts
                seCtrl.lngElapsedTime = ts.TotalMilliseconds

                txtElapsedTime.BackColor = SystemColors.Window

            Else
                txtElapsedTime.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            txtElapsedTime.Text = ""
            seCtrl.blnElapsedTime_Ena = False
            txtElapsedTime.BackColor = SystemColors.Window
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 経過時間の入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtElapsedTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtElapsedTime.TextChanged
        txtElapsedTime.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 電圧上限値の入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtVoltUp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVoltUp.KeyDown

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then
                ' The upper voltage limit is clamped between 0 and the OVP maximum and shown with
                ' OVP precision. For example, "-3" becomes 0 and then "0.00" with two digits.
                seCtrl.dblVoltUpper = txtVoltUp.Text

                If pspCtrl.dblOvp_MAX < txtVoltUp.Text Then
                    seCtrl.dblVoltUpper = pspCtrl.dblOvp_MAX
                End If

                If txtVoltUp.Text < 0 Then
                    seCtrl.dblVoltUpper = 0
                End If

                ' A successful Enter always enables this limit. The Catch below disables it and
                ' clears the box, so clearing the text and pressing Enter turns the limit off.
                seCtrl.blnVoltUpper_Ena = True
                txtVoltUp.Text = seCtrl.dblVoltUpper.ToString("F" + pspCtrl.intOvp_Digit.ToString())
                txtVoltUp.BackColor = SystemColors.Window
            Else
                txtVoltUp.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            txtVoltUp.BackColor = SystemColors.Window
            seCtrl.blnVoltUpper_Ena = False
            txtVoltUp.Text = String.Empty
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 電圧上限値の入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtVoltUp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVoltUp.TextChanged
        txtVoltUp.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 電圧下限値の入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtVoltLo_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtVoltLo.KeyDown

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then
                ' The lower voltage limit uses the same 0 to dblOvp_MAX clamp and OVP formatting
                ' as the upper limit. The code does not check it against the upper limit.
                seCtrl.dblVoltLower = txtVoltLo.Text

                If pspCtrl.dblOvp_MAX < txtVoltLo.Text Then
                    seCtrl.dblVoltLower = pspCtrl.dblOvp_MAX
                End If
                If txtVoltLo.Text < 0 Then
                    seCtrl.dblVoltLower = 0
                End If

                seCtrl.blnVoltLower_Ena = True
                txtVoltLo.Text = seCtrl.dblVoltLower.ToString("F" + pspCtrl.intOvp_Digit.ToString())
                txtVoltLo.BackColor = SystemColors.Window
            Else
                txtVoltLo.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            txtVoltLo.BackColor = SystemColors.Window
            seCtrl.blnVoltLower_Ena = False
            txtVoltLo.Text = String.Empty
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 電圧下限値の入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtVoltLo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtVoltLo.TextChanged
        txtVoltLo.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 電流上限値の入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtCurrUp_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCurrUp.KeyDown

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then
                ' The upper current limit is clamped between 0 and dblOcp_MAX and formatted with
                ' OCP precision.
                seCtrl.dblCurrUpper = txtCurrUp.Text

                If pspCtrl.dblOcp_MAX < txtCurrUp.Text Then
                    seCtrl.dblCurrUpper = pspCtrl.dblOcp_MAX
                End If

                If txtCurrUp.Text < 0 Then
                    seCtrl.dblCurrUpper = 0
                End If

                seCtrl.blnCurrUpper_Ena = True
                txtCurrUp.Text = seCtrl.dblCurrUpper.ToString("F" + pspCtrl.intOcp_Digit.ToString())
                txtCurrUp.BackColor = SystemColors.Window
            Else
                txtCurrUp.BackColor = Color.Yellow
            End If

        Catch ex As Exception
            txtCurrUp.BackColor = SystemColors.Window
            ' Non-numeric input disables the current upper limit and empties the box.
            seCtrl.blnCurrUpper_Ena = False
            txtCurrUp.Text = String.Empty
        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] 電流上限値の入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtCurrUp_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrUp.TextChanged
        txtCurrUp.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] プログラムループ回数の入力を完了
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtPrgLoop_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPrgLoop.KeyDown

        Try
            'Enterキーが押されているか調べる
            If e.KeyData = Keys.Enter Then

                ' Implicit conversion throws on non-numeric text. The empty Catch then leaves
                ' lngLoopEnd unchanged and the box stays yellow.
                pmCtrl.lngLoopEnd = txtPrgLoop.Text
                ' The count is clamped to the range 0 to frmMain.PRG_LOOP_MAX. CLng rounds
                ' fractional input, so "2.5" compares as 2.
                If frmMain.PRG_LOOP_MAX < CLng(txtPrgLoop.Text) Then
                    pmCtrl.lngLoopEnd = frmMain.PRG_LOOP_MAX
                End If
                If CLng(txtPrgLoop.Text) < 0 Then
                    pmCtrl.lngLoopEnd = 0
                End If
                ' The box is rewritten as a whole number before the colour is reset.
                txtPrgLoop.Text = pmCtrl.lngLoopEnd.ToString("0")
                txtPrgLoop.BackColor = SystemColors.Window
            Else
                txtPrgLoop.BackColor = Color.Yellow
            End If

        Catch ex As Exception

        End Try

    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] プログラムループ回数の入力を開始
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub txtPrgLoop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPrgLoop.TextChanged
        txtPrgLoop.BackColor = Color.Yellow
    End Sub
    ''' -------------------------------------------------------------------------------------
    '''  [イベント] プログラム開始ボタンクリック
    ''' 
    ''' -------------------------------------------------------------------------------------
    Private Sub btnPrgStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrgStart.Click

        ' Start is ignored while the application is offline or while frmFunction is open.
        If (frmMain.intAppStat = frmMain.AppStateNum.APP_OFFLINE) Then
            Exit Sub
        End If

        If frmFunction.Visible = True Then
            Exit Sub
        End If

        Dim message As String = ""

        ' メッセージボックスを表示する
        Dim result As DialogResult

        Dim dgLimit As Double
        Dim swLimit As Double
        Dim swLimitFlag As Boolean
        Dim swLimitMIN As Double

        Dim strFormat As String
        Dim blnPause As Boolean

        blnPause = False

        ' A program whose editing end is row 0 has no valid rows, so the user is told and nothing
        ' runs.
        If GetProgramIndexEnd() = 0 Then '編集完了位置が0行目となるプログラムでは実行なし
            MessageBox.Show("有効なプログラム編集行がありません。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' Every row up to pmCtrl.intIndexEnd is checked before anything starts. The first row
            ' that breaks a limit shows a message and aborts the whole start. Blank cells skip the
            ' checks.
            For i As Integer = 0 To pmCtrl.intIndexEnd - 1
                'マルチレンジャーの上下限設定

                If DataGridCol0(i) = vbNullString Then
                Else
                    ' Builds a format pattern such as "0.00" for two voltage digits. The rating is
                    ' then rounded to display precision before comparing, so 60.004 compares as
                    ' 60.00.
                    strFormat = 0.ToString("F" + pspCtrl.intVolt_Digit.ToString)

                    dgLimit = pspCtrl.dblVolt_MAX
                    ' The software-limit settings are loaded per column so the same check sequence
                    ' can be applied to voltage here and to current below.
                    swLimitFlag = frmMain.SWLimit.blnSoftVoltLim
                    swLimit = frmMain.SWLimit.dblSoftVoltMAX
                    swLimitMIN = frmMain.SWLimit.dblSoftVoltmin

                    If DataGridCol0(i) > Double.Parse(Format(dgLimit, strFormat)) Then
                        MessageBox.Show((i + 1).ToString + "行目に定格を超える値が設定されています。" & vbCrLf & "設定値の確認を行ってください。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    ElseIf swLimitFlag = True Then
                        If swLimit < DataGridCol0(i) Then
                            MessageBox.Show("ソフトウェアリミッターの範囲を超える値が設定されています。" & vbCrLf & "設定値の確認を行ってください。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        ElseIf swLimitMIN < dgLimit And DataGridCol0(i) < swLimitMIN Then
                            MessageBox.Show("ソフトウェアリミッターの範囲を超える値が設定されています。" & vbCrLf & "設定値の確認を行ってください。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub

                        End If
                    End If
                End If

                If DataGridCol1(i) = vbNullString Then
                Else
                    ' The current column gets the same checks as voltage, using current digits,
                    ' the current rating and the software current limits.
                    strFormat = 0.ToString("F" + pspCtrl.intCurr_Digit.ToString)

                    dgLimit = pspCtrl.dblCurr_MAX
                    swLimitFlag = frmMain.SWLimit.blnSoftCurrLim
                    swLimit = frmMain.SWLimit.dblSoftCurrMAX
                    swLimitMIN = frmMain.SWLimit.dblSoftCurrmin

                    If DataGridCol1(i) > Double.Parse(Format(dgLimit, strFormat)) Then
                        MessageBox.Show((i + 1).ToString + "行目に定格を超える値が設定されています。" & vbCrLf & "設定値の確認を行ってください。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Exit Sub
                    ElseIf swLimitFlag = True Then
                        If swLimit < DataGridCol1(i) Then
                            MessageBox.Show("ソフトウェアリミッターの範囲を超える値が設定されています。" & vbCrLf & "設定値の確認を行ってください。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub
                        ElseIf swLimitMIN < dgLimit And DataGridCol1(i) < swLimitMIN Then
                            MessageBox.Show("ソフトウェアリミッターの範囲を超える値が設定されています。" & vbCrLf & "設定値の確認を行ってください。", Me.GetType.Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Exit Sub

                        End If
                    End If
                End If

            Next

            ' After a pause the user is asked about resuming instead of starting. blnPause then
            ' skips SetProgramParam so the running program's parameters are kept.
            If blnPauseClick = True Then

                message = "プログラム制御を再開します。"
                blnPause = True
            Else

                ' The enabled state of groupBox7 selects the confirmation text; the enabled case's
                ' text also mentions switching OUT ON.
                If groupBox7.Enabled = False Then
                    message = "プログラム制御を開始します。"
                Else
                    message = "『OUT ON』にして、プログラム制御を開始します。"
                End If

            End If

            result = MessageBox.Show(message, Me.GetType.Assembly.GetName().Name, _
                    MessageBoxButtons.YesNo, _
                    MessageBoxIcon.Question)

            '「はい」が選択された時
            If result = DialogResult.Yes Then

                If blnPause = False Then
                    'プログラムパラメータセット
                    frmMain.SetProgramParam(pmCtrl, prCtrl)
                End If

                ' Before starting, this disables control from the status side, enables measurement
                ' logging and clears the pause flag. Then the program is started and the
                ' start-state UI is applied.
                frmMain.blnControl_Ena = False  'ステータスからの制御無効

                frmMain.mfLogData.blnMeasFileEna = True
                blnPauseClick = False

                frmMain.ProgramStart()

                Get_PrgStart()

            End If


        End If

    End Sub

    Private Sub btnPrgStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrgStop.Click

        ' Stopping sets the stop state, re-enables program controls and clears any pending pause,
        ' so the next Start is a fresh start that reloads parameters.
        frmMain.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP

        frmMain.ProgCont_Enable_True()

        blnPauseClick = False

        Get_PrgStop()

        ' With chkProgStop checked, output is also forced off. blnGlobalOutp is false during the
        ' SetOutput call and afterwards takes CheckBox1's state.
        If chkProgStop.Checked Then

            'BMs退避
            Dim blnOutpChk As Boolean
            blnOutpChk = CheckBox1.Checked

            '強制制御。シングルレンジャーOUTPUT OFF、マルチレンジャーDCR OUTPUT OFF
            blnGlobalOutp = False
            frmMain.SetOutput(frmMain.OUT_OFF)

            'BMs復帰
            blnGlobalOutp = blnOutpChk

        End If

    End Sub
   
    ''' <summary>
    ''' Public version of the Stop button logic with the same body, for callers outside this form's
    ''' click handler.
    ''' </summary>
    Public Sub ProgramStopButton()

        frmMain.intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP

        frmMain.ProgCont_Enable_True()

        blnPauseClick = False

        Get_PrgStop()

        If chkProgStop.Checked Then

            'BMs退避
            Dim blnOutpChk As Boolean
            blnOutpChk = CheckBox1.Checked

            '強制制御。シングルレンジャーOUTPUT OFF、マルチレンジャーDCR OUTPUT OFF
            blnGlobalOutp = False
            frmMain.SetOutput(frmMain.OUT_OFF)

            'BMs復帰
            blnGlobalOutp = blnOutpChk

        End If

    End Sub

    ''' <summary>
    ''' Pausing re-enables Start with a pink colour as the resume cue, disables Pause and sets
    ''' blnPauseClick, which btnPrgStart_Click reads to resume instead of restarting.
    ''' </summary>
    Private Sub btnPrgPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrgPause.Click
        frmMain.ProgramPause()

        blnPauseClick = True
        btnPrgStart.Enabled = True
        btnPrgStart.BackColor = Color.LightPink
        btnPrgPause.Enabled = False

    End Sub

    Private Sub btnPrgView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrgView.Click
        Check_Prog()

    End Sub

    ''' <summary>
    ''' Converts the program grid into the arrays plotted by frmProgView and shows or refreshes that
    ''' view. Combo index 0 selects constant-voltage mode; any other index selects constant-current
    ''' mode.
    ''' </summary>
    Public Sub Check_Prog()

        Dim dblWork As Double = 0.0

        intProgEnd = 0


        If cmbPrgMode.SelectedIndex = 0 Then
            ProgMode = frmMain.MODE_CV
        Else
            ProgMode = frmMain.MODE_CC
        End If

        Check_Prog_End()

        ' -1 means the first row is incomplete, so the view is only opened, with no arrays filled
        ' or redrawn.
        If intProgEnd = -1 Then
            frmProgView.MdiParent = frmMain
            frmProgView.Show()
            frmMain.chkProgview.Checked = True
            frmMain.chkProgview.CheckState = CheckState.Checked
        Else
            ' Rows 0 through intProgEnd inclusive are converted. A blank in the column the mode
            ' does not use is replaced by the rating. Any other blank or non-numeric cell makes
            ' Double.Parse throw.
            For i As Integer = 0 To intProgEnd
                If ProgMode = frmMain.MODE_CC And DataGridCol0(i) = vbNullString Then '電流一定モードのための空欄対応。後ほど使用しない項目へ反映
                    arrayDGVolt(i) = pspCtrl.dblVolt_MAX
                Else
                    arrayDGVolt(i) = Double.Parse(DataGridCol0(i))
                End If

                If ProgMode = frmMain.MODE_CV And DataGridCol1(i) = vbNullString Then '電圧一定モードのための空欄対応。後ほど使用しない項目へ反映
                    arrayDGAmp(i) = pspCtrl.dblCurr_MAX
                Else
                    arrayDGAmp(i) = Double.Parse(DataGridCol1(i))
                End If

                ' Row durations are accumulated into end times. For example, durations 5, 10 and 3
                ' give arrayDGTime values 5, 15 and 18.
                dblWork = Double.Parse(DataGridCol2(i)) + dblWork

                arrayDGTime(i) = dblWork

                ' Mode text maps to 0 = step, 1 = sweep, 2 = output off. Any other text leaves the
                ' previous array entry for that row in place.
                Select Case DataGridCol3(i)
                    Case "ステップ"
                        arrayDGMode(i) = 0
                    Case "スイープ"
                        arrayDGMode(i) = 1
                    Case "OUT OFF"
                        arrayDGMode(i) = 2
                End Select
            Next

            If frmProgView.Visible = True Then
                frmProgView.Clear_All_Plot()
                frmProgView.Draw_Graph()
                frmProgView.Set_Interval()

                ' The X axis ends at the cumulative time of the last row, so the whole program
                ' fits the chart.
                frmProgView.ChartProgView.ChartAreas(0).AxisX.Maximum = arrayDGTime(intProgEnd)
            Else
                frmProgView.MdiParent = frmMain
                frmProgView.Show()
                frmMain.chkProgview.Checked = True
                frmMain.chkProgview.CheckState = CheckState.Checked
            End If

        End If


    End Sub

    ''' <summary>
    ''' Sets intProgEnd to the index of the last row before the first incomplete row, or -1 when row
    ''' 0 is incomplete. A row is complete when the mode's value column, the time column and the
    ''' mode column are all non-blank.
    ''' </summary>
    Private Sub Check_Prog_End()
        Dim intCount As Integer = 0
        Dim intRowFirst As Integer = 0
        Dim int0 As Integer = 0
        Dim int2 As Integer = 0
        Dim int3 As Integer = 0
        ' Each row is visited four times, with intCount running 0 to 3, before intRowFirst
        ' advances, so intProgEnd grows by 4 per complete row. The loop exits at the first
        ' incomplete row or after the last displayed row.
        Do

            Select Case ProgMode
                Case frmMain.MODE_CV '電圧一定モード
                    If DataGridCol0(intRowFirst) = vbNullString Then
                        int0 = 1
                    End If

                    If DataGridCol2(intRowFirst) = vbNullString Then
                        int2 = 1
                    End If

                    If DataGridCol3(intRowFirst) = vbNullString Then
                        int3 = 1
                    End If

                Case frmMain.MODE_CC '電流一定モード
                    If DataGridCol1(intRowFirst) = vbNullString Then
                        int0 = 1
                    End If

                    If DataGridCol2(intRowFirst) = vbNullString Then
                        int2 = 1
                    End If

                    If DataGridCol3(intRowFirst) = vbNullString Then
                        int3 = 1
                    End If
            End Select

            ' The flags are never reset, but that does not matter because the first blank field
            ' ends the loop.
            If int0 = 0 And int2 = 0 And int3 = 0 Then
            Else

                Exit Do
            End If

            If intCount = 3 Then '4行目の空欄は一度スルー　行をカウントアップ
                intRowFirst += 1
                ' After the last displayed row, intProgEnd is pushed to 4 × PRG_ROW_SHOW_MAX
                ' before exiting. With N rows all complete, the result becomes N - 1.
                If intRowFirst = frmMain.PRG_ROW_SHOW_MAX Then
                    intRowFirst = frmMain.PRG_ROW_SHOW_MAX
                    intProgEnd += 1
                    Exit Do
                Else
                    intCount = -1
                End If

            End If

            intCount += 1
            intProgEnd += 1
        Loop
        If intCount = 0 And intRowFirst = 0 Then
            intProgEnd = -1
        End If

        ' This converts the 4-per-row count back to a row index. For example, if row 0 is complete
        ' and row 1 is blank, the loop exits with intRowFirst = 1 and intProgEnd = 4, which gives
        ' 0.
        If intRowFirst = intProgEnd / 4 Then
            intProgEnd = intRowFirst - 1
        Else
            If frmProgView.Visible Then
                intProgEnd = intRowFirst - 1
            Else
                intProgEnd = intRowFirst - 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts occurrences of c by how much s shrinks when c is removed. For example, "1:02:03" with
    ''' ':' gives 7 - 5 = 2.
    ''' </summary>
    Public Shared Function CountChar(ByVal s As String, ByVal c As Char) As Integer
        Return s.Length - s.Replace(c.ToString(), "").Length
    End Function

    Private Sub SetDataGridViewStyle()
        '列数と行数を設定する
        DataGridView1.VirtualMode = True
        DataGridView1.ColumnCount = 4
        ' The row count is fixed at frmMain.PRG_ROW_SHOW_MAX, the same bound Check_Prog_End walks
        ' up to.
        DataGridView1.RowCount = frmMain.PRG_ROW_SHOW_MAX
        DataGridView1.RowHeadersWidth = 76


        '列幅を変更する
        For colCount As Integer = 0 To 3
            DataGridView1.Columns(colCount).DefaultCellStyle.Alignment = _
                DataGridViewContentAlignment.MiddleRight
            ' Each of the four columns is right-aligned and 94 px wide.
            DataGridView1.Columns(colCount).Width = 74 + 20
        Next colCount

        '各列の型の設定

        DataGridView1.Columns(3).ReadOnly = True

    End Sub

End Class
