' Handles the configuration form's chart and limit inputs: the colour pick for the real-time
' current trace, the radio buttons that choose which real-time series and axis labels are shown,
' the checkboxes that enable the soft-limit boxes, the two default-colour buttons, and the input
' checks for the four soft-limit boxes and the sampling period. The limit boxes share a protocol.
' A yellow background marks an edit not yet committed: TextChanged turns the box yellow, Enter in
' KeyDown checks and formats the value and turns it white, and LostFocus restores the saved
' My.Settings value if the box is still yellow. blnPressEnter links KeyDown to LostFocus, and
' blnfrmLoadEnd keeps form loading from marking boxes as edited.
Option Explicit On
Option Strict On
Option Infer Off

Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    'Real　色変更
    Private Sub LblRealCurrCol_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblRealCurrCol.Click
        '----------------------------------
        'ラベルクリック時に色選択し，背景色を変える．
        '選択した色をグラフの色に適用する．......(1)
        '（Progも同じロジック）
        '----------------------------------
        ColorDialog1.Color = LblRealCurrCol.BackColor
        ' The dialog opens on the label's current colour. Only OK changes anything, so Cancel
        ' leaves both the label and the chart untouched.
        If ColorDialog1.ShowDialog = DialogResult.OK Then
            LblRealCurrCol.BackColor = ColorDialog1.Color
            ' Series 0 is set again from the voltage label, so after any OK both series match
            ' their colour labels, not only the one just picked.
            Chart2.Series(0).Color = LblRealVoltCol.BackColor
            Chart2.Series(1).Color = ColorDialog1.Color            '...(1)
            'グラフ上のデータ以外の色設定（枠，背景，軸）
            realview_setting()
        End If
    End Sub

    '電圧のみ
    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        Show_Real_VoltWave()
    End Sub
    Private Sub Show_Real_VoltWave()
        ' Acts only while series4 is enabled. If the chart is already in voltage-only state
        ' (series3 on, series4 off), nothing changes. Otherwise series3 is switched on, series4
        ' off, and the current labels are hidden.
        If series4.Enabled = True Then
            series3.Enabled = True : series4.Enabled = False
            LblRealCurr.Visible = False : LblRealCurrMax.Visible = False
            LblRealCurrMid.Visible = False : LblRealCurrMin.Visible = False
            If LblRealVolt.Visible = False Then
                LblRealVolt.Visible = True : LblRealVoltMax.Visible = True
                LblRealVoltMid.Visible = True : LblRealVoltMin.Visible = True
            End If
            '電圧のychart_charting開始時を基準とする
            LblRealVolt.Location = New Point(169, LblRealVolt.Location.Y)
            ' The voltage labels move to a fixed x of 169 and keep their y. The current-only view
            ' uses the same column, and Show_Real_VoltCurrWave moves both label sets back to their
            ' side-by-side positions.
            LblRealVoltMax.Location = New Point(169, LblRealVoltMax.Location.Y)
            LblRealVoltMid.Location = New Point(169, LblRealVoltMid.Location.Y)
            LblRealVoltMin.Location = New Point(169, LblRealVoltMin.Location.Y)
        End If
    End Sub

    '電流のみ
    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        Show_Real_CurrWave()
    End Sub
    Private Sub Show_Real_CurrWave()
        ' Mirror of Show_Real_VoltWave: acts only while series3 is enabled, then leaves only
        ' series4 and the current labels visible.
        If series3.Enabled = True Then
            series3.Enabled = False : series4.Enabled = True
            LblRealVolt.Visible = False : LblRealVoltMax.Visible = False
            LblRealVoltMid.Visible = False : LblRealVoltMin.Visible = False
            If LblRealCurr.Visible = False Then
                LblRealCurr.Visible = True : LblRealCurrMax.Visible = True
                LblRealCurrMid.Visible = True : LblRealCurrMin.Visible = True
            End If
            '電流のychart_charting開始時を基準とする
            LblRealCurr.Location = New Point(169, LblRealCurr.Location.Y)
            LblRealCurrMax.Location = New Point(169, LblRealCurrMax.Location.Y)
            LblRealCurrMid.Location = New Point(169, LblRealCurrMid.Location.Y)
            LblRealCurrMin.Location = New Point(169, LblRealCurrMin.Location.Y)
        End If
    End Sub

    '電圧電流ボタン
    Private Sub RadioButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        Show_Real_VoltCurrWave()
    End Sub
    Private Sub Show_Real_VoltCurrWave()
        ' Acts only when at least one series is off, and re-enables the missing one together with
        ' its labels. If both were off, neither inner branch matches: the labels are repositioned
        ' but both series stay disabled.
        If series3.Enabled = False OrElse series4.Enabled = False Then
            If series3.Enabled = True AndAlso series4.Enabled = False Then
                series4.Enabled = True
                LblRealCurr.Visible = True : LblRealCurrMax.Visible = True
                LblRealCurrMid.Visible = True : LblRealCurrMin.Visible = True
            ElseIf series3.Enabled = False AndAlso series4.Enabled = True Then
                series3.Enabled = True
                LblRealVolt.Visible = True : LblRealVoltMax.Visible = True
                LblRealVoltMid.Visible = True : LblRealVoltMin.Visible = True
            End If
            '設定値時のから値変更の可能性あり
            LblRealCurr.Location = New Point(LBLCURR_LOCA_X, LblRealCurr.Location.Y)
            ' Both label sets go back to their own x columns (LBLCURR_LOCA_X and LBLVOLT_LOCA_X),
            ' undoing the shared x of 169 used by the single-series views.
            LblRealCurrMax.Location = New Point(LBLCURR_LOCA_X, LblRealCurrMax.Location.Y)
            LblRealCurrMid.Location = New Point(LBLCURR_LOCA_X, LblRealCurrMid.Location.Y)
            LblRealCurrMin.Location = New Point(LBLCURR_LOCA_X, LblRealCurrMin.Location.Y)

            LblRealVolt.Location = New Point(LBLVOLT_LOCA_X, LblRealVolt.Location.Y)
            LblRealVoltMax.Location = New Point(LBLVOLT_LOCA_X, LblRealVoltMax.Location.Y)
            LblRealVoltMid.Location = New Point(LBLVOLT_LOCA_X, LblRealVoltMid.Location.Y)
            LblRealVoltMin.Location = New Point(LBLVOLT_LOCA_X, LblRealVoltMin.Location.Y)
        End If
    End Sub

    '電圧
    Private Sub chkSoftVoltLim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSoftVoltLim.CheckedChanged
        ' The checkbox enables or disables the two voltage limit boxes together with their four
        ' labels as one group.
        If chkSoftVoltLim.Checked = True Then
            txtSoftVoltMAX.Enabled = True : txtSoftVoltmin.Enabled = True
            Label14.Enabled = True : Label18.Enabled = True
            Label20.Enabled = True : Label27.Enabled = True
        Else
            txtSoftVoltMAX.Enabled = False : txtSoftVoltmin.Enabled = False
            Label14.Enabled = False : Label18.Enabled = False
            Label20.Enabled = False : Label27.Enabled = False
        End If
    End Sub

    '電流
    Private Sub chkSoftCurrLim_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSoftCurrLim.CheckedChanged
        ' Same grouping for the current limit boxes and their four labels.
        If chkSoftCurrLim.Checked = True Then
            txtSoftCurrMAX.Enabled = True : Label24.Enabled = True
            txtSoftCurrmin.Enabled = True : Label17.Enabled = True
            Label29.Enabled = True : Label30.Enabled = True
        Else
            txtSoftCurrMAX.Enabled = False : Label24.Enabled = False
            txtSoftCurrmin.Enabled = False : Label17.Enabled = False
            Label29.Enabled = False : Label30.Enabled = False
        End If
    End Sub

    'チャート設定　デフォルト設定
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        'Progグラフ
        LblProgFrmCol.BackColor = Color.PowderBlue
        ' The chart properties are read back from the labels just set, so the colour labels and
        ' Chart1 agree before progview_setting applies the rest of the styling.
        LblProgBackCol.BackColor = Color.White
        LblProgGridCol.BackColor = Color.Black
        LblProgVoltCol.BackColor = Color.DodgerBlue
        LblProgCurrCol.BackColor = Color.Orange
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Chart1.BackColor = LblProgFrmCol.BackColor
        Chart1.ChartAreas(0).BackColor = LblProgBackCol.BackColor
        Chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = LblProgGridCol.BackColor
        Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = LblProgGridCol.BackColor

        progview_setting()

        'デフォルトをProg
        RadioButton3.Checked = True
        ' Setting Checked from code does not raise the radio button's Click event, so the matching
        ' show routine is called directly to update the series.
        Show_Prog_VoltCurrWave()
    End Sub

    ''' <summary>
    ''' Real-time counterpart of Button2. The defaults are the same except for a WhiteSmoke frame,
    ''' and the view resets to voltage and current together.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        'Real
        LblRealFrmCol.BackColor = Color.WhiteSmoke
        LblRealBackCol.BackColor = Color.White
        LblRealGridCol.BackColor = Color.Black
        LblRealVoltCol.BackColor = Color.DodgerBlue
        LblRealCurrCol.BackColor = Color.Orange
        Chart2.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Black
        Chart2.BackColor = LblRealFrmCol.BackColor
        Chart2.ChartAreas(0).BackColor = LblRealBackCol.BackColor
        Chart2.ChartAreas(0).AxisX.MinorGrid.LineColor = LblRealGridCol.BackColor
        Chart2.ChartAreas(0).AxisY.MinorGrid.LineColor = LblRealGridCol.BackColor

        'グラフ上のデータ以外の色設定（枠，背景，軸）
        realview_setting()

        'デフォルトを電圧電流
        RadioButton6.Checked = True
        Show_Real_VoltCurrWave()
    End Sub

    '上下限クリア（電圧最大）
    Private Sub txtSoftVoltMAX_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSoftVoltMAX.KeyDown
        ' blnPressEnter stays True while Enter is handled, including while the message box has
        ' focus. The LostFocus that occurs during that time therefore does not overwrite the entry
        ' with the saved setting.
        Try
            If e.KeyData = Keys.Enter Then   'フォーカスロスト前にEnterを押した場合
                blnPressEnter = True
                If txtSoftVoltMAX.Text = "" Then   'No Limit
                    txtSoftVoltMAX.BackColor = Color.White   '黄色解除
                ElseIf CDec(SW_LIMIT_MAX) <= CDec(txtSoftVoltMAX.Text) Then   '上限値を超えた場合
                    ' The text is set before the background turns white. TextChanged turns the box
                    ' yellow again on each assignment, so the reverse order would leave it yellow.
                    txtSoftVoltMAX.Text = SW_LIMIT_MAX.ToString("F3")   '上限値で丸める
                    txtSoftVoltMAX.BackColor = Color.White   '黄色解除
                ElseIf txtSoftVoltmin.Text = "" Then   '最大値が入力されており，最小値が空の場合
                    ' With no minimum entered, a maximum at or below 0 is replaced by SW_LIMIT_MIN
                    ' instead of being compared with a lower bound.
                    If CDec(txtSoftVoltMAX.Text) <= 0 Then   '最大値が0未満の場合
                        txtSoftVoltMAX.Text = SW_LIMIT_MIN.ToString("F3")   '強制的にゼロにする
                    Else   '最大値が0以上の場合は通常の設定値
                        ' Reformats the accepted value to three decimals, e.g. "5" becomes
                        ' "5.000".
                        txtSoftVoltMAX.Text = CDec(txtSoftVoltMAX.Text).ToString("F3")   'フォーカスを外しても表示が最大になるように
                    End If
                    txtSoftVoltMAX.BackColor = Color.White   '黄色解除
                ElseIf CDec(txtSoftVoltMAX.Text) <= CDec(txtSoftVoltmin.Text) Then
                    MessageBox.Show("「下限 < 上限」となるように設定してください", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    blnPressEnter = False
                Else
                    'フォーカスを外しても表示が最大になるように
                    txtSoftVoltMAX.Text = CDec(txtSoftVoltMAX.Text).ToString("F3")
                    txtSoftVoltMAX.BackColor = Color.White   '黄色解除
                End If
                ' Cleared after every Enter, so only a LostFocus raised during Enter handling
                ' skips the revert.
                blnPressEnter = False
            End If
        Catch ex As Exception
            'Settings.defaultで設定されている値を割り当てる
            txtSoftVoltMAX.Text = CDec(My.Settings("SoftVoltMAX")).ToString("F3")
            txtSoftVoltMAX.BackColor = Color.White   '黄色解除
        End Try
    End Sub

    'テキストが変わったら背景を「黄色」にする
    Private Sub txtSoftVoltMAX_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSoftVoltMAX.TextChanged
        ' Text written while the form loads does not count as an edit. Only changes after
        ' blnfrmLoadEnd is set mark the box yellow.
        If blnfrmLoadEnd = True Then
            txtSoftVoltMAX.BackColor = Color.Yellow
        End If
    End Sub

    'フォーカスロスト（最大値は上限値）
    Private Sub txtSoftVoltMAX_LostFocus(sender As Object, e As System.EventArgs) Handles txtSoftVoltMAX.LostFocus
        ' An uncommitted edit is discarded when focus leaves. Non-empty text returns to the saved
        ' SoftVoltMAX, while an emptied box stays empty (no limit) and only loses its yellow.
        If txtSoftVoltMAX.BackColor = Color.Yellow AndAlso blnPressEnter = False Then
            If txtSoftVoltMAX.Text <> "" Then
                txtSoftVoltMAX.Text = CDec(My.Settings("SoftVoltMAX")).ToString("F3")   'フォーカスロスト時に設定値に戻す
            End If
            txtSoftVoltMAX.BackColor = Color.White   '黄色解除
        End If
    End Sub

    '上下限クリア（電圧最小）
    Private Sub txtSoftVoltmin_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSoftVoltmin.KeyDown
        Try
            If e.KeyData = Keys.Enter Then   'フォーカスロスト前にEnterを押した場合
                blnPressEnter = True
                If txtSoftVoltmin.Text = "" Then   'No Limit
                    txtSoftVoltmin.BackColor = Color.White   '黄色解除
                ElseIf CDec(txtSoftVoltmin.Text) <= 0 Then
                    txtSoftVoltmin.Text = SW_LIMIT_MIN.ToString("F3")   '最小値が0未満の場合，強制的にゼロにする
                    txtSoftVoltmin.BackColor = Color.White   '黄色解除
                ElseIf txtSoftVoltMAX.Text = "" Then   '最小値が入力されており，最大値が空の場合
                    ' With no maximum entered, the minimum is clamped to SW_LIMIT_MAX, the same
                    ' ceiling the max box uses.
                    If CDec(SW_LIMIT_MAX) <= CDec(txtSoftVoltmin.Text) Then
                        txtSoftVoltmin.Text = SW_LIMIT_MAX.ToString("F3")
                    Else
                        txtSoftVoltmin.Text = CDec(txtSoftVoltmin.Text).ToString("F3")   '入力値に関係なく設定値の表示にする
                    End If
                    txtSoftVoltmin.BackColor = Color.White   '黄色解除
                ElseIf CDec(txtSoftVoltMAX.Text) <= CDec(txtSoftVoltmin.Text) Then
                    MessageBox.Show("「下限 < 上限」となるように設定してください", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    blnPressEnter = False
                Else
                    txtSoftVoltmin.Text = CDec(txtSoftVoltmin.Text).ToString("F3")   '入力値に関係なく設定値の表示にする
                    txtSoftVoltmin.BackColor = Color.White   '黄色解除
                End If
                blnPressEnter = False
            End If
        Catch ex As Exception
            'Settings.defaultで設定されている値を割り当てる
            txtSoftVoltmin.Text = CDec(My.Settings("SoftVoltmin")).ToString("F3")
            txtSoftVoltmin.BackColor = Color.White   '黄色解除
        End Try
    End Sub

    'テキストが変わったら背景を「黄色」にする
    Private Sub txtSoftVoltmin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSoftVoltmin.TextChanged
        If blnfrmLoadEnd = True Then
            txtSoftVoltmin.BackColor = Color.Yellow   'テキストが変わったら背景を「黄色」にする
        End If
    End Sub

    '電圧の最小は0以上
    Private Sub txtSoftVoltmin_LostFocus(sender As Object, e As System.EventArgs) Handles txtSoftVoltmin.LostFocus
        If txtSoftVoltmin.BackColor = Color.Yellow AndAlso blnPressEnter = False Then
            If txtSoftVoltmin.Text <> "" Then
                txtSoftVoltmin.Text = CDec(My.Settings("SoftVoltmin")).ToString("F3")   'フォーカスロスト時に設定値に戻す
            End If
            txtSoftVoltmin.BackColor = Color.White   '黄色解除
        End If
    End Sub

    '上下限クリア（電流最大）
    Private Sub txtSoftCurrMAX_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSoftCurrMAX.KeyDown
        ' Same logic as the voltage maximum handler, using the current boxes and the SoftCurrMAX
        ' setting but the same SW_LIMIT_MAX and SW_LIMIT_MIN bounds.
        Try
            If e.KeyData = Keys.Enter Then   'フォーカスロスト前にEnterを押した場合
                blnPressEnter = True
                If txtSoftCurrMAX.Text = "" Then   'No Limit
                    txtSoftCurrMAX.BackColor = Color.White   '黄色解除
                ElseIf CDec(SW_LIMIT_MAX) <= CDec(txtSoftCurrMAX.Text) Then   '上限値を超えた場合
                    txtSoftCurrMAX.Text = SW_LIMIT_MAX.ToString("F3")   '上限値で丸める
                    txtSoftCurrMAX.BackColor = Color.White   '黄色解除
                ElseIf txtSoftCurrmin.Text = "" Then   '最大値が入力されており，最小値が空の場合
                    If CDec(txtSoftCurrMAX.Text) <= 0 Then   '最大値が0未満の場合
                        txtSoftCurrMAX.Text = SW_LIMIT_MIN.ToString("F3")   '強制的にゼロにする
                    Else   '最大値が0以上の場合は通常の設定値
                        txtSoftCurrMAX.Text = CDec(txtSoftCurrMAX.Text).ToString("F3")   'フォーカスを外しても表示が最大になるように
                    End If
                    txtSoftCurrMAX.BackColor = Color.White   '黄色解除
                ElseIf CDec(txtSoftCurrMAX.Text) <= CDec(txtSoftCurrmin.Text) Then
                    MessageBox.Show("「下限 < 上限」となるように設定してください", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    blnPressEnter = False
                Else
                    'フォーカスを外しても表示が最大になるように
                    txtSoftCurrMAX.Text = CDec(txtSoftCurrMAX.Text).ToString("F3")
                    txtSoftCurrMAX.BackColor = Color.White   '黄色解除
                End If
                blnPressEnter = False
            End If
        Catch ex As Exception
            'Settings.defaultで設定されている値を割り当てる
            txtSoftCurrMAX.Text = CDec(My.Settings("SoftCurrMAX")).ToString("F3")
            txtSoftCurrMAX.BackColor = Color.White   '黄色解除
        End Try
    End Sub

    'テキストが変わったら背景を「黄色」にする
    Private Sub txtSoftCurrMAX_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSoftCurrMAX.TextChanged
        If blnfrmLoadEnd = True Then
            txtSoftCurrMAX.BackColor = Color.Yellow
        End If
    End Sub
    'フォーカスロスト（最大値は上限値）
    Private Sub txtSoftCurrMAX_LostFocus(sender As Object, e As System.EventArgs) Handles txtSoftCurrMAX.LostFocus
        ' Same revert rule as the voltage maximum: non-empty yellow text returns to the saved
        ' SoftCurrMAX.
        If txtSoftCurrMAX.BackColor = Color.Yellow AndAlso blnPressEnter = False Then
            If txtSoftCurrMAX.Text <> "" Then
                txtSoftCurrMAX.Text = CDec(My.Settings("SoftCurrMAX")).ToString("F3")   'フォーカスロスト時に設定値に戻す
            End If
            txtSoftCurrMAX.BackColor = Color.White   '黄色解除
        End If
    End Sub

    '上下限クリア（電流最小）
    Private Sub txtSoftCurrmin_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSoftCurrmin.KeyDown
        ' Same logic as the voltage minimum handler, using the current boxes and the SoftCurrmin
        ' setting.
        Try
            If e.KeyData = Keys.Enter Then   'フォーカスロスト前にEnterを押した場合
                blnPressEnter = True
                If txtSoftCurrmin.Text = "" Then   'No Limit
                    txtSoftCurrmin.BackColor = Color.White   '黄色解除
                ElseIf CDec(txtSoftCurrmin.Text) <= 0 Then
                    txtSoftCurrmin.Text = SW_LIMIT_MIN.ToString("F3")   '最小値が0未満の場合，強制的にゼロにする
                    txtSoftCurrmin.BackColor = Color.White   '黄色解除
                ElseIf txtSoftCurrMAX.Text = "" Then   '最小値が入力されており，最大値が空の場合
                    If CDec(SW_LIMIT_MAX) <= CDec(txtSoftCurrmin.Text) Then
                        txtSoftCurrmin.Text = SW_LIMIT_MAX.ToString("F3")
                    Else
                        txtSoftCurrmin.Text = CDec(txtSoftCurrmin.Text).ToString("F3")   '入力値に関係なく設定値の表示にする
                    End If
                    txtSoftCurrmin.BackColor = Color.White   '黄色解除
                ElseIf CDec(txtSoftCurrMAX.Text) <= CDec(txtSoftCurrmin.Text) Then
                    MessageBox.Show("「下限 < 上限」となるように設定してください", Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    blnPressEnter = False
                Else
                    txtSoftCurrmin.Text = CDec(txtSoftCurrmin.Text).ToString("F3")   '入力値に関係なく設定値の表示にする
                    txtSoftCurrmin.BackColor = Color.White   '黄色解除
                End If
                blnPressEnter = False
            End If
        Catch ex As Exception
            'Settings.defaultで設定されている値を割り当てる
            txtSoftCurrmin.Text = CDec(My.Settings("SoftCurrmin")).ToString("F3")
            txtSoftCurrmin.BackColor = Color.White   '黄色解除
        End Try
    End Sub

    'テキストが変わったら背景を「黄色」にする
    Private Sub txtSoftCurrmin_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSoftCurrmin.TextChanged
        If blnfrmLoadEnd = True Then
            ' Unlike the other three limit boxes, this handler also clears blnPressEnter on each
            ' text change after loading, including the text assignments made inside its own Enter
            ' handling.
            blnPressEnter = False
            txtSoftCurrmin.BackColor = Color.Yellow   'テキストが変わったら背景を「黄色」にする
        End If
    End Sub

    '電流の最小は0以上
    Private Sub txtSoftCurrmin_LostFocus(sender As Object, e As System.EventArgs) Handles txtSoftCurrmin.LostFocus
        ' Same revert rule as the other boxes: non-empty yellow text returns to the saved
        ' SoftCurrmin.
        If txtSoftCurrmin.BackColor = Color.Yellow AndAlso blnPressEnter = False Then
            If txtSoftCurrmin.Text <> "" Then
                txtSoftCurrmin.Text = CDec(My.Settings("SoftCurrmin")).ToString("F3")   'フォーカスロスト時に設定値に戻す
            End If
            txtSoftCurrmin.BackColor = Color.White   '黄色解除
        End If
    End Sub

    '測定周期
    Private Sub txtSampSec_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles txtSampSec.KeyDown
        Try
            If e.KeyData = Keys.Enter Then   'フォーカスロスト前にEnterを押した場合
                ' TryParse overwrites inpSampSec even when it fails. hdnSampSec holds the last
                ' accepted value and is the fallback, e.g. entering "abc" puts the previous
                ' hdnSampSec back into the box.
                If Integer.TryParse(txtSampSec.Text, inpSampSec) = True Then   '数値に変換可能な場合．ただし，inpSampSecは書き換わる
                    ' Out-of-range values are clamped into TIM_MEAS_LOW to TIM_MEAS_MAX, and both
                    ' the box and hdnSampSec take the clamped value.
                    If inpSampSec < TIM_MEAS_LOW Then
                        txtSampSec.Text = (TIM_MEAS_LOW).ToString   '1秒未満は1にする
                        hdnSampSec = TIM_MEAS_LOW
                    ElseIf TIM_MEAS_MAX < inpSampSec Then
                        txtSampSec.Text = (TIM_MEAS_MAX).ToString   'TIM_MEAS_MAX秒を超えた場合はTIM_MEAS_MAXにする
                        hdnSampSec = TIM_MEAS_MAX
                    Else
                        hdnSampSec = inpSampSec   '変換可能かつ値が範囲内
                    End If ' 入力後バックアップ保持
                Else   '変換不能な場合（数値以外の文字）
                    txtSampSec.Text = hdnSampSec.ToString   '前回値を設定
                End If
            End If
        Catch ex As Exception
            ' On an unexpected error the box is emptied and hdnSampSec keeps its previous value.
            txtSampSec.Text = ""
        End Try
    End Sub
End Class
