' Fills the configuration dialog from the current settings when it opens and draws sample
' waveforms in two preview charts. The Load handler takes the interface and file settings through
' frmMain.GetConfig into cpConfig, then fills the serial, TCP/IP and file-save controls and
' enables or disables them by interface type and save flag. Option limits and display colors come
' from My.Settings, and the color labels hold those colors for the rest of the form.
' progview_setting and realview_setting read those label colors, so they must run after the labels
' are filled.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class frmConfig

    Inherits Form

    Private Sub frmConfig_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Counts the position of each item during the loop. Because the loop exits on a match,
        ' this equals the matching item's index. For example, with COM1 and COM3 listed and
        ' strComName "com3", the match is at index 1. If nothing matches, no port is selected.
        Dim cntPorts As Integer = 0

        ' Every interface and file field below is read from cpConfig after this call.
        frmMain.GetConfig(cpConfig)

        For Each strPortName As String In My.Computer.Ports.SerialPortNames
            cmbPortName.Items.Add(strPortName)
        Next

        For Each strPortName As String In cmbPortName.Items
            If (cpConfig.strComName.ToUpper = strPortName) = True Then
                cmbPortName.SelectedIndex = cntPorts

                Exit For
            End If

            cntPorts += 1
        Next

        ' The items are added in a fixed order, so intComRateIndex 0 to 3 maps to 2400 to 38400,
        ' and 1 selects "9600bps". An index outside 0 to 3 makes the SelectedIndex setter throw.
        cmbBitrate.Items.Add("2400bps")
        cmbBitrate.Items.Add("9600bps")
        cmbBitrate.Items.Add("19200bps")
        cmbBitrate.Items.Add("38400bps")
        cmbBitrate.SelectedIndex = cpConfig.intComRateIndex

        ' intComParity maps by position: 0 is none, 1 is odd and 2 is even.
        cmbParity.Items.Add("none")
        cmbParity.Items.Add("odd")
        cmbParity.Items.Add("even")
        cmbParity.SelectedIndex = cpConfig.intComParity

        ' Parsing and calling ToString rewrites the stored address in IPAddress's own text form. A
        ' string that is not a valid address raises FormatException and ends the load here.
        txtHostIp.Text = Net.IPAddress.Parse(cpConfig.strHostIp).ToString
        txtHostPort.Text = cpConfig.intHostPort.ToString
        txtFilePath.Text = cpConfig.strFilePath
        txtSampSec.Text = cpConfig.intSampSec.ToString
        ' Keeps a copy of the loaded sample interval apart from the editable text box.
        hdnSampSec = cpConfig.intSampSec

        ' Serial disables the host fields. TCP/IP checks its radio button and unchecks the serial
        ' one. Any other value changes none of these controls.
        Select Case cpConfig.intInterface
            Case frmMain.IF_RS232C
                txtHostIp.Enabled = False
                txtHostPort.Enabled = False
                check_Serial()
            Case frmMain.IF_TCPIP
                rbTcpip.Checked = True
                rbSerial.Checked = False
                check_TCPIP()
        End Select

        ' The path, browse button, interval box and their labels are switched together, so they
        ' are all usable only when file saving is on.
        Select Case cpConfig.blnFileSave
            Case Is = False
                chkFileSave.Checked = False
                txtFilePath.Enabled = False
                btnSelect.Enabled = False
                Label7.Enabled = False
                txtSampSec.Enabled = False
                Label33.Enabled = False
                Label35.Enabled = False
            Case Is = True
                chkFileSave.Checked = True
                txtFilePath.Enabled = True
                btnSelect.Enabled = True
                Label7.Enabled = True
                txtSampSec.Enabled = True
                Label33.Enabled = True
                Label35.Enabled = True
        End Select

        'オプション（ソフトウェア）保存
        chkSoftVoltLim.Checked = My.Settings.Item("chkSoftVoltLim")
        chkSoftCurrLim.Checked = My.Settings.Item("chkSoftCurrLim")

        ' Each limit box is filled only when its enable flag is set. The value is formatted with
        ' three decimals, so 12.5 shows as "12.500". Otherwise the box keeps its existing text.
        If My.Settings.Item("SoftVoltMAXEna") Then
            txtSoftVoltMAX.Text = CType(My.Settings.Item("SoftVoltMAX"), Decimal).ToString("F3")
        End If

        If My.Settings.Item("SoftVoltminEna") Then
            txtSoftVoltmin.Text = CType(My.Settings.Item("SoftVoltmin"), Decimal).ToString("F3")
        End If
        If My.Settings.Item("SoftCurrMAXEna") Then
            txtSoftCurrMAX.Text = CType(My.Settings.Item("SoftCurrMAX"), Decimal).ToString("F3")
        End If
        If My.Settings.Item("SoftCurrminEna") Then
            txtSoftCurrmin.Text = CType(My.Settings.Item("SoftCurrmin"), Decimal).ToString("F3")
        End If

        'オプション（波形表示）
        LblProgFrmCol.BackColor = My.Settings.Item("ProgFrmCol")
        ' These labels store the chosen colors in their BackColor. The chart and scale-label code
        ' below copies colors from them, not from My.Settings.
        LblProgBackCol.BackColor = My.Settings.Item("ProgBackCol")
        LblProgGridCol.BackColor = My.Settings.Item("ProgGridCol")
        LblProgVoltCol.BackColor = My.Settings.Item("ProgVoltCol")
        LblProgCurrCol.BackColor = My.Settings.Item("ProgCurrCol")
        LblRealFrmCol.BackColor = My.Settings.Item("RealFrmCol")
        LblRealBackCol.BackColor = My.Settings.Item("RealBackCol")
        LblRealGridCol.BackColor = My.Settings.Item("RealGridCol")
        LblRealVoltCol.BackColor = My.Settings.Item("RealVoltCol")
        LblRealCurrCol.BackColor = My.Settings.Item("RealCurrCol")

        ' The values 0, 1 and 2 choose voltage, current, or both. Any other value checks no radio
        ' button and calls no display routine.
        Select Case CInt(My.Settings.Item("ProgShowWav"))
            Case Is = 0
                RadioButton1.Checked = True
                Show_Prog_VoltWave()
            Case Is = 1
                RadioButton2.Checked = True
                Show_Prog_CurrWave()
            Case Is = 2
                RadioButton3.Checked = True
                Show_Prog_VoltCurrWave()
        End Select

        Select Case CInt(My.Settings.Item("RealShowWav"))
            Case Is = 0
                RadioButton4.Checked = True
                Show_Real_VoltWave()
            Case Is = 1
                RadioButton5.Checked = True
                Show_Real_CurrWave()
            Case Is = 2
                RadioButton6.Checked = True
                Show_Real_VoltCurrWave()
        End Select

        'プログラミング時設定初期化
        Chart1.BackColor = LblProgFrmCol.BackColor
        Chart1.ChartAreas(0).BackColor = LblProgBackCol.BackColor
        Chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = LblProgGridCol.BackColor
        Chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = LblProgGridCol.BackColor

        Chart2.BackColor = LblRealFrmCol.BackColor
        Chart2.ChartAreas(0).BackColor = LblRealBackCol.BackColor
        Chart2.ChartAreas(0).AxisX.MinorGrid.LineColor = LblRealGridCol.BackColor
        Chart2.ChartAreas(0).AxisY.MinorGrid.LineColor = LblRealGridCol.BackColor

        'テスト用
        ColorDialog1.FullOpen = True

        ' Gives the tree view focus when the form opens.
        TreeView1.Select()

        'プログラム設定
        progview_setting()

        '実測定設定
        realview_setting()

        ' Set last, so it becomes True only after every control above has been filled.
        blnfrmLoadEnd = True

    End Sub

    'プログラム設定
    Private Sub progview_setting()

        ' Clearing before adding means repeated calls never stack extra series. The add order
        ' makes series1 index 0 and series2 index 1.
        Chart1.Series.Clear()
        Chart1.Series.Add(series1)
        Chart1.Series.Add(series2)

        series1.ChartType = SeriesChartType.Line
        series2.ChartType = SeriesChartType.Line

        ' 描画する値のクリア
        series1.Points.Clear()
        ' 値を追加
        series1.Points.AddXY(0, 40)
        ' This traces a fixed sample. The line holds 40 until x=20, ramps down to 15 at x=50, and
        ' jumps back to 40 because two points share x=50. It then stays level to x=70 and ramps to
        ' 15 at x=100.
        series1.Points.AddXY(20, 40)
        series1.Points.AddXY(50, 15)
        series1.Points.AddXY(50, 40)
        series1.Points.AddXY(70, 40)
        series1.Points.AddXY(100, 15)

        ' 描画する値のクリア
        series2.Points.Clear()
        ' 値を追加
        series2.Points.AddXY(0, 60)
        series2.Points.AddXY(100, 60)

        '設定表示色に変更
        Chart1.Series(0).Color = LblProgVoltCol.BackColor
        ' Index 0 is series1 and index 1 is series2 because of the add order above.
        Chart1.Series(1).Color = LblProgCurrCol.BackColor

        '設定表示色に変更
        LblProgVolt.BackColor = LblProgFrmCol.BackColor
        ' The scale labels use the frame color as background and the trace color as text, so each
        ' axis label matches its line.
        LblProgVolt.ForeColor = LblProgVoltCol.BackColor
        LblProgVoltMax.BackColor = LblProgFrmCol.BackColor
        LblProgVoltMax.ForeColor = LblProgVoltCol.BackColor
        LblProgVoltMid.BackColor = LblProgFrmCol.BackColor
        LblProgVoltMid.ForeColor = LblProgVoltCol.BackColor
        LblProgVoltMin.BackColor = LblProgFrmCol.BackColor
        LblProgVoltMin.ForeColor = LblProgVoltCol.BackColor

        LblProgCurr.BackColor = LblProgFrmCol.BackColor
        LblProgCurr.ForeColor = LblProgCurrCol.BackColor
        LblProgCurrMax.BackColor = LblProgFrmCol.BackColor
        LblProgCurrMax.ForeColor = LblProgCurrCol.BackColor
        LblProgCurrMid.BackColor = LblProgFrmCol.BackColor
        LblProgCurrMid.ForeColor = LblProgCurrCol.BackColor
        LblProgCurrMin.BackColor = LblProgFrmCol.BackColor
        LblProgCurrMin.ForeColor = LblProgCurrCol.BackColor

    End Sub

    '実測定波形表示設定
    Private Sub realview_setting()

        ' Mirrors progview_setting for the measurement chart. series3 is index 0 and series4 is
        ' index 1.
        Chart2.Series.Clear()
        Chart2.Series.Add(series3)
        Chart2.Series.Add(series4)

        series3.ChartType = SeriesChartType.Line
        series4.ChartType = SeriesChartType.Line

        ' 描画する値のクリア
        series3.Points.Clear()
        ' 値を追加
        series3.Points.AddXY(0, 20)
        ' The preview uses level lines, at 20 and at 40.
        series3.Points.AddXY(100, 20)

        ' 描画する値のクリア
        series4.Points.Clear()
        ' 値を追加
        series4.Points.AddXY(0, 40)
        series4.Points.AddXY(100, 40)

        '設定表示色に変更
        Chart2.Series(0).Color = LblRealVoltCol.BackColor
        Chart2.Series(1).Color = LblRealCurrCol.BackColor

        '設定表示色に変更
        LblRealVolt.BackColor = LblRealFrmCol.BackColor
        LblRealVolt.ForeColor = LblRealVoltCol.BackColor
        LblRealVoltMax.BackColor = LblRealFrmCol.BackColor
        LblRealVoltMax.ForeColor = LblRealVoltCol.BackColor
        LblRealVoltMid.BackColor = LblRealFrmCol.BackColor
        LblRealVoltMid.ForeColor = LblRealVoltCol.BackColor
        LblRealVoltMin.BackColor = LblRealFrmCol.BackColor
        LblRealVoltMin.ForeColor = LblRealVoltCol.BackColor

        LblRealCurr.BackColor = LblRealFrmCol.BackColor
        LblRealCurr.ForeColor = LblRealCurrCol.BackColor
        LblRealCurrMax.BackColor = LblRealFrmCol.BackColor
        LblRealCurrMax.ForeColor = LblRealCurrCol.BackColor
        LblRealCurrMid.BackColor = LblRealFrmCol.BackColor
        LblRealCurrMid.ForeColor = LblRealCurrCol.BackColor
        LblRealCurrMin.BackColor = LblRealFrmCol.BackColor
        LblRealCurrMin.ForeColor = LblRealCurrCol.BackColor

    End Sub

    Private Sub btnSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelect.Click

        ' The dialog starts at the saved path in cpConfig, not at the text box contents. On OK
        ' only txtFilePath changes, and cpConfig is left as it was.
        Dim fbDialog As New FolderBrowserDialog

        'ダイアログの説明を指定する
        fbDialog.Description = "計測データ保存先を選択"
        'ルートになるフォルダを指定する
        fbDialog.RootFolder = Environment.SpecialFolder.MyComputer
        '最初に選択するフォルダを指定する
        fbDialog.SelectedPath = cpConfig.strFilePath

        'ダイアログを表示する
        If fbDialog.ShowDialog() = DialogResult.OK Then

            txtFilePath.Text = fbDialog.SelectedPath

        End If

        ' Releases the dialog whether it was confirmed or cancelled.
        fbDialog.Dispose()

    End Sub

End Class
