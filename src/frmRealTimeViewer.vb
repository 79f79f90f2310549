' Draws a scrolling real-time plot of voltage and current on one chart, with voltage on the
' primary Y axis and current on the secondary. Other code fills the public sample arrays, passes a
' time through SetMeasData and sets viewerReady. A worker thread started in the Shown handler
' waits on that event and hands ChartRealtime_Access to the UI thread, which puts five new samples
' at the front of each series and trims the oldest. Text boxes and the division combo box set the
' axis ranges and the window length intProtInt. Menu items choose which traces are visible and
' their colours, and store both in My.Settings. Load must build the chart area and series before
' anything else touches them.
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Public Class frmRealTimeViewer
    ''' <summary>
    ''' Added as Series(0) and seriesCurr as Series(1) after the series list is cleared, so
    ''' Color_Set and the colour menus can reach them by index. The name is also the prefix the
    ''' tooltip shows.
    ''' </summary>
    Private seriesVolt As New Series("電圧")
    Private seriesCurr As New Series("電流")
    ''' <summary>
    ''' Stored by SetMeasData and read on the next redraw to label the strip lines.
    ''' </summary>
    Private lngmeasTime As Long = 0
    ''' <summary>
    ''' Axis ranges. The key handlers keep each minimum below its maximum, with maxima capped at
    ''' 2000 and minima floored at -100.
    ''' </summary>
    Private dblMaxVolt As Double = 100, dblMinVolt As Double = 0
    Private dblMaxCurr As Double = 100, dblMinCurr As Double = 0
    Private strFormat As String = "0.0"
    Private sizeX As Integer = 780
    Private sizeY As Integer = 408
    Private dblLblPosiY As Double = 1
    Private dblLblPosiX As Double = 1
    ''' <summary>
    ''' Built in code and added to the chart in Load.
    ''' </summary>
    Private ChartArea1 As New DataVisualization.Charting.ChartArea
    ''' <summary>
    ''' The three strip lines are shared by both Y axes. They carry the time labels written on each
    ''' redraw.
    ''' </summary>
    Private StripLine1 As New StripLine
    Private StripLine2 As New StripLine
    Private StripLine3 As New StripLine
    ''' <summary>
    ''' Number of sample positions the window holds. The default 500 matches the combo index that
    ''' Div_Change selects. It sets the X maximum, the trim threshold and the label offsets.
    ''' </summary>
    Private intProtInt As Integer = 500
    ''' <summary>
    ''' Five elements, indexes 0 to 4. Index 4 is what a series is reseeded with after a division
    ''' change.
    ''' </summary>
    Public dblVoltProt(4) As Double
    Public dblCurrProt(4) As Double
    ''' <summary>
    ''' Read five at a time in ChartRealtime_Access on every redraw.
    ''' </summary>
    Public dblVoltProtCopy(4) As Double
    Public dblCurrProtCopy(4) As Double
    ''' <summary>
    ''' Reset to zero whenever the division changes.
    ''' </summary>
    Public intArraySetCnt As Integer
    ''' <summary>
    ''' Starts unsignaled. Setting it asks the worker thread for one redraw.
    ''' </summary>
    Public viewerReady As New ManualResetEvent(False)
    ''' <summary>
    ''' This instance is never started. The Shown handler stores and starts a new thread in its
    ''' place.
    ''' </summary>
    Private thRefreshRTViewer As New Thread(AddressOf RefreshRTViewer)
    Private Delegate Sub ChartRealtimeDelegate()

    ''' <summary>
    ''' Counts occurrences by removing them and comparing lengths. For example, "1.2.3" (5
    ''' characters) becomes "123" (3), giving 2. The key handlers use it to reject text with more
    ''' than one decimal point.
    ''' </summary>
    Public Shared Function CountChar(ByVal s As String, ByVal c As Char) As Integer
        Return s.Length - s.Replace(c.ToString, "").Length
    End Function

    Private Sub frmRealtimeViewer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' フォーム位置
        Size = My.Settings.frmRealSize
        Location = My.Settings.frmRealLocation
        '軸設定
        'ScaleＸとグリッド表示 
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Enabled = False
        ChartArea1.AxisX.LabelStyle.Interval = 2500
        ChartArea1.AxisX.LabelStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisY.MinorGrid.Enabled = True
        ChartArea1.AxisY2.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.Interval = 500
        ChartArea1.AxisX.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.MajorTickMark.Size = 0.0F    'メジャーグリッドの大きさ
        ' The X maximum and intervals set here are replaced when Div_Change selects the default
        ' division, which sets the maximum to intProtInt + 1.
        ChartArea1.AxisX.Maximum = 5000
        ChartArea1.AxisX.Minimum = 1
        ChartArea1.AxisX.ScrollBar.Enabled = False
        ChartArea1.AxisX.ScrollBar.IsPositionedInside = False
        ChartArea1.AxisX2.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot

        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Enabled = False
        ChartArea1.AxisY.LabelStyle.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' The Y and Y2 ranges and intervals set here are replaced by Change_VoltScl and
        ' Change_AmpScl, which Div_Change calls at the end of Load.
        ChartArea1.AxisY.MinorGrid.Interval = 12.5
        ChartArea1.AxisY.MinorGrid.IntervalOffset = 0
        ChartArea1.AxisY.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY.Maximum = 100
        ChartArea1.AxisY.Minimum = 1
        ChartArea1.AxisX.MajorGrid.Interval = 5000
        ChartArea1.AxisY.MajorGrid.Interval = 100
        ChartArea1.AxisY2.MajorGrid.Interval = 100
        ChartArea1.AxisY.MinorTickMark.TickMarkStyle = DataVisualization.Charting.TickMarkStyle.None

        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelStyle.Enabled = False
        ChartArea1.AxisY2.MinorGrid.LineDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY2.MajorTickMark.Enabled = False
        ChartArea1.AxisY2.Maximum = 80
        ChartArea1.AxisY2.TitleForeColor = Color.FromArgb(255, 128, 0)

        ChartArea1.BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea1.CursorY.AxisType = AxisType.Secondary
        ' With Auto off, the plot rectangle stays at fixed percentages and does not move as axes
        ' or the legend change.
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 95
        ChartArea1.InnerPlotPosition.Width = 100
        ChartArea1.InnerPlotPosition.X = 0
        ChartArea1.InnerPlotPosition.Y = 0
        ChartArea1.Position.Height = 93
        ChartArea1.Position.Width = 94
        ChartArea1.Position.X = 3
        ChartArea1.Position.Y = 5
        ChartArea1.Name = "ChartArea1"
        ChartRealtime.ChartAreas.Add(ChartArea1)
        ' 既存のデータ系列を全消去
        ChartRealtime.Series.Clear()
        ' 新しいデータ系列を登録
        ChartRealtime.Series.Add(seriesVolt)
        ChartRealtime.Series.Add(seriesCurr)
        ' Series(1) is seriesCurr, so current is scaled against AxisY2 and its own range.
        ChartRealtime.Series(1).YAxisType = AxisType.Secondary

        ' データ系列の線種、線幅、マーカーを設定
        seriesVolt.BorderWidth = 1
        ' FastLine keeps redraws cheap with thousands of points per series.
        seriesVolt.ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        seriesCurr.BorderWidth = 1
        seriesCurr.ChartType = DataVisualization.Charting.SeriesChartType.FastLine
        'ラベル
        LblCurrMax.BackColor = Color.Transparent
        ' Moving the labels onto Panel2 makes their transparent backgrounds show Panel2. Panel2 is
        ' transparent as well, so the form colour shows through.
        LblCurrMax.Parent = Panel2
        LblCurrMiddle.BackColor = Color.Transparent
        LblCurrMiddle.Parent = Panel2
        LblCurrMin.BackColor = Color.Transparent
        LblCurrMin.Parent = Panel2
        LblVoltMax.BackColor = Color.Transparent
        LblVoltMax.Parent = Panel2
        LblVoltMiddle.BackColor = Color.Transparent
        LblVoltMiddle.Parent = Panel2
        LblVoltMin.BackColor = Color.Transparent
        LblVoltMin.Parent = Panel2
        LblVolt.BackColor = Color.Transparent
        LblVolt.Parent = Panel2
        LblCurr.BackColor = Color.Transparent
        LblCurr.Parent = Panel2
        Panel1.BackColor = Color.WhiteSmoke

        Panel2.BackColor = Color.Transparent
        StripLine1.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        ' A very small width makes each strip draw as a line carrying its text.
        StripLine1.StripWidth = 0.001
        StripLine1.StripWidthType = DateTimeIntervalType.Seconds
        StripLine1.Text = ""
        ' The later assignment wins, so the width is measured in axis values.
        StripLine1.StripWidthType = DateTimeIntervalType.Number
        StripLine2.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        StripLine2.StripWidth = 0.001
        StripLine2.StripWidthType = DateTimeIntervalType.Seconds
        StripLine2.Text = ""
        StripLine2.TextAlignment = StringAlignment.Center
        StripLine2.StripWidthType = DateTimeIntervalType.Number

        StripLine3.Font = New Font("Meiryo UI", 9, FontStyle.Regular, GraphicsUnit.Point, 0)
        StripLine3.StripWidth = 0.001
        StripLine3.StripWidthType = DateTimeIntervalType.Seconds
        StripLine3.Text = ""
        StripLine3.TextAlignment = StringAlignment.Near
        StripLine3.StripWidthType = DateTimeIntervalType.Number

        ' The same three objects go into both axes' collections, so one text or offset change
        ' affects both.
        ChartArea1.AxisY.StripLines.Add(StripLine1)
        ChartArea1.AxisY.StripLines.Add(StripLine2)
        ChartArea1.AxisY.StripLines.Add(StripLine3)
        ChartArea1.AxisY2.StripLines.Add(StripLine1)
        ChartArea1.AxisY2.StripLines.Add(StripLine2)
        ChartArea1.AxisY2.StripLines.Add(StripLine3)

        '色設定
        Color_Set()
        '時間軸変更
        Div_Change()

        'スケール
        ChartRealtime.Legends("Legend1").DockedToChartArea = "ChartArea1"
        ' Places the legend at the top of the chart area, outside the plot and right-aligned.
        ChartRealtime.Legends("Legend1").IsDockedInsideChartArea = False
        ChartRealtime.Legends("Legend1").Alignment = StringAlignment.Far
        ChartRealtime.Legends("Legend1").Docking = DataVisualization.Charting.Docking.Top
        ChartRealtime.Legends("Legend1").BackColor = Color.Transparent

        ' Each redraw inserts new points at index 0. Reversing X puts the low positions, and so
        ' the newest samples, on the right.
        ChartRealtime.ChartAreas(0).AxisX.IsReversed = True   ' x座標逆転
    End Sub

    ''' <summary>
    ''' Applies the saved trace choice first, because each Show_ method resizes relative to the
    ''' current layout. The thread starts only now, when the form's handle exists for BeginInvoke.
    ''' </summary>
    Private Sub frmRealView_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown
        Select Case CInt(My.Settings.Item("RealShowWav"))
            Case 0
                Show_VoltWav()
            Case 1
                Show_CurrWav()
            Case 2
                Show_Volt_CurrWav()
            Case Else
                'do nothing
        End Select

        'スレッド作成・実施
        thRefreshRTViewer = New Thread(AddressOf RefreshRTViewer)
        thRefreshRTViewer.Name = "thRefreshRTViewer"
        ' The redraw thread yields to normal-priority work.
        thRefreshRTViewer.Priority = ThreadPriority.BelowNormal
        thRefreshRTViewer.Start()
    End Sub

    Private Sub frmRealtimeViewer_closed() Handles Me.FormClosed
        'チェックボックスOFF
        WindowsApplication.frmMain.chkRealview.CheckState = CheckState.Unchecked
        WindowsApplication.frmMain.chkRealview.Checked = False
        '設定ファイル保存
        If Me.WindowState <> FormWindowState.Minimized Then
            My.Settings.Item("frmRealLocation") = Me.Location '場所
            My.Settings.Item("frmRealSize") = Me.Size        'サイズ
            My.Settings.Save()
        End If
        ' The worker is a foreground thread blocked in WaitOne. Without this it would keep the
        ' process alive after the form closes.
        thRefreshRTViewer.Abort()
    End Sub

    Private Sub RefreshRTViewer()
        ' Any exception, including the abort raised on close, leaves the loop and ends the thread.
        Try
            'スレッド開始後、コマンド実行まで待機
            Dim AccessChart As New ChartRealtimeDelegate(AddressOf ChartRealtime_Access)
            Do
                ' Reset follows WaitOne, so a Set that arrives after it is kept for the next pass and
                ' the redraw queued below covers every earlier one. Several Set calls between waits
                ' produce one redraw.
                viewerReady.WaitOne()
                viewerReady.Reset()
                ' BeginInvoke queues the update on the UI thread without waiting, so this loop
                ' goes straight back to waiting.
                Me.BeginInvoke(AccessChart)
            Loop
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread. It updates the time labels, then adds the five copied samples to each
    ''' series and keeps the window at intProtInt + 1 points.
    ''' </summary>
    Private Sub ChartRealtime_Access()
        Try
            ' Time labels appear only while the main form is logging to a file or in the
            ' program-run state. Otherwise they are blanked.
            If frmMain.mfLogData.blnMeasFileEna = True OrElse frmMain.intAppStat = frmMain.AppStateNum.APP_PROGRAM_RUN Then
                StripLine1.Text = lngmeasTime & ""
                ' Division yields a Double that converts to text. For example, with intProtInt 500
                ' and time 1000, the three labels read 1000, 950 and 900.
                StripLine2.Text = lngmeasTime - intProtInt / 10
                StripLine3.Text = lngmeasTime - intProtInt / 5
            Else
                StripLine1.Text = ""
                StripLine2.Text = ""
                StripLine3.Text = ""
            End If

            'グラフ更新 
            seriesCurr.Points.SuspendUpdates()
            seriesVolt.Points.SuspendUpdates()
            ' Each insert goes to index 0, so after the loop element 4 is first and element 0 is
            ' fifth. Element 4 is treated as the newest.
            For intcntPC As Integer = 0 To 4
                seriesVolt.Points.InsertY(0, dblVoltProtCopy(intcntPC))
                seriesCurr.Points.InsertY(0, dblCurrProtCopy(intcntPC))
            Next

            ' The count is always 1 + 5k, because the seed point is followed by groups of five.
            ' With intProtInt 500, counts run 1, 6 … 501 without trimming. At 506 the test passes
            ' and indexes 505 down to 501 are removed, leaving 501 points.
            If intProtInt + 1 < seriesVolt.Points.Count Then
                For intcntPC As Integer = 1 To 5
                    ' Removing from the highest index down keeps each later target index from
                    ' shifting.
                    seriesVolt.Points.RemoveAt(intProtInt + 6 - intcntPC)
                    seriesCurr.Points.RemoveAt(intProtInt + 6 - intcntPC)
                Next
            End If

            seriesCurr.Points.ResumeUpdates()
            seriesVolt.Points.ResumeUpdates()

        Catch ex As Exception

        End Try

    End Sub

    '色設定
    Sub Color_Set()
        ' Reapplies every colour from settings. The voltage and current labels take their trace
        ' colours so each scale matches its line.
        Me.BackColor = My.Settings.Item("RealFrmCol")
        ChartRealtime.BackColor = My.Settings.Item("RealFrmCol")
        ChartRealtime.Series(0).Color = My.Settings.Item("RealVoltCol")
        ChartRealtime.Series(1).Color = My.Settings.Item("RealCurrCol")

        ChartArea1.BackColor = My.Settings.Item("RealBackCol")
        ChartRealtime.ChartAreas(0).AxisX.MinorGrid.LineColor = My.Settings.Item("RealGridCol")
        ChartRealtime.ChartAreas(0).AxisY.MinorGrid.LineColor = My.Settings.Item("RealGridCol")
        ChartRealtime.ChartAreas(0).AxisY2.MinorGrid.LineColor = My.Settings.Item("RealGridCol")

        LblVolt.ForeColor = My.Settings.Item("RealVoltCol")
        LblVoltMax.ForeColor = My.Settings.Item("RealVoltCol")
        LblVoltMiddle.ForeColor = My.Settings.Item("RealVoltCol")
        LblVoltMin.ForeColor = My.Settings.Item("RealVoltCol")
        LblCurr.ForeColor = My.Settings.Item("RealCurrCol")
        LblCurrMax.ForeColor = My.Settings.Item("RealCurrCol")
        LblCurrMiddle.ForeColor = My.Settings.Item("RealCurrCol")
        LblCurrMin.ForeColor = My.Settings.Item("RealCurrCol")
    End Sub

    Private Sub Div_Change()
        '時間軸コンボボックス
        Dim sec_div(8) As String
        ' Fills the combo once. Calling this again would append a duplicate set of items.
        sec_div(0) = "1"      '10*50ms(定周期Low2)
        sec_div(1) = "2"     '20*50ms(定周期Low1)
        sec_div(2) = "5"      '50*50ms
        sec_div(3) = "10"     '100*50ms 
        sec_div(4) = "20"    '200*50ms
        sec_div(5) = "50"    '500*50ms
        sec_div(6) = "100"    '1000*50ms
        sec_div(7) = "200"    '2000*50ms
        sec_div(8) = "500"    '5000*50ms
        CmbsecDiv.Items.AddRange(sec_div)
        ' Setting the index raises SelectedIndexChanged, which sets intProtInt to 500, sizes the X
        ' axis and seeds both series.
        CmbsecDiv.SelectedIndex = 3

        '軸：形成
        Change_VoltScl()
        Change_AmpScl()
        ' Shows the defaults with one decimal, such as "100.0" and "0.0".
        txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
        txtMinVolt.Text = Format(dblMinVolt, strFormat)
        txtMaxAmp.Text = Format(dblMaxCurr, strFormat)
        txtMinAmp.Text = Format(dblMinCurr, strFormat)
    End Sub

    ' 電圧成分入力補正　上限値
    Private Sub txtMaxVolt_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxVolt.KeyPress
        Dim k As Short
        k = Asc(e.KeyChar)
        ' Allows digits, backspace and '.', with no minus sign, so a typed maximum cannot be
        ' negative. Enter is marked handled too, but the test below still acts on it.
        If (e.KeyChar < Chr(48) Or Chr(57) < e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(46) Then
            e.Handled = True '押されたキーが 0～9でない場合は true
        End If
        ' Enter commits the text. Any other key only edits it.
        If k = 13 Then
            Dim pointCnt As Integer = CountChar(txtMaxVolt.Text, ".")
            ' IsNumeric keeps CDbl from failing on pasted text, which the key filter does not see.
            ' The new maximum must exceed dblMinVolt and is capped at 2000.
            If pointCnt <= 1 AndAlso txtMaxVolt.Text <> "" AndAlso txtMaxVolt.Text <> "." AndAlso IsNumeric(txtMaxVolt.Text) AndAlso CDbl(txtMaxVolt.Text) > dblMinVolt Then
                ' For example, with a minimum of 0, "2500" is stored and shown as 2000.0, while
                ' "0" fails the check above and the previous value comes back.
                If 2000 >= CDbl(txtMaxVolt.Text) Then
                    dblMaxVolt = CDbl(txtMaxVolt.Text)
                    txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
                Else
                    dblMaxVolt = 2000
                    txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
                End If
                Change_VoltScl()
            Else
                ' Invalid text is replaced by the value still in force.
                txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Leaving the box discards uncommitted typing and shows the stored value.
    ''' </summary>
    Private Sub txtMaxVolt_LostFocus() Handles txtMaxVolt.LostFocus
        txtMaxVolt.Text = Format(dblMaxVolt, strFormat)
    End Sub


    '電圧軸最小
    Private Sub txtMinVolt_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinVolt.KeyPress
        Dim k As Short
        k = Asc(e.KeyChar)
        ' Also allows '-', because the minimum may be negative.
        If (e.KeyChar < Chr(48) Or Chr(57) < e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(46) And e.KeyChar <> Chr(45) Then
            e.Handled = True '押されたキーが 0～9, -(マイナス)でない場合は true
        End If

        If k = 13 Then
            Dim pointCnt As Integer = CountChar(txtMinVolt.Text, ".")
            ' The new minimum must be numeric and below dblMaxVolt. A lone "-" or "." is rejected
            ' and the old value is restored.
            If pointCnt <= 1 AndAlso txtMinVolt.Text <> "" AndAlso txtMinVolt.Text <> "." AndAlso IsNumeric(txtMinVolt.Text) AndAlso CDbl(txtMinVolt.Text) < dblMaxVolt Then
                ' For example, "-250" is stored as -100, shown as -100.0.
                If -100 <= CDbl(txtMinVolt.Text) Then
                    dblMinVolt = CDbl(txtMinVolt.Text)
                    txtMinVolt.Text = Format(dblMinVolt, strFormat)
                Else
                    dblMinVolt = -100
                    txtMinVolt.Text = Format(dblMinVolt, strFormat)
                End If
                Change_VoltScl()
            Else
                txtMinVolt.Text = Format(dblMinVolt, strFormat)
            End If
        End If
    End Sub
    Private Sub txtMinVolt_LostFocus() Handles txtMinVolt.LostFocus
        txtMinVolt.Text = Format(dblMinVolt, strFormat)
    End Sub

    ' 電流成分入力補正　上限値
    Private Sub txtMaxAmp_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMaxAmp.KeyPress
        Dim k As Short
        k = Asc(e.KeyChar)
        ' Same filter as the voltage maximum: digits, backspace and '.', with no minus sign.
        If (e.KeyChar < Chr(48) Or Chr(57) < e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(46) Then
            e.Handled = True '押されたキーが 0～9でない場合は true
        End If
        If k = 13 Then
            Dim pointCnt As Integer = CountChar(txtMaxAmp.Text, ".")
            ' The new current maximum must exceed dblMinCurr and is capped at 2000 before the
            ' secondary axis is rebuilt.
            If pointCnt <= 1 AndAlso txtMaxAmp.Text <> "" AndAlso txtMaxAmp.Text <> "." AndAlso IsNumeric(txtMaxAmp.Text) AndAlso CDbl(txtMaxAmp.Text) > dblMinCurr Then
                If 2000 >= CDbl(txtMaxAmp.Text) Then
                    dblMaxCurr = CDbl(txtMaxAmp.Text)
                    txtMaxAmp.Text = Format(dblMaxCurr, strFormat)
                Else
                    dblMaxCurr = 2000
                    txtMaxAmp.Text = Format(dblMaxCurr, strFormat)
                End If
                Change_AmpScl()
            Else
                txtMaxAmp.Text = Format(dblMaxCurr, strFormat)
            End If
        End If
    End Sub
    Private Sub txtMaxAmp_LostFocus() Handles txtMaxAmp.LostFocus
        txtMaxAmp.Text = Format(dblMaxCurr, strFormat)
    End Sub

    '電流軸最小
    Private Sub txtMinAmp_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMinAmp.KeyPress
        Dim k As Short
        k = Asc(e.KeyChar)
        ' Allows '-' in addition to digits, backspace and '.'.
        If (e.KeyChar < Chr(48) Or Chr(57) < e.KeyChar) And e.KeyChar <> Chr(8) And e.KeyChar <> Chr(46) And e.KeyChar <> Chr(45) Then
            e.Handled = True '押されたキーが 0～9, -(マイナス)でない場合は true
        End If

        If k = 13 Then
            Dim pointCnt As Integer = CountChar(txtMinAmp.Text, ".")
            ' The new current minimum must be numeric and below dblMaxCurr, and is floored at
            ' -100.
            If pointCnt <= 1 AndAlso txtMinAmp.Text <> "" AndAlso txtMinAmp.Text <> "." AndAlso IsNumeric(txtMinAmp.Text) AndAlso CDbl(txtMinAmp.Text) < dblMaxCurr Then
                If -100 <= CDbl(txtMinAmp.Text) Then
                    dblMinCurr = CDbl(txtMinAmp.Text)
                    txtMinAmp.Text = Format(dblMinCurr, strFormat)
                Else
                    dblMinCurr = -100
                    txtMinAmp.Text = Format(dblMinCurr, strFormat)
                End If
                Change_AmpScl()
            Else
                txtMinAmp.Text = Format(dblMinCurr, strFormat)
            End If
        End If
    End Sub
    Private Sub txtMinAmp_LostFocus() Handles txtMinAmp.LostFocus
        txtMinAmp.Text = Format(dblMinCurr, strFormat)
    End Sub

    '軸ラベル変更
    Private Sub Change_VoltScl()
        ' For example, with a range of 0 to 100, minor grid lines fall every 25, the interval is
        ' 50 and the middle label reads 50. With -20 to 100 they become 30, 60 and 40. Labels use
        ' ToString, not strFormat, so they show "100" rather than "100.0".
        With ChartRealtime.ChartAreas(0).AxisY
            .Maximum = dblMaxVolt
            LblVoltMax.Text = dblMaxVolt.ToString
            .Minimum = dblMinVolt
            LblVoltMin.Text = dblMinVolt.ToString
            .MinorGrid.Interval = (dblMaxVolt - dblMinVolt) / 4
            .Interval = (dblMaxVolt - dblMinVolt) / 2
            LblVoltMiddle.Text = ((dblMaxVolt - dblMinVolt) / 2 + dblMinVolt).ToString
        End With
        ' A major interval equal to the full range leaves major grid lines only at the bounds.
        ChartArea1.AxisY.MajorGrid.Interval = dblMaxVolt - dblMinVolt
    End Sub

    Private Sub Change_AmpScl()
        ' Same derivation as the voltage axis, applied to AxisY2 and the current labels.
        With ChartRealtime.ChartAreas(0).AxisY2
            .Maximum = dblMaxCurr
            LblCurrMax.Text = dblMaxCurr.ToString
            .Minimum = dblMinCurr
            LblCurrMin.Text = dblMinCurr.ToString
            .MinorGrid.Interval = (dblMaxCurr - dblMinCurr) / 4
            .Interval = (dblMaxCurr - dblMinCurr) / 2
            LblCurrMiddle.Text = ((dblMaxCurr - dblMinCurr) / 2 + dblMinCurr).ToString
        End With
        ChartArea1.AxisY2.MajorGrid.Interval = dblMaxCurr - dblMinCurr
        ' The shared strip lines are placed at the current minimum on both axes where they are
        ' registered.
        StripLine1.IntervalOffset = dblMinCurr
        StripLine2.IntervalOffset = dblMinCurr
        StripLine3.IntervalOffset = dblMinCurr
    End Sub

    '時間変更
    Private Sub CmbsecDiv_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CmbsecDiv.SelectedIndexChanged
        ' The window length is 50 times the chosen division. For example, "10" gives 500
        ' positions. Text outside the list leaves intProtInt unchanged.
        Dim strdiv As String
        strdiv = CmbsecDiv.SelectedItem.ToString
        If strdiv = "1" Then
            intProtInt = 50
        ElseIf strdiv = "2" Then
            intProtInt = 100
        ElseIf strdiv = "5" Then
            intProtInt = 250
        ElseIf strdiv = "10" Then
            intProtInt = 500
        ElseIf strdiv = "20" Then
            intProtInt = 1000
        ElseIf strdiv = "50" Then
            intProtInt = 2500
        ElseIf strdiv = "100" Then
            intProtInt = 5000
        ElseIf strdiv = "200" Then
            intProtInt = 10000
        ElseIf strdiv = "500" Then
            intProtInt = 25000
        End If
        ' One extra position holds the seed point, so intProtInt + 1 points fill the axis. For
        ' 500, labels fall every 250, minor grid lines every 50 and major grid lines every 500.
        ChartArea1.AxisX.Maximum = intProtInt + 1
        ChartArea1.AxisX.LabelStyle.Interval = intProtInt / 2
        ChartArea1.AxisX.MinorGrid.Interval = intProtInt / 10
        ChartArea1.AxisX.MajorGrid.Interval = intProtInt

        '全消し
        intArraySetCnt = 0
        seriesVolt.Points.Clear()
        seriesVolt.Points.Dispose()
        seriesCurr.Points.Clear()
        seriesCurr.Points.Dispose()
        ' One seed point per series makes later counts 1 + 5k, which the trimming arithmetic in
        ' ChartRealtime_Access depends on.
        seriesVolt.Points.AddXY(0, dblVoltProt(4))
        seriesCurr.Points.AddXY(0, dblCurrProt(4))
    End Sub

    Public Sub SetMeasData(ByVal time As Long)
        ' Only stores the time. The labels change on the next redraw the event triggers.
        lngmeasTime = time
    End Sub

    '計測値表示
    Private Sub ChartRealtime_GetToolTipText(sender As Object, e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles ChartRealtime.GetToolTipText

        Try
            ' Reacts only when the pointer is over a data point and shows "series name:Y value".
            ' The unused first format argument is ignored, and any failure just skips the tooltip.
            If e.HitTestResult.ChartElementType = ChartElementType.DataPoint Then
                ToolTip1.SetToolTip(ChartRealtime, String.Format("{1}:{2}", 0, e.HitTestResult.Series.Name, e.HitTestResult.Series.Points(e.HitTestResult.PointIndex).YValues(0)))

            End If
        Catch ex As Exception
        End Try
    End Sub

    '表示方法変更
    Private Sub MenuScale_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Show_VoltWav()
        ' The stored index is what the Shown handler reads to restore the mode.
        My.Settings.Item("RealShowWav") = 0
    End Sub
    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Show_CurrWav()
        My.Settings.Item("RealShowWav") = 1
    End Sub
    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Show_Volt_CurrWav()
        My.Settings.Item("RealShowWav") = 2
    End Sub
    Public Sub Show_VoltWav()
        ' The Indeterminate state marks the active mode. Returning early keeps the ±37 pixel
        ' layout changes from being applied twice.
        If ToolStripMenuItem1.CheckState = CheckState.Indeterminate Then
            Exit Sub
        End If

        ToolStripMenuItem8.CheckState = CheckState.Unchecked
        ToolStripMenuItem9.CheckState = CheckState.Unchecked
        ToolStripMenuItem1.CheckState = CheckState.Indeterminate

        ' From current-only, voltage is enabled (chart −37) and current is hidden (chart +37), so
        ' the width is unchanged. From both visible, only the current is hidden.
        If seriesVolt.Enabled = False Then
            Voltage_Wave_True()
        End If
        Current_Wave_false()
    End Sub
    Public Sub Show_CurrWav()
        If ToolStripMenuItem8.CheckState = CheckState.Indeterminate Then
            Exit Sub
        End If

        ToolStripMenuItem9.CheckState = CheckState.Unchecked
        ToolStripMenuItem1.CheckState = CheckState.Unchecked
        ToolStripMenuItem8.CheckState = CheckState.Indeterminate

        If seriesCurr.Enabled = False Then
            Current_Wave_True()
        End If
        Voltage_Wave_false()
    End Sub
    Public Sub Show_Volt_CurrWav()
        If ToolStripMenuItem9.CheckState = CheckState.Indeterminate Then
            Exit Sub
        End If

        ' Assumes one single-trace mode is active: from voltage-only it adds current, otherwise it
        ' adds voltage.
        If ToolStripMenuItem1.CheckState = CheckState.Indeterminate Then
            ToolStripMenuItem1.CheckState = CheckState.Unchecked
            ToolStripMenuItem9.CheckState = CheckState.Indeterminate
            Current_Wave_True()
        Else
            ToolStripMenuItem8.CheckState = CheckState.Unchecked
            ToolStripMenuItem9.CheckState = CheckState.Indeterminate
            Voltage_Wave_True()
        End If
    End Sub

    ''' <summary>
    ''' Widens Panel2 to hold two label columns and narrows the chart by the same 37 pixels. The
    ''' current labels move to x=36 beside the voltage labels, at matching heights. Each call must
    ''' be balanced by Voltage_Wave_false, because widths change relatively.
    ''' </summary>
    Private Sub Voltage_Wave_True()
        seriesVolt.Enabled = True
        Panel2.Size = New Size(73, Panel2.Size.Height)
        ChartRealtime.Size = New Size(ChartRealtime.Size.Width - 37, ChartRealtime.Size.Height)
        ChartRealtime.Location = New Point(Panel2.Size.Width + 3, 0)
        LblCurr.Location = New Point(36, LblVolt.Location.Y)
        LblCurrMax.Location = New Point(36, LblVoltMax.Location.Y)
        LblCurrMiddle.Location = New Point(36, LblVoltMiddle.Location.Y)
        LblCurrMin.Location = New Point(36, LblVoltMin.Location.Y)
        LblVolt.Visible = True
        LblVoltMax.Visible = True
        LblVoltMiddle.Visible = True
        LblVoltMin.Visible = True
    End Sub
    Private Sub Voltage_Wave_false()
        seriesVolt.Enabled = False
        Panel2.Size = New Size(37, Panel2.Size.Height)
        ChartRealtime.Size = New Size(ChartRealtime.Size.Width + 37, ChartRealtime.Size.Height)
        ChartRealtime.Location = New Point(Panel2.Size.Width + 3, 0)
        ' With voltage hidden, the current labels take over the voltage labels' positions in the
        ' single column.
        LblCurr.Location = LblVolt.Location
        LblCurrMax.Location = LblVoltMax.Location
        LblCurrMiddle.Location = LblVoltMiddle.Location
        LblCurrMin.Location = LblVoltMin.Location
        LblVolt.Visible = False
        LblVoltMax.Visible = False
        LblVoltMiddle.Visible = False
        LblVoltMin.Visible = False
    End Sub

    ''' <summary>
    ''' Changes the panel and chart widths in the same way as the voltage pair, but leaves label
    ''' positions as they are.
    ''' </summary>
    Private Sub Current_Wave_True()
        seriesCurr.Enabled = True
        LblCurr.Visible = True
        LblCurrMax.Visible = True
        LblCurrMiddle.Visible = True
        LblCurrMin.Visible = True
        Panel2.Size = New Size(73, Panel2.Size.Height)
        ChartRealtime.Size = New Size(ChartRealtime.Size.Width - 37, ChartRealtime.Size.Height)
        ChartRealtime.Location = New Point(Panel2.Size.Width + 3, 0)
    End Sub
    Private Sub Current_Wave_false()
        seriesCurr.Enabled = False
        LblCurr.Visible = False
        LblCurrMax.Visible = False
        LblCurrMiddle.Visible = False
        LblCurrMin.Visible = False
        Panel2.Size = New Size(37, Panel2.Size.Height)
        ChartRealtime.Size = New Size(ChartRealtime.Size.Width + 37, ChartRealtime.Size.Height)
        ChartRealtime.Location = New Point(Panel2.Size.Width + 3, 0)
    End Sub

    '色設定
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        ' The dialog opens on the current colour. The choice is stored in the settings in memory
        ' and written to disk on close.
        ColorDialog1.Color = Me.BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Item("RealFrmCol") = ColorDialog1.Color
            Me.BackColor = ColorDialog1.Color
            ChartRealtime.BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub ToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem4.Click
        ColorDialog1.Color = ChartRealtime.ChartAreas(0).BackColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Item("RealBackCol") = ColorDialog1.Color
            ChartRealtime.ChartAreas(0).BackColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        ' The X grid colour stands for all three grids, and the chosen colour is written to all of
        ' them.
        ColorDialog1.Color = ChartRealtime.ChartAreas(0).AxisX.MinorGrid.LineColor
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Item("RealGridCol") = ColorDialog1.Color
            ChartRealtime.ChartAreas(0).AxisX.MinorGrid.LineColor = ColorDialog1.Color
            ChartRealtime.ChartAreas(0).AxisY.MinorGrid.LineColor = ColorDialog1.Color
            ChartRealtime.ChartAreas(0).AxisY2.MinorGrid.LineColor = ColorDialog1.Color
        End If
    End Sub
    Private Sub ToolStripMenuItem6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem6.Click
        ColorDialog1.Color = ChartRealtime.Series(0).Color
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Item("RealVoltCol") = ColorDialog1.Color
            ' Color_Set reapplies every colour, so the voltage labels follow the new trace colour.
            Color_Set()
        End If
    End Sub
    Private Sub ToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem7.Click
        ColorDialog1.Color = ChartRealtime.Series(1).Color
        If ColorDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            My.Settings.Item("RealCurrCol") = ColorDialog1.Color
            ' Same as the voltage colour, but for Series(1) and the current labels.
            Color_Set()
        End If
    End Sub
End Class
