''' <summary>
''' Shows a program table (per-row voltage, current, end time and mode, copied from frmControl) as
''' stepped voltage and current lines on one chart, with voltage on the left axis and current on the
''' right. Load copies the table and, when rows exist (intProgEnd not -1), sizes the axes with
''' Set_Interval, builds the series with Chart_Initialize, then plots with Draw_Graph; with no rows,
''' NothingProg sets fixed defaults. Chart_Initialize must run before any plotting or colouring,
''' because Draw_Graph, Color_Set and the menu handlers reach the series by index (0 highlight area,
''' 1 voltage, 2 current). Text boxes take the time per division and the axis maxima on Enter, and
''' menus pick the shown waveforms and colours, all kept in My.Settings and saved when the form
''' closes.
''' </summary>
Public Class frmProgView
	Private dblMaxVolt As Double = 100
	Private dblMinVolt As Double = 0
	Private dblMaxCurr As Double = 100
	Private dblMinCurr As Double = 0

    ''' <summary>
    ''' Format for the text boxes and axis values, always one decimal place.
    ''' </summary>
    Private strFormat As String = "0.0"                                                                   '書式
    Private intChartsizeX As Integer = 792
    Private intChartsizeY As Integer = 479
    Private dblLblPosiY As Double = 1                                              '元の位置
	Private dblLblPosiX As Double = 1
	Private seriesVolt As New System.Windows.Forms.DataVisualization.Charting.Series("電圧")
	Private seriesCurr As New System.Windows.Forms.DataVisualization.Charting.Series("電流")
	Private seriesArea As New System.Windows.Forms.DataVisualization.Charting.Series("背景色")
	''' <summary>
	''' Each array has indexes 0 to PRG_ROW_MAX, one slot per program row; only 0 to intProgEnd hold
	''' live rows.
	''' </summary>
	Private arrayDGVolt(frmMain.PRG_ROW_MAX) As Double
	Private arrayDGAmp(frmMain.PRG_ROW_MAX) As Double
	Private arrayDGTime(frmMain.PRG_ROW_MAX) As Double
	Private arrayDGMode(frmMain.PRG_ROW_MAX) As Double


    ''' <summary>
    ''' Index of the last program row; -1 means the program has no rows.
    ''' </summary>
    Private intProgEnd As Integer
    Private intProgMode As Integer
    Public Shared Function CountChar(ByVal s As String, ByVal c As Char) As Integer
        ' Counts occurrences by comparing lengths before and after removing c, e.g. "1.2.3" with
        ' "." gives 5 - 3 = 2.
        Return s.Length - s.Replace(c.ToString(), "").Length                            '文字数の調査　ケタ数調べ
    End Function

	Private Const dblDefTimDiv As Double = 100.0                                                    '時間初期値

	Private Sub frmProgView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		Me.Size = My.Settings.frmProgSize
		Me.Location = My.Settings.frmProgLocation                                        '位置と大きさの再現
		LblCurrMax.BackColor = System.Drawing.Color.Transparent
		' A transparent label only shows its container through it, so each scale label is
		' reparented onto Panel2 before the panel itself is made transparent.
		LblCurrMax.Parent = Panel2
		LblCurrMiddle.BackColor = System.Drawing.Color.Transparent
		LblCurrMiddle.Parent = Panel2
		LblCurrMin.BackColor = System.Drawing.Color.Transparent
		LblCurrMin.Parent = Panel2
		LblVoltMax.BackColor = System.Drawing.Color.Transparent
		LblVoltMax.Parent = Panel2
		LblVoltMiddle.BackColor = System.Drawing.Color.Transparent
		LblVoltMiddle.Parent = Panel2
		LblVoltMin.BackColor = System.Drawing.Color.Transparent
		LblVoltMin.Parent = Panel2
		Panel2.BackColor = System.Drawing.Color.Transparent
		LblVolt.BackColor = System.Drawing.Color.Transparent
		LblVolt.Parent = Panel2
		LblCurr.BackColor = System.Drawing.Color.Transparent
		LblCurr.Parent = Panel2

		' Copies every slot, not just the live rows, so Set_Interval and Draw_Graph read
		' consistent arrays from the start.
		For i As Integer = 0 To frmMain.PRG_ROW_MAX
			Me.arrayDGAmp(i) = frmControl.arrayDGAmp(i)
			Me.arrayDGVolt(i) = frmControl.arrayDGVolt(i)
			Me.arrayDGTime(i) = frmControl.arrayDGTime(i)
			Me.arrayDGMode(i) = frmControl.arrayDGMode(i)
		Next i
        intProgEnd = frmControl.intProgEnd
        intProgMode = frmControl.ProgMode


		' Initial view width of 1000 time units, kept when there are no rows and replaced by
		' Set_Interval otherwise.
		ChartProgView.ChartAreas(0).AxisX.ScaleView.Size = 1000
		ColorDialog1.FullOpen = True
		If intProgEnd = -1 Then
			NothingProg()                                                                           '例外処理
			Call Chart_Initialize()
		Else
			Set_Interval()
			Call Chart_Initialize()
			Me.txtMaxVolt.Text = Format(dblMaxVolt, strFormat)                                          '最大値の設定
			Me.txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
			Call Draw_Graph()
		End If
	End Sub
    Private Sub frmProgView_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown                                         'shownイベントで起動
        ' ProgShowWav holds 0, 1 or 2, written by the three waveform menu handlers below; runs
        ' after Load so the series and labels it toggles already exist.
        Select Case CInt(My.Settings.Item("ProgShowWav"))
            Case 0
                Call Show_VoltWav()
            Case 1
                Call Show_CurrWav()
            Case 2
                Call Show_Volt_CurrWav()
        End Select
    End Sub
    Private Sub frmProgView_closed() Handles MyBase.FormClosed
        frmMain.chkProgview.CheckState = CheckState.Unchecked
        frmMain.chkProgview.Checked = False
        ' A minimized form reports a placeholder location and shrunken size, so nothing is stored;
        ' this also skips the Save call for any colour changes made in this session.
        If Me.WindowState = FormWindowState.Minimized Then
            Exit Sub
        End If
        My.Settings.Item("frmProgLocation") = Me.Location
        My.Settings.Item("frmProgSize") = Me.Size
        My.Settings.Save()
    End Sub
	Private Sub Chart_Initialize()
		' The add order fixes the indexes used elsewhere: 0 highlight area, 1 voltage, 2 current.
		ChartProgView.Series.Clear()
		ChartProgView.Series.Add(seriesArea)
		ChartProgView.Series.Add(seriesVolt)
		ChartProgView.Series.Add(seriesCurr)
		' Only the current series goes on the secondary (right) axis; the area series stays on the
		' primary axis along with voltage.
		ChartProgView.Series(2).YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
		seriesVolt.ChartType = DataVisualization.Charting.SeriesChartType.FastLine   '"FastLine"）
		seriesCurr.ChartType = DataVisualization.Charting.SeriesChartType.FastLine   '"FastLine"）
		seriesArea.ChartType = DataVisualization.Charting.SeriesChartType.Area 'Area
		seriesVolt.BorderWidth = 1
		seriesCurr.BorderWidth = 1
		seriesArea.BorderWidth = 1
		Call Color_Set()
		' Hides the highlight area from the legend.
		ChartProgView.Series(0).IsVisibleInLegend = False

	End Sub
    Public Sub Color_Set()
        Me.BackColor = CType(My.Settings("ProgFrmCol"), System.Drawing.Color)
        ChartProgView.BackColor = CType(My.Settings("ProgFrmCol"), System.Drawing.Color) 'デフォルトの色'"PowderBlue"
		ChartProgView.Series(1).Color = CType(My.Settings("ProgVoltCol"), System.Drawing.Color)              'デフォルトの色'"#994e00"
		ChartProgView.Series(2).Color = CType(My.Settings("ProgCurrCol"), System.Drawing.Color)      'デフォルトの色'"#994e00"
		' Alpha 50 keeps the highlight band see-through, so the lines over it stay visible.
		ChartProgView.Series(0).Color = Color.FromArgb(50, Color.Red)                                '半分透明でレッド
		ChartProgView.ChartAreas(0).BackColor = CType(My.Settings("ProgBackCol"), System.Drawing.Color)
		ChartProgView.ChartAreas(0).AxisX.MinorGrid.LineColor = (CType(My.Settings("ProgGridCol"), System.Drawing.Color))
		ChartProgView.ChartAreas(0).AxisY.MinorGrid.LineColor = (CType(My.Settings("ProgGridCol"), System.Drawing.Color))
		ChartProgView.ChartAreas(0).AxisY2.MinorGrid.LineColor = (CType(My.Settings("ProgGridCol"), System.Drawing.Color))

		LblVolt.ForeColor = CType(My.Settings("ProgVoltCol"), System.Drawing.Color)
		LblVoltMax.ForeColor = CType(My.Settings("ProgVoltCol"), System.Drawing.Color)
		LblVoltMiddle.ForeColor = CType(My.Settings("ProgVoltCol"), System.Drawing.Color)
		LblVoltMin.ForeColor = CType(My.Settings("ProgVoltCol"), System.Drawing.Color)
		LblCurr.ForeColor = CType(My.Settings("ProgCurrCol"), System.Drawing.Color)
		LblCurrMax.ForeColor = CType(My.Settings("ProgCurrCol"), System.Drawing.Color)
		LblCurrMiddle.ForeColor = CType(My.Settings("ProgCurrCol"), System.Drawing.Color)
		LblCurrMin.ForeColor = CType(My.Settings("ProgCurrCol"), System.Drawing.Color)
    End Sub
	Public Sub Draw_Graph()
		' Re-reads the row count and mode from frmControl, so a redraw reflects edits made since
		' Load; points are appended to whatever the series already hold, and Clear_All_Plot is
		' what empties them.
		intProgEnd = frmControl.intProgEnd
        intProgMode = frmControl.ProgMode
		Dim setusu As Integer = 1       '点のかず設定

		' Suspending updates stops the chart redrawing for every AddXY during what can be a very
		' large loop.
		seriesCurr.Points.SuspendUpdates()
		seriesVolt.Points.SuspendUpdates()

		For i As Integer = 0 To intProgEnd
            Me.arrayDGAmp(i) = frmControl.arrayDGAmp(i)
            Me.arrayDGVolt(i) = frmControl.arrayDGVolt(i)
            Me.arrayDGTime(i) = frmControl.arrayDGTime(i)
            Me.arrayDGMode(i) = frmControl.arrayDGMode(i)
		Next

		' Thins very long programs: 1,000,000 or more rows plots every 100th row, 100,000 or more
		' every 10th, otherwise every row.
		If intProgEnd >= 1000000 Then
				setusu = 100
		ElseIf intProgEnd >= 100000 Then
				setusu = 10
		End If


		If arrayDGMode(0) = 2 Then      'モード２(Off)だった場合
			arrayDGVolt(0) = 0.0
			arrayDGAmp(0) = 0.0
		End If

		' Adds the starting point at time 0. A mode 1 first row has the leading quantity (voltage
		' here, current in the other mode) start from the live value in pspCtrl rather than from
		' the table.
		If intProgMode = 0 Then         '時間優先なら
			seriesCurr.Points.AddXY(0, arrayDGAmp(0))

			If arrayDGMode(0) <> 1 Then
				seriesVolt.Points.AddXY(0, arrayDGVolt(0))
			Else
                seriesVolt.Points.AddXY(0, frmControl.pspCtrl.dblVolt)
			End If
		Else                 '電圧優先なら
			seriesVolt.Points.AddXY(0, arrayDGVolt(0))

			If arrayDGMode(0) <> 1 Then
				seriesCurr.Points.AddXY(0, arrayDGAmp(0))
			Else
                seriesCurr.Points.AddXY(0, frmControl.pspCtrl.dblCurr)
			End If
		End If

		' Each row is plotted at its end time, so a row's level is drawn across the span before
		' its time stamp.
		For intRow As Integer = 0 To intProgEnd Step setusu
			If arrayDGMode(intRow) = 2.0 Then
				seriesVolt.Points.AddXY(arrayDGTime(intRow), 0)
				seriesCurr.Points.AddXY(arrayDGTime(intRow), 0)
			Else
				seriesVolt.Points.AddXY(arrayDGTime(intRow), arrayDGVolt(intRow))

				seriesCurr.Points.AddXY(arrayDGTime(intRow), arrayDGAmp(intRow))
			End If

			' Runs when another sampled row follows. It adds points at this row's time carrying
			' the next row's values, which draws a vertical step. Example with rows (t=1, V=5) and
			' (t=2, V=10) in mode 0: points (1,5), (1,10), (2,10), a step at t=1. When the next
			' row is mode 1, voltage gets no step point and its line joins (1,5) straight to
			' (2,10), a ramp.
			If intRow <> intProgEnd AndAlso intRow + setusu <= intProgEnd Then
				If intProgMode = 0 Then         '時間優先なら
					If arrayDGMode(intRow + setusu) = 1.0 Then
						seriesVolt.Points.AddXY(arrayDGTime(intRow), arrayDGVolt(intRow))
					End If
					If Not arrayDGMode(intRow + setusu) = 2.0 Then
						seriesCurr.Points.AddXY(arrayDGTime(intRow), arrayDGAmp(intRow + setusu))
					End If
				Else                 '電圧優先なら
					If arrayDGMode(intRow + setusu) = 1.0 Then
						seriesCurr.Points.AddXY(arrayDGTime(intRow), arrayDGAmp(intRow))
					End If
					If Not arrayDGMode(intRow + setusu) = 2.0 Then
						seriesVolt.Points.AddXY(arrayDGTime(intRow), arrayDGVolt(intRow + setusu))
					End If
				End If

				' Mode 2 rows drop both lines to zero at the step; mode 1 rows are left to ramp.
				If arrayDGMode(intRow + setusu) <> 1 Then
					If arrayDGMode(intRow + setusu) = 2 Then
						seriesVolt.Points.AddXY(arrayDGTime(intRow), 0)
						seriesCurr.Points.AddXY(arrayDGTime(intRow), 0)
					Else
						seriesVolt.Points.AddXY(arrayDGTime(intRow), arrayDGVolt(intRow + setusu))
						seriesCurr.Points.AddXY(arrayDGTime(intRow), arrayDGAmp(intRow + setusu))
					End If
				End If
			Else
				' Last sampled row: repeats its own values so the line ends at its time. With
				' thinning, the last sampled row can come before intProgEnd.
				If intProgMode = 0 Then         '時間優先なら
					seriesCurr.Points.AddXY(arrayDGTime(intRow), arrayDGAmp(intRow))
					If Not arrayDGMode(intRow) = 1 Then
						seriesVolt.Points.AddXY(arrayDGTime(intRow), arrayDGVolt(intRow))
					End If
				Else                 '電圧優先なら
					seriesVolt.Points.AddXY(arrayDGTime(intRow), arrayDGVolt(intRow))
					If Not arrayDGMode(intRow) = 1 Then
						seriesCurr.Points.AddXY(arrayDGTime(intRow), arrayDGAmp(intRow))
					End If
				End If
			End If
		Next

		' Resuming updates lets the chart draw all the added points in one pass.
		seriesCurr.Points.ResumeUpdates()
		seriesVolt.Points.ResumeUpdates()
	End Sub
	Public Sub Set_Interval()
		Dim strCurr As String
		Dim strVolt As String
		Dim i As Integer
		Dim maxcurr As Double
		Dim maxvolt As Double

		Dim dblRatioTime As Double = 1

		With ChartProgView.ChartAreas(0).AxisX.ScaleView
			' X runs from the chart default up to the last row's time. The view width is that time
			' rounded up, e.g. 37.2 gives 38, and one tenth of it (3.8) becomes the grid, label
			' and text-box division.
			ChartProgView.ChartAreas(0).AxisX.Maximum = arrayDGTime(intProgEnd)
			dblRatioTime = arrayDGTime(intProgEnd)

			dblRatioTime = Math.Ceiling(dblRatioTime)
			.SmallScrollSize = 1.0
			.Position = 0.0                                '一番左にもっていく
			.Size = dblRatioTime                            'スケールの目盛り
		End With
		txtsecDiv.Text = Format(dblRatioTime / 10, "0.0")

		ChartProgView.ChartAreas(0).AxisX.MinorGrid.Interval = (dblRatioTime / 10)
		ChartProgView.ChartAreas(0).AxisX.Interval = (dblRatioTime / 10)
		ChartProgView.ChartAreas(0).AxisX.LabelStyle.Interval = (dblRatioTime / 10)

		maxvolt = 0.0
		maxcurr = 0.0
		' Starting at 0 means the maxima are never negative.
		For i = 0 To intProgEnd
			maxvolt = Math.Max(maxvolt, arrayDGVolt(i))                    'データ比較して最大最小を
			maxcurr = Math.Max(maxcurr, arrayDGAmp(i))
		Next

		' Turns the peak into a power of ten with as many zeros as the peak has integer digits.
		' "0.00" gives three characters after the integer part, so the length minus 3 is the digit
		' count. Examples: 5.3 gives "5.30", 1 zero, axis 10; 37.25 gives "37.25", axis 100; 100
		' gives "100.00", axis 1000. A peak of 0 gives 10.
		strVolt = Format(maxvolt, "0.00")        'maxVOLT　を3桁にする
		i = strVolt.Length - 3          'ケタ数調べ
		If i = 0 Then
			strVolt = "10"                      'インクリメントしたときに0が連続してしまう
		Else
			strVolt = "1"
			For j As Integer = 1 To i
				strVolt = strVolt & "0"          'ケタあわせ
			Next
		End If
        ' The axis maximum is stored before Change_VoltScl, which reads dblMaxVolt.
        dblMaxVolt = Double.Parse(strVolt) '適度の数字　この後上下に1足す
        txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
		Call Change_VoltScl()
		strCurr = Format(maxcurr, "0.00")   'MAXURRを3桁にする
		i = strCurr.Length - 3
		If i = 0 Then
			strCurr = "10"
		Else
			strCurr = "1"
			For j As Integer = 1 To i
				strCurr = strCurr & "0"
			Next
		End If
		dblMaxCurr = Double.Parse(strCurr)                                  '適度の数字　この後上下に1足す
        txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
        Call Change_CurrScl()

	End Sub
    '１秒間の時間スケール入力
    Private Sub txtSecDiv_KeyPress(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtsecDiv.KeyPress
        ' Character code 13 (&HD) is Enter, which confirms the typed value.
        Dim numeric As Short = Asc(eventArgs.KeyChar)

        ' Only digits, backspace, "." and "-" are let through; Enter is also marked handled, so it
        ' is not inserted, but the check below still runs.
        If (eventArgs.KeyChar < "0"c Or eventArgs.KeyChar > "9"c) And eventArgs.KeyChar <> vbBack And eventArgs.KeyChar <> "." And eventArgs.KeyChar <> "-" Then
            eventArgs.Handled = True
        End If

        If numeric = &HDS Then   '値確定
            Dim pointCnt As Integer = CountChar(Me.txtsecDiv.Text, "."c)                            '半角ドットをカウントする
            ' Accepts text with at most one dot that parses to a number of 0 or more, so a lone
            ' "-" or a negative value falls to the Else branch.
            If pointCnt <= 1 And (Me.txtsecDiv.Text <> "") And (Me.txtsecDiv.Text <> ".") And IsNumeric(Me.txtsecDiv.Text) AndAlso CDbl(Me.txtsecDiv.Text) >= 0 Then
                Dim dblRevSecDiv As Double

                If Me.txtsecDiv.Text = "0" Then
                    Me.txtsecDiv.Text = 0.1
                End If
                ' Values above 99999 are clamped to 99999; the text is then reformatted and
                ' re-read so the axis uses the rounded one-decimal value.
                If CDbl(Me.txtsecDiv.Text) > 99999 Then
                    dblRevSecDiv = 99999
                Else
                    dblRevSecDiv = CDbl(Me.txtsecDiv.Text)
                End If

                Me.txtsecDiv.Text = Format(dblRevSecDiv, strFormat)                              '値の修正
                dblRevSecDiv = CDbl(Me.txtsecDiv.Text)
                With Me.ChartProgView.ChartAreas(0).AxisX
                    ' The view always shows ten divisions, e.g. 2.5 per division gives a view 25
                    ' wide with a major line every 25 and minor lines, ticks and labels every 2.5;
                    ' the view scrolls back to time 0.
                    .ScaleView.Size = dblRevSecDiv * 10                     '１目盛の時間幅設定
                    .MinorGrid.Interval = (dblRevSecDiv)        '軸補助目盛り個数
                    .MajorGrid.Interval = (dblRevSecDiv * 10)        '軸主目盛り個数
                    .Interval = (dblRevSecDiv)                                '軸メモリ
                    .LabelStyle.Interval = (dblRevSecDiv)                  '軸ラベルのメモリ
                    .ScaleView.Position = 0
                End With
                Me.txtsecDiv.Text = Format(dblRevSecDiv, strFormat)
            Else
                ' MinorGrid.Interval holds the last accepted division, so invalid input reverts to
                ' it.
                Me.txtsecDiv.Text = Format(Me.ChartProgView.ChartAreas(0).AxisX.MinorGrid.Interval, strFormat)
            End If
        End If
    End Sub
    Private Sub txtSecDiv_LostFocus() Handles txtsecDiv.LostFocus
        ' Leaving the box discards text not confirmed with Enter.
        Me.txtsecDiv.Text = Format(Me.ChartProgView.ChartAreas(0).AxisX.MinorGrid.Interval, strFormat)
    End Sub
    '電圧入力
    Private Sub txtMaxVolt_KeyPress(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxVolt.KeyPress
        Dim numeric As Short = Asc(eventArgs.KeyChar)

        '数字キーとバックスペースキー以外は無効。
        If (eventArgs.KeyChar < "0"c Or _
        eventArgs.KeyChar > "9"c) And _
        eventArgs.KeyChar <> vbBack And _
        eventArgs.KeyChar <> "." Then
            eventArgs.Handled = True
        End If

        'ENTERキー入力時
        If numeric = &HDS Then   '値確定
            Dim pointCnt As Integer = CountChar(Me.txtMaxVolt.Text, "."c)                            '半角ドットをカウントする
            If pointCnt <= 1 And (Me.txtMaxVolt.Text <> "") And (Me.txtMaxVolt.Text <> ".") Then
                ' Values above 9999 are clamped to 9999. Zero becomes 0.1 so the maximum stays
                ' above the minimum of 0 and the range-based grid intervals stay non-zero.
                If 9999 >= CDbl(Me.txtMaxVolt.Text) Then
                    If CDbl(Me.txtMaxVolt.Text) = 0 Then
                        Me.txtMaxVolt.Text = 0.1
                    End If
                    dblMaxVolt = CDbl(Me.txtMaxVolt.Text)
                    Me.txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
                Else
                    dblMaxVolt = 9999
                    Me.txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
                End If

                Change_VoltScl()
            Else
                Me.txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
            End If
        End If
    End Sub
	Private Sub txtMaxVolt_LostFocus() Handles txtMaxVolt.LostFocus
		' Restores the last confirmed maximum, dropping unconfirmed text.
		Me.txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
	End Sub
    '電流入力
    Private Sub txtMaxCurr_KeyPress(ByVal sender As Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxCurr.KeyPress
        Dim numeric As Short = Asc(eventArgs.KeyChar)

        '数字キーとバックスペースキー以外は無効。
        If (eventArgs.KeyChar < "0"c Or _
        eventArgs.KeyChar > "9"c) And _
        eventArgs.KeyChar <> vbBack And _
        eventArgs.KeyChar <> "." Then
            eventArgs.Handled = True
        End If

        'ENTERキー入力時
        If numeric = &HDS Then   '値確定
            Dim pointCnt As Integer = CountChar(Me.txtMaxCurr.Text, "."c)                            '半角ドットをカウントする
            If pointCnt <= 1 And (Me.txtMaxCurr.Text <> "") And (Me.txtMaxCurr.Text <> ".") Then
                ' Same clamp as for voltage: at most 9999, and 0 becomes 0.1.
                If 9999 >= CDbl(Me.txtMaxCurr.Text) Then
                    If CDbl(Me.txtMaxCurr.Text) = 0 Then
                        Me.txtMaxCurr.Text = 0.1
                    End If
                    dblMaxCurr = CDbl(Me.txtMaxCurr.Text)
                    Me.txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
                Else
                    dblMaxCurr = 9999
                    Me.txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
                End If

                Change_CurrScl()
            Else
                Me.txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
            End If
        End If
    End Sub
	Private Sub txtMaxCurr_LostFocus() Handles txtMaxCurr.LostFocus
		' Restores the last confirmed current maximum.
		Me.txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
	End Sub
    '電圧スケール表示
    Private Sub Change_VoltScl()
        ' The range is split into four minor divisions and two labelled ones, e.g. 0 to 100 gives
        ' minor lines every 25, ticks every 50 and a middle label of 50. The side labels are
        ' updated to match.
        With ChartProgView.ChartAreas(0).AxisY                                       '左の目盛
            .Maximum = dblMaxVolt                                              '左の目盛最大表示
            LblVoltMax.Text = CStr(dblMaxVolt)
            .Minimum = dblMinVolt                                      '左の目盛最小表示
            LblVoltMin.Text = CStr(dblMinVolt)
            .MinorGrid.Interval = ((dblMaxVolt - dblMinVolt) / 4)           '軸の目盛り1目盛の幅
            .MajorGrid.Interval = dblMaxCurr                                          '軸の目盛り1目盛の幅
            .Interval = ((dblMaxVolt - dblMinVolt) / 2)                                 '軸メモリ
            LblVoltMiddle.Text = CStr((dblMaxVolt - dblMinVolt) / 2 + dblMinVolt)
        End With
        ' A major interval equal to the full scale draws horizontal major lines only at 0 and the
        ' top.
        ChartProgView.ChartAreas(0).AxisY.MajorGrid.Interval = dblMaxVolt             '水平線
        ' A vertical major line falls only at each full view width.
        ChartProgView.ChartAreas(0).AxisX.MajorGrid.Interval = ChartProgView.ChartAreas(0).AxisX.ScaleView.Size                '垂直線

    End Sub
    '電流のスケール表示
    Private Sub Change_CurrScl()
        ' Same layout as the voltage scale, applied to the right-hand axis that carries the
        ' current series.
        With ChartProgView.ChartAreas(0).AxisY2                                     '右の目盛
            .Maximum = dblMaxCurr                                        '右の目盛最大表示
            LblCurrMax.Text = CStr(dblMaxCurr)
            .Minimum = dblMinCurr                                        '右の目盛最小表示
            LblCurrMin.Text = CStr(dblMinCurr)
            .MinorGrid.Interval = ((dblMaxCurr - dblMinCurr) / 4)           '軸の目盛り1目盛の幅
            .MajorGrid.Interval = dblMaxCurr                                          '軸の目盛り1目盛の幅
            .Interval = ((dblMaxCurr - dblMinCurr) / 2)                                 '軸メモリ
            LblCurrMiddle.Text = CStr((dblMaxCurr - dblMinCurr) / 2 + dblMinCurr)
        End With
        ChartProgView.ChartAreas(0).AxisY2.MajorGrid.Interval = dblMaxCurr             '水平線
    End Sub

    Public Sub BackColor_Chenge()
        Dim intSelectRow As Integer                                                 'データグリット列先頭番号の入力
        ' Highlights the selected row's time span, from the previous row's end time (or 0 for row
        ' 0) to its own end time. It reads frmControl's arrays directly, not this form's copies.
        ' Points accumulate until Clear_Plot empties the area series.
        intSelectRow = frmControl.SelectRow
        If intSelectRow <= frmControl.intProgEnd Then
            If intSelectRow = 0 Then
                ' A height of 9999 matches the largest accepted axis maximum, so the band spans
                ' the full plotted height.
                seriesArea.Points.AddXY(0, 9999)
                seriesArea.Points.AddXY(frmControl.arrayDGTime(intSelectRow), 9999)
                ChartProgView.Series(0).Points.AddXY(0, Double.NaN)
            Else
                seriesArea.Points.AddXY(frmControl.arrayDGTime(intSelectRow - 1), 9999)
                seriesArea.Points.AddXY(frmControl.arrayDGTime(intSelectRow), 9999)      'データグリットの状態が変更されたとき、背景色変更する。
                ChartProgView.Series(0).Points.AddXY(0, Double.NaN)
            End If

        End If
    End Sub
	Public Sub Clear_Plot()
        seriesArea.Points.Clear()
	End Sub
	Public Sub Clear_All_Plot()
		' The old series are disposed and replaced, then Chart_Initialize re-adds them in index
		' order and reapplies the saved colours.
		seriesVolt.Dispose()
		seriesCurr.Dispose()
		seriesArea.Dispose()
		seriesVolt = New System.Windows.Forms.DataVisualization.Charting.Series("電圧")
		seriesCurr = New System.Windows.Forms.DataVisualization.Charting.Series("電流")
		seriesArea = New System.Windows.Forms.DataVisualization.Charting.Series("背景色")
        Call Chart_Initialize()
		seriesVolt.Points.Clear()
		seriesCurr.Points.Clear()
		' With no rows, a single origin point per line keeps the chart showing an empty 1000-wide
		' view.
		If frmControl.intProgEnd = -1 Then
			ChartProgView.ChartAreas(0).AxisX.MajorGrid.Interval = 1000
			ChartProgView.ChartAreas(0).AxisX.ScaleView.Size = 1000
			seriesVolt.Points.AddXY(0, 0)
			seriesCurr.Points.AddXY(0, 0)
		End If
	End Sub

	Public Sub Change_Plot()
		' Only when the first grid row's third column reads "スイープ" is the time-0 point of the
		' leading series replaced with the live pspCtrl value, matching how Draw_Graph starts a
		' mode 1 first row. intProgMode is the value stored by the last Load or Draw_Graph.
		If frmControl.DataGridCol3(0) = "スイープ" Then
			If intProgMode = 0 Then         '時間優先なら
				seriesVolt.Points.RemoveAt(0)
                seriesVolt.Points.InsertY(0, frmControl.pspCtrl.dblVolt)
			Else                 '電圧優先なら
				seriesCurr.Points.RemoveAt(0)
                seriesCurr.Points.InsertY(0, frmControl.pspCtrl.dblCurr)
			End If
		End If
	End Sub
	Public Sub NothingProg()
		' Restores the 0 to 100 voltage and current scales before the scale routines read them.
		dblMaxVolt = 100                                          '最大値の設定
		dblMinVolt = 0
		dblMaxCurr = 100
		dblMinCurr = 0
		ChartProgView.ChartAreas(0).AxisX.ScaleView.Size = 1000
		Call Change_VoltScl()
		Call Change_CurrScl()
		' The axis maximum is 100 while the view width is 1000, with divisions every dblDefTimDiv.
		ChartProgView.ChartAreas(0).AxisX.Maximum = 100
		ChartProgView.ChartAreas(0).AxisX.MinorGrid.Interval = dblDefTimDiv
        ChartProgView.ChartAreas(0).AxisX.Interval = dblDefTimDiv
		ChartProgView.ChartAreas(0).AxisX.LabelStyle.Interval = dblDefTimDiv

		ChartProgView.ChartAreas(0).AxisX.ScaleView.Position = 0                                '一番左にもっていく

		seriesVolt.Points.AddXY(0, 0)
		seriesCurr.Points.AddXY(0, 0)

		txtsecDiv.Text = Format(dblDefTimDiv, strFormat)
		txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
		txtMaxCurr.Text = Format(dblMaxCurr, strFormat)
	End Sub

	Private Sub MenuScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
		Call Show_VoltWav()
        ' The chosen view is written to settings, where the Shown handler reads it on the next
        ' open.
        My.Settings.Item("ProgShowWav") = 0
	End Sub
	Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Call Show_CurrWav()
        My.Settings.Item("ProgShowWav") = 1
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Call Show_Volt_CurrWav()
        My.Settings.Item("ProgShowWav") = 2
    End Sub
    Public Sub Show_VoltWav()
        ' The Indeterminate check state marks the active view among the three menu items, so
        ' choosing the active one does nothing.
        If ToolStripMenuItem1.CheckState = CheckState.Indeterminate Then Exit Sub '現在表示中なら何もしない
        ToolStripMenuItem8.CheckState = CheckState.Unchecked
        ToolStripMenuItem9.CheckState = CheckState.Unchecked
        ToolStripMenuItem1.CheckState = CheckState.Indeterminate
        ' Voltage is turned on only if hidden, and current is then turned off. The two calls shift
        ' the chart width in opposite directions, so the net layout change balances.
        If seriesVolt.Enabled = False Then
            Call Voltage_Wave_True
        End If
        Call Current_Wave_false
    End Sub
    Public Sub Show_CurrWav()
        If ToolStripMenuItem8.CheckState = CheckState.Indeterminate Then Exit Sub '表示中なら何もしない
        ToolStripMenuItem9.CheckState = CheckState.Unchecked
        ToolStripMenuItem1.CheckState = CheckState.Unchecked
        ToolStripMenuItem8.CheckState = CheckState.Indeterminate
        If seriesCurr.Enabled = False Then
            Call Current_Wave_True()
        End If
        Call Voltage_Wave_false
    End Sub
    Public Sub Show_Volt_CurrWav()
        If ToolStripMenuItem9.CheckState = CheckState.Indeterminate Then Exit Sub '両方表示中だったら何もしない
        ' From voltage-only, current is turned back on. In any other case the current-only view is
        ' assumed and voltage is turned back on.
        If ToolStripMenuItem1.CheckState = CheckState.Indeterminate Then
            ToolStripMenuItem1.CheckState = CheckState.Unchecked
            ToolStripMenuItem9.CheckState = CheckState.Indeterminate
            Call Current_Wave_True()
        Else
            ToolStripMenuItem8.CheckState = CheckState.Unchecked
            ToolStripMenuItem9.CheckState = CheckState.Indeterminate
            Call Voltage_Wave_True()
        End If
    End Sub
	Private Sub Voltage_Wave_True()
		seriesVolt.Enabled = True
		' Panel2 is 73 wide for two label columns or 37 for one. The chart shrinks or grows by 37
		' to match, and sits 3 pixels right of the panel.
		Panel2.Size = New Size(73, Panel2.Size.Height)
		ChartProgView.Size = New Size(ChartProgView.Size.Width - 37, ChartProgView.Size.Height)
		ChartProgView.Location = New System.Drawing.Point(Panel2.Size.Width + 3, 0)
		' Current labels go back to x=36, the second column, leaving the first column to the
		' voltage labels.
		LblCurr.Location = New System.Drawing.Point(36, LblVolt.Location.Y)
		LblCurrMax.Location = New System.Drawing.Point(36, LblVoltMax.Location.Y)
		LblCurrMiddle.Location = New System.Drawing.Point(36, LblVoltMiddle.Location.Y)
		LblCurrMin.Location = New System.Drawing.Point(36, LblVoltMin.Location.Y)

		LblVolt.Visible = True
		LblVoltMax.Visible = True
		LblVoltMiddle.Visible = True
		LblVoltMin.Visible = True

	End Sub
	Private Sub Voltage_Wave_false()
		seriesVolt.Enabled = False
		Panel2.Size = New Size(37, Panel2.Size.Height)
		ChartProgView.Size = New Size(ChartProgView.Size.Width + 37, ChartProgView.Size.Height)
		ChartProgView.Location = New System.Drawing.Point(Panel2.Size.Width + 3, 0)
		' With voltage hidden, the current labels take the voltage labels' first-column positions.
		LblCurr.Location = LblVolt.Location
		LblCurrMax.Location = LblVoltMax.Location
		LblCurrMiddle.Location = LblVoltMiddle.Location
		LblCurrMin.Location = LblVoltMin.Location

		LblVolt.Visible = False
		LblVoltMax.Visible = False
		LblVoltMiddle.Visible = False
		LblVoltMin.Visible = False

	End Sub
	Private Sub Current_Wave_True()
		seriesCurr.Enabled = True
		LblCurr.Visible = True
		LblCurrMax.Visible = True
		LblCurrMiddle.Visible = True
		LblCurrMin.Visible = True
		' Current labels are not moved here; Voltage_Wave_True and Voltage_Wave_false decide their
		' column.
		Panel2.Size = New Size(73, Panel2.Size.Height)
		ChartProgView.Size = New Size(ChartProgView.Size.Width - 37, ChartProgView.Size.Height)
		ChartProgView.Location = New System.Drawing.Point(Panel2.Size.Width + 3, 0)
	End Sub
	Private Sub Current_Wave_false()
		seriesCurr.Enabled = False
		LblCurr.Visible = False
		LblCurrMax.Visible = False
		LblCurrMiddle.Visible = False
		LblCurrMin.Visible = False
		Panel2.Size = New Size(37, Panel2.Size.Height)
		ChartProgView.Size = New Size(ChartProgView.Size.Width + 37, ChartProgView.Size.Height)
		ChartProgView.Location = New System.Drawing.Point(Panel2.Size.Width + 3, 0)
	End Sub
    Private Sub ChartProgView_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles ChartProgView.GetToolTipText
        ' Only data points get a tooltip, showing elapsed time rounded to one decimal plus the
        ' series name and Y value; the highlight area's points qualify too.
        If e.HitTestResult.ChartElementType = System.Windows.Forms.DataVisualization.Charting.ChartElementType.DataPoint Then
            Dim idx As Integer = e.HitTestResult.PointIndex
            Dim dp As System.Windows.Forms.DataVisualization.Charting.DataPoint = e.HitTestResult.Series.Points(idx)
            ToolTip1.SetToolTip(ChartProgView, String.Format("経過時間:{0},{1}:{2}", Math.Round(dp.XValue, 1), e.HitTestResult.Series.Name, dp.YValues(0)))
        End If
    End Sub

	Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
		ColorDialog1.Color = Me.BackColor
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' Each colour choice is stored in My.Settings at once, so Color_Set and the next Load
			' use it.
			My.Settings.Item("ProgFrmCol") = ColorDialog1.Color
			Me.BackColor = ColorDialog1.Color
			ChartProgView.BackColor = ColorDialog1.Color
		End If

	End Sub
	Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
		ColorDialog1.Color = ChartProgView.ChartAreas(0).BackColor
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			My.Settings.Item("ProgBackCol") = ColorDialog1.Color
			ChartProgView.ChartAreas(0).BackColor = ColorDialog1.Color
		End If
	End Sub
	Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
		ColorDialog1.Color = ChartProgView.ChartAreas(0).AxisX.MinorGrid.LineColor

		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			My.Settings.Item("ProgGridCol") = ColorDialog1.Color
			ChartProgView.ChartAreas(0).AxisX.MinorGrid.LineColor = ColorDialog1.Color
			ChartProgView.ChartAreas(0).AxisY.MinorGrid.LineColor = ColorDialog1.Color
			ChartProgView.ChartAreas(0).AxisY2.MinorGrid.LineColor = ColorDialog1.Color

		End If
	End Sub
	Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
		ColorDialog1.Color = ChartProgView.Series(1).Color
		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			My.Settings.Item("ProgVoltCol") = ColorDialog1.Color
			' Color_Set reapplies all colours, so the voltage labels follow the new series colour.
			Call Color_Set()
		End If

	End Sub
	Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
		ColorDialog1.Color = ChartProgView.Series(2).Color

		If ColorDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			My.Settings.Item("ProgCurrCol") = ColorDialog1.Color

			' Recolours the current series together with its labels.
			Call Color_Set()
		End If
	End Sub
End Class
