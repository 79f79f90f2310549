' Lets the user set a power supply's voltage, current limit and DeltaR through up-down boxes
' paired with track bars, and switch the output on or off. frmControl_Load fills the fixed combo
' lists, sizes the program-table arrays from the grid's row count and sets the cell-check rules.
' frmControlInitialize then copies a PowerSupplyProperty into pspCtrl and scales every control
' from its limits and digit counts. SWLimit_Property_check paints the voltage or current box
' orange when it lies outside the software limits, and btnOutOn_Click refuses to switch on while
' either box is orange. Pressing Enter in udVolt commits a value, clamped to those limits, into
' pspCtrl, tbVolt and hdnVoltVal.
Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Track bar positions are integers: voltage times 10 to the power intVolt_Digit.
    ''' </summary>
    Private WithEvents tbVolt As System.Windows.Forms.TrackBar
    Private WithEvents label21 As System.Windows.Forms.Label
    ''' <summary>
    ''' Step size text; it becomes udVolt.Increment and, scaled, tbVolt.SmallChange.
    ''' </summary>
    Private WithEvents txtVoltSmall As System.Windows.Forms.TextBox
    Private WithEvents label50 As System.Windows.Forms.Label
    Private WithEvents label26 As System.Windows.Forms.Label
    Private WithEvents lblTbCurrMin As System.Windows.Forms.Label
    Private WithEvents lblTbCurrMax As System.Windows.Forms.Label
    ''' <summary>
    ''' Track bar positions are current times 10 to the power intCurr_Digit.
    ''' </summary>
    Private WithEvents tbCurr As System.Windows.Forms.TrackBar
    Private WithEvents label32 As System.Windows.Forms.Label
    Private WithEvents txtCurrSmall As System.Windows.Forms.TextBox
    Private WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtScrollRow As System.Windows.Forms.TextBox
    Private WithEvents Label2 As System.Windows.Forms.Label

    Private Sub frmControl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim i As Integer
        Dim osver As OperatingSystem = System.Environment.OSVersion

        ' Covers both cases: visual styles not supported by the OS, or turned off by the user.
        If VisualStyles.VisualStyleInformation.IsSupportedByOS = False Then
            ' ビジュアルスタイルがサポートされていない場合
            Me.tbVolt.BackColor = System.Drawing.SystemColors.Control
            Me.tbCurr.BackColor = System.Drawing.SystemColors.Control

        ElseIf VisualStyles.VisualStyleInformation.IsEnabledByUser = False Then
            ' ビジュアルスタイルが無効の場合
            Me.tbVolt.BackColor = System.Drawing.SystemColors.Control
            Me.tbCurr.BackColor = System.Drawing.SystemColors.Control

        End If

        'WIN Xp以下の時、フォントをメイリオに変更する（ボタンの大きさで調整）
        If (osver.Platform = PlatformID.Win32NT) AndAlso osver.Version.Major <= 5 Then
            btnPrgView.Font = New Font("Meiryo UI", 10.0!)
        End If

        lblDeltaRDis.Location = New Point(25, 20)

        '前回値を設定
        Me.Location = My.Settings.frmControlLocation

        'アドレスコンボボックスの整備
        With cmbAddr
            ' With IntegralHeight off, the drop-down shows 10 of the 50 entries and scrolls.
            .IntegralHeight = False
            .MaxDropDownItems = 10

            .Items.Clear()
            ' Index i holds "ADDR i+1", so index 0 is ADDR 1 and index 49 is ADDR 50.
            For i = 0 To 49
                .Items.Add("ADDR " & (i + 1).ToString)
            Next
            .SelectedIndex = 0
        End With

        'モードコンボボックスの整備
        With cmbPrgMode
            .Items.Clear()
            ' Entry order fixes the meaning of SelectedIndex: 0 is CV, 1 is CC.
            .Items.Add("定電圧モード(CV)")
            .Items.Add("定電流モード(CC)")
            .SelectedIndex = 0
        End With


        'データグリッドビューの設定
        SetDataGridViewStyle()
        ' Runs after SetDataGridViewStyle, so each array gets one element per grid row at that
        ' moment. With 100 rows, the indexes run 0 to 99.
        ReDim DataGridCol0(DataGridView1.RowCount - 1), DataGridCol1(DataGridView1.RowCount - 1), DataGridCol2(DataGridView1.RowCount - 1), DataGridCol3(DataGridView1.RowCount - 1)
        ReDim arrayDGVolt(DataGridView1.RowCount - 1), arrayDGAmp(DataGridView1.RowCount - 1), arrayDGTime(DataGridView1.RowCount - 1), arrayDGMode(DataGridView1.RowCount - 1)
        ReDim prCtrl(DataGridView1.RowCount - 1)
        ' Cell checks: a number is digits with an optional sign; times run 0.1 to 9999.9 s in
        ' steps of 0.1, as frmImport gives them.
        number = New System.Text.RegularExpressions.Regex("^-?[0-9.]+$")
        dbl_TIME_MIN = 0.1
        dbl_TIME_MAX = 9999.9
        str_TIME_FORMAT = "0.0"

        ' Window is the neutral colour. Orange marks a value outside the limits and yellow marks
        ' an uncommitted edit.
        udVolt.BackColor = System.Drawing.SystemColors.Window
        udCurr.BackColor = System.Drawing.SystemColors.Window
        udDeltaR.BackColor = System.Drawing.SystemColors.Window
        txtOvp.BackColor = System.Drawing.SystemColors.Window
        txtOcp.BackColor = System.Drawing.SystemColors.Window
        txtVoltSmall.BackColor = System.Drawing.SystemColors.Window
        txtCurrSmall.BackColor = System.Drawing.SystemColors.Window
        txtPrgLoop.BackColor = System.Drawing.SystemColors.Window
        txtElapsedTime.BackColor = System.Drawing.SystemColors.Window
        txtVoltUp.BackColor = System.Drawing.SystemColors.Window
        txtVoltLo.BackColor = System.Drawing.SystemColors.Window
        txtCurrUp.BackColor = System.Drawing.SystemColors.Window

        lblDeltaRDis.Visible = True


        '入力項目でコンテキストメニューの無効化

        udVolt.ContextMenuStrip = ContextMenuStripNull
        udCurr.ContextMenuStrip = ContextMenuStripNull
        udDeltaR.ContextMenuStrip = ContextMenuStripNull
        txtOvp.ContextMenuStrip = ContextMenuStripNull
        txtOcp.ContextMenuStrip = ContextMenuStripNull
        txtVoltSmall.ContextMenuStrip = ContextMenuStripNull
        txtCurrSmall.ContextMenuStrip = ContextMenuStripNull
        txtPrgLoop.ContextMenuStrip = ContextMenuStripNull
        txtElapsedTime.ContextMenuStrip = ContextMenuStripNull
        txtVoltUp.ContextMenuStrip = ContextMenuStripNull
        txtVoltLo.ContextMenuStrip = ContextMenuStripNull
        txtCurrUp.ContextMenuStrip = ContextMenuStripNull


    End Sub

    ''' <summary>
    ''' Every step, bound and scale below comes from pspCtrl's digit counts. With intVolt_Digit 2,
    ''' udVolt.Increment is 10^-2 = 0.01.
    ''' </summary>
    Public Sub frmControlInitialize(ByVal psp As frmMain.PowerSupplyProperty)

        pspCtrl = psp

        'シミュレーションのデフォルト値を設定
        ' 電圧設定値
        udVolt.Value = 0
        udVolt.Increment = Math.Pow(10.0#, -1 * pspCtrl.intVolt_Digit)

        '0.1mV分増加できるようにする
        udVoltMax = Convert.ToDouble((CDec(pspCtrl.dblVolt_MAX) * 1000 + 1) / 1000)

        udVolt.Maximum = CDec(udVoltMax)
        udVolt.Minimum = CDec(pspCtrl.dblVolt_min)
        udVolt.DecimalPlaces = pspCtrl.intVolt_Digit
        ' Value is set only after Maximum and Minimum. A NumericUpDown throws
        ' ArgumentOutOfRangeException if Value falls outside its current range.
        udVolt.Value = CDec(pspCtrl.dblVolt)

        ' 電流リミット設定値
        udCurr.Increment = Math.Pow(10.0#, -1 * pspCtrl.intCurr_Digit)

        '0.1mA分増加できるようにする
        udCurrMax = Convert.ToDouble((CDec(pspCtrl.dblCurr_MAX) * 1000 + 1) / 1000)

        udCurr.Maximum = CDec(udCurrMax)
        udCurr.Minimum = CDec(pspCtrl.dblCurr_min)
        udCurr.DecimalPlaces = pspCtrl.intCurr_Digit
        udCurr.Value = CDec(pspCtrl.dblCurr)

        ' DeltaR 有効チェック
        If pspCtrl.blnDeltaR_Ena = True Then

            udDeltaR.Enabled = True
            udDeltaR.Increment = Math.Pow(10.0#, -1 * pspCtrl.intDeltaR_Digit)

            '0.1mΩ分増加できるようにする
            udDeltaRMax = Convert.ToDouble((CDec(pspCtrl.dblDeltaR_MAX) * 1000 + 1) / 1000)

            udDeltaR.Maximum = CDec(udDeltaRMax)
            udDeltaR.Minimum = CDec(pspCtrl.dblDeltaR_min)
            udDeltaR.DecimalPlaces = pspCtrl.intDeltaR_Digit
            udDeltaR.Value = CDec(pspCtrl.dblDeltaR)

            btnSetDeltaR.Enabled = True
            lblDeltaRDis.Visible = False
        Else
            ' When DeltaR is disabled, the box is zeroed and locked, and lblDeltaRDis shows in its
            ' place.
            udDeltaR.Value = 0D
            udDeltaR.Enabled = False
            btnSetDeltaR.Enabled = False
            lblDeltaRDis.Visible = True
        End If

        ' OVP設定値
        txtOvp.Text = pspCtrl.dblOvp.ToString("F" & pspCtrl.intOvp_Digit.ToString)

        ' OCP設定値
        txtOcp.Text = pspCtrl.dblOcp.ToString("F" & pspCtrl.intOcp_Digit.ToString)

        'トラックバーのサイド
        lblTbVoltMax.Text = pspCtrl.dblVolt_MAX.ToString("F" & pspCtrl.intVolt_Digit.ToString)
        lblTbVoltMin.Text = pspCtrl.dblVolt_min.ToString("F" & pspCtrl.intVolt_Digit.ToString)
        lblTbCurrMax.Text = pspCtrl.dblCurr_MAX.ToString("F" & pspCtrl.intCurr_Digit.ToString)
        lblTbCurrMin.Text = pspCtrl.dblCurr_min.ToString("F" & pspCtrl.intCurr_Digit.ToString)

        'トラックバー設定
        tbVolt.Maximum = CInt(pspCtrl.dblVolt_MAX * Math.Pow(10.0#, pspCtrl.intVolt_Digit))
        tbVolt.Minimum = 0
        tbVolt.Value = CInt(pspCtrl.dblVolt * Math.Pow(10.0#, pspCtrl.intVolt_Digit))

        tbCurr.Maximum = CInt(pspCtrl.dblCurr_MAX * Math.Pow(10.0#, pspCtrl.intCurr_Digit))
        tbCurr.Minimum = 0
        tbCurr.Value = CInt(pspCtrl.dblCurr * Math.Pow(10.0#, pspCtrl.intCurr_Digit))

        ' 電圧/電流設定ステップ
        txtVoltSmall.Text = CDec(Math.Pow(10.0#, -1 * pspCtrl.intVolt_Digit)).ToString
        txtCurrSmall.Text = CDec(Math.Pow(10.0#, -1 * pspCtrl.intCurr_Digit)).ToString

        '前回値に更新

        With frmMain
            ' Saved steps are applied only in the APP_PROGRAM_STOP state. A saved step at or below
            ' the minimum keeps the minimum. A larger one is formatted to the digit count (0.5
            ' with 2 digits becomes "0.50") and becomes both the up-down increment and frmMain's
            ' step.
            If .intAppStat = frmMain.AppStateNum.APP_PROGRAM_STOP Then
                '最小値（0以外）のとき
                ' 電圧
                If Convert.ToDouble(My.Settings.VoltStep) <= CDec(CDbl(txtVoltSmall.Text)) Then
                    txtVoltSmall.Text = CDec(Math.Pow(10.0#, (-1) * pspCtrl.intVolt_Digit)).ToString
                Else

                    txtVoltSmall.Text = CDbl(My.Settings.VoltStep.ToString).ToString("F" & pspCtrl.intVolt_Digit.ToString)
                    udVolt.Increment = CDec(CDbl(txtVoltSmall.Text))
                    frmMain.dblVoltStep = udVolt.Increment

                End If

                ' 電流
                If Convert.ToDouble(My.Settings.CurrStep) <= CDec(CDbl(txtCurrSmall.Text)) Then
                    txtCurrSmall.Text = CDec(Math.Pow(10.0#, -1 * pspCtrl.intCurr_Digit)).ToString
                Else
                    txtCurrSmall.Text = CDbl(My.Settings.CurrStep.ToString).ToString("F" & pspCtrl.intCurr_Digit.ToString)
                    udCurr.Increment = CDec(CDbl(txtCurrSmall.Text))
                    frmMain.dblCurrStep = udCurr.Increment
                End If

            End If

        End With

        ' 電圧設定用ステップ
        tbVolt.SmallChange = CInt(Math.Pow(10, pspCtrl.intVolt_Digit) * CDbl(txtVoltSmall.Text))
        tbVolt.LargeChange = tbVolt.SmallChange
        ' 電流リミット設定用ステップ
        tbCurr.SmallChange = CInt(Math.Pow(10, pspCtrl.intCurr_Digit) * CDbl(txtCurrSmall.Text))
        tbCurr.LargeChange = tbCurr.SmallChange


        udVolt.BackColor = System.Drawing.SystemColors.Window
        udCurr.BackColor = System.Drawing.SystemColors.Window
        udDeltaR.BackColor = System.Drawing.SystemColors.Window
        txtOvp.BackColor = System.Drawing.SystemColors.Window
        txtOcp.BackColor = System.Drawing.SystemColors.Window
        txtVoltSmall.BackColor = System.Drawing.SystemColors.Window
        txtCurrSmall.BackColor = System.Drawing.SystemColors.Window
        txtPrgLoop.BackColor = System.Drawing.SystemColors.Window
        txtElapsedTime.BackColor = System.Drawing.SystemColors.Window
        txtVoltUp.BackColor = System.Drawing.SystemColors.Window
        txtVoltLo.BackColor = System.Drawing.SystemColors.Window
        txtCurrUp.BackColor = System.Drawing.SystemColors.Window

        ' The x offset is the share of the rated maximum times 188 pixels, added to the base
        ' position. OVP 33 with a 30 V maximum gives 207 + intOvpPointX.
        Me.LblOvpPoint.Location = New Point(CInt(pspCtrl.dblOvp / pspCtrl.dblVolt_MAX * 188) + Me.intOvpPointX, Me.intOvpPointY)
        Me.LblOvpPointText.Location = New Point(CInt(pspCtrl.dblOvp / pspCtrl.dblVolt_MAX * 188) + Me.intOvpPointTextX, Me.intOvpPointTextY)
        Me.LblOcpPoint.Location = New Point(CInt(pspCtrl.dblOcp / pspCtrl.dblCurr_MAX * 188) + Me.intOcpPointX, Me.intOcpPointY)
        Me.LblOcpPointText.Location = New Point(CInt(pspCtrl.dblOcp / pspCtrl.dblCurr_MAX * 188) + Me.intOcpPointTextX, Me.intOcpPointTextY)

        ' The stop-event fields copied below are read from seCtrl after this call.
        frmMain.GetStopEvent(seCtrl)

        dblVolt = pspCtrl.dblVolt
        dblCurr = pspCtrl.dblCurr
        dblDeltaR = pspCtrl.dblDeltaR
        dblOvp = pspCtrl.dblOvp
        dblOcp = pspCtrl.dblOcp

        blnVoltUpper_Ena = seCtrl.blnVoltUpper_Ena
        dblVoltUpper = seCtrl.dblVoltUpper
        blnVoltLower_Ena = seCtrl.blnVoltLower_Ena
        dblVoltLower = seCtrl.dblVoltLower
        blnCurrUpper_Ena = seCtrl.blnCurrUpper_Ena
        dblCurrUpper = seCtrl.dblCurrUpper

        blnElapsedTime_Ena = seCtrl.blnElapsedTime_Ena
        tsElapsedTime = seCtrl.tsElapsedTime
        lngElapsedTime = seCtrl.lngElapsedTime

        ' The hdn values hold the last committed settings. udVolt_KeyDown updates hdnVoltVal when
        ' Enter commits.
        hdnVoltVal = dblVolt
        hdnCurrVal = dblCurr
        hdnDeltaRVal = dblDeltaR


        ' CheckBox1 mirrors blnGlobalOutp. Both output buttons copy it back before calling
        ' SetOutput.
        CheckBox1.Checked = blnGlobalOutp

        ' Runs after udVolt and udCurr hold their values, and replaces the Window colour set above
        ' with White or Orange.
        SWLimit_Property_check()

        Timer.Enabled = True

        chkProgStop.Checked = My.Settings.chkProgStop

    End Sub

    ''' <summary>
    ''' Changes only udVolt.Maximum; tbVolt and udVoltMax keep their values. If the new maximum is
    ''' below the current Value, the NumericUpDown lowers Value to the maximum.
    ''' </summary>
    Public Sub set_volt_max(ByVal volt As Double)
        udVolt.Maximum = CDec(volt)
    End Sub

    ''' <summary>
    ''' Adding CS_NOCLOSE to the window class style disables the title-bar close button and the
    ''' Close command on the system menu.
    ''' </summary>
    Protected Overrides ReadOnly Property CreateParams() As System.Windows.Forms.CreateParams
        Get

            Const CS_NOCLOSE As Integer = &H200
            Dim cp As System.Windows.Forms.CreateParams

            cp = MyBase.CreateParams
            cp.ClassStyle = cp.ClassStyle Or CS_NOCLOSE
            CreateParams = cp
        End Get
    End Property

    ''' <summary>
    ''' Clears entries 0 through PRG_ROW_MAX, so the arrays sized in frmControl_Load need at least
    ''' PRG_ROW_MAX + 1 elements. It then resets the loop count to 1 and puts the cursor in the
    ''' first cell.
    ''' </summary>
    Public Sub ProgramEditNew()
        'データグリットビュー以外を実行する（データグリッドビューはフレーム作成処理で動作）

        'クリア処理
        Dim i As Integer

        For i = 0 To frmMain.PRG_ROW_MAX
            DataGridCol0(i) = Nothing
            DataGridCol1(i) = Nothing
            DataGridCol2(i) = Nothing
            DataGridCol3(i) = Nothing
        Next


        'ループ回数の書き換え
        pmCtrl.lngLoopEnd = 1
        txtPrgLoop.Text = pmCtrl.lngLoopEnd.ToString("0")
        txtPrgLoop.BackColor = System.Drawing.SystemColors.Window

        'データグリッドビューへのフォーカスセット
        DataGridView1.Focus()
        DataGridView1.CurrentCell = DataGridView1.Item(0, 0)

    End Sub

    ''' <summary>
    ''' Uses frmMonitor's width as the x coordinate at the top of the screen. This places the form
    ''' just right of frmMonitor when that form sits at x = 0.
    ''' </summary>
    Public Sub DefaultLocation()
        Me.Location = New Point(frmMonitor.Width, 0)
    End Sub


    ''' <summary>
    ''' Checks run in order: any orange box stops with a message. The app state must be neither INIT
    ''' nor OFFLINE, and frmFunction must be hidden. Otherwise the click does nothing. Only after
    ''' the user confirms with Yes are the flags set and OUT_ON sent.
    ''' </summary>
    Private Sub btnOutOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutOn.Click

        If udVolt.BackColor = Color.Orange OrElse udCurr.BackColor = Color.Orange Then

            MessageBox.Show("ソフトウェアリミッターの範囲を超える値が設定されています。" + vbCrLf + _
                            "設定値の確認を行ってください。", Me.GetType().Assembly.GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If



        If frmMain.intAppStat <> frmMain.AppStateNum.APP_INIT AndAlso frmMain.intAppStat <> frmMain.AppStateNum.APP_OFFLINE Then

            If frmFunction.Visible = False Then


                If MessageBox.Show("電源装置を『OUT ON』します。", Me.GetType().Assembly.GetName().Name, MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation) = Windows.Forms.DialogResult.Yes Then
                    frmMonitor.ResetLabelProg()
                    frmMain.blnControl_Ena = False

                    frmMain.mfLogData.blnMeasFileEna = True 'データロガーを有効にする

                    '出力一括は更新される
                    blnGlobalOutp = CheckBox1.Checked

                    frmMain.SetOutput(frmMain.OUT_ON)
                End If

            End If
        End If

    End Sub

    ''' <summary>
    ''' Switching off has no state check or confirmation. It reverses the flags set by OUT ON and
    ''' sends OUT_OFF.
    ''' </summary>
    Private Sub btnOutOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOutOff.Click
        'OFF

        frmMain.blnControl_Ena = True

        frmMain.mfLogData.blnMeasFileEna = False

        blnGlobalOutp = CheckBox1.Checked

        frmMain.SetOutput(frmMain.OUT_OFF)


    End Sub

    ''' <summary>
    ''' The lower limit applies only when the soft minimum is below the rated maximum. With a soft
    ''' max of 20, a soft min of 5 and a rated max of 30, a setting of 25 or 3 is orange and 10 is
    ''' white.
    ''' </summary>
    Public Sub SWLimit_Property_check()

        '上限チェック
        If (frmMain.SWLimit.blnSoftVoltLim) Then


            If frmMain.SWLimit.dblSoftVoltMAX < CDbl(udVolt.Value) Then
                udVolt.BackColor = System.Drawing.Color.Orange
            ElseIf frmMain.SWLimit.dblSoftVoltmin < pspCtrl.dblVolt_MAX AndAlso CDbl(udVolt.Value) < frmMain.SWLimit.dblSoftVoltmin Then

                udVolt.BackColor = System.Drawing.Color.Orange
            Else

                udVolt.BackColor = System.Drawing.Color.White
            End If
        Else
            udVolt.BackColor = System.Drawing.Color.White
        End If

        If (frmMain.SWLimit.blnSoftCurrLim) Then
            If frmMain.SWLimit.dblSoftCurrMAX < CDbl(udCurr.Value) Then
                udCurr.BackColor = System.Drawing.Color.Orange
            ElseIf frmMain.SWLimit.dblSoftCurrmin < pspCtrl.dblCurr_MAX AndAlso CDbl(udCurr.Value) < frmMain.SWLimit.dblSoftCurrmin Then

                udCurr.BackColor = System.Drawing.Color.Orange
            Else

                udCurr.BackColor = System.Drawing.Color.White
            End If
        Else
            udCurr.BackColor = System.Drawing.Color.White
        End If
    End Sub



    ''' <summary>
    ''' KeyData must equal Enter exactly, so Shift+Enter and every other key only mark the box
    ''' yellow. On Enter, an empty box gets frmMain.ResetCv()'s value. The value is then clamped:
    ''' with a soft max of 20, typing 25 stores 20. The clamped value is pushed to udVolt, tbVolt
    ''' and hdnVoltVal. Any exception restores udVolt from pspCtrl.dblVolt.
    ''' </summary>
    Private Sub udVolt_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles udVolt.KeyDown


        Try

            If e.KeyData = Keys.Enter Then

                If udVolt.Text = "" Then
                    udVolt.Text = CStr(frmMain.ResetCv())
                End If

                'ソフトリミットの１機能として

                If frmMain.SWLimit.blnSoftVoltLim Then


                    If frmMain.SWLimit.dblSoftVoltMAX < udVolt.Value Then
                        pspCtrl.dblVolt = frmMain.SWLimit.dblSoftVoltMAX
                    ElseIf frmMain.SWLimit.dblSoftVoltmin < pspCtrl.dblVolt_MAX AndAlso udVolt.Value < frmMain.SWLimit.dblSoftVoltmin Then

                        pspCtrl.dblVolt = frmMain.SWLimit.dblSoftVoltmin
                    Else
                        pspCtrl.dblVolt = CDbl(udVolt.Value)
                    End If

                Else
                    pspCtrl.dblVolt = CDbl(udVolt.Value)
                End If


                udVolt.Value = CDec(pspCtrl.dblVolt)

                tbVolt.Value = CInt(pspCtrl.dblVolt * Math.Pow(10.0#, pspCtrl.intVolt_Digit))
                udVolt.BackColor = System.Drawing.SystemColors.Window

                hdnVoltVal = CDec(pspCtrl.dblVolt)

            Else
                udVolt.BackColor = Color.Yellow
            End If
        Catch ex As Exception
            udVolt.Value = CDec(pspCtrl.dblVolt)
            udVolt.BackColor = System.Drawing.SystemColors.Window
        End Try
    End Sub

    Private Sub udVolt_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles udVolt.MouseWheel

        ' Marking the wheel event handled stops the NumericUpDown from changing its value on
        ' scroll. The cast relies on the control raising HandledMouseEventArgs.
        DirectCast(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True

    End Sub


End Class
