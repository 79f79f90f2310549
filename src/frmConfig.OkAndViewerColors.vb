' Runs the settings dialog. The OK button first checks that the host IP and port form a valid
' endpoint. It then copies the interface, serial, TCP/IP, file-save, sampling and soft-limit
' values into cpConfig, frmMain.SWLimit and My.Settings, pushes the colours and waveform choice to
' the viewer forms, hands cpConfig to frmMain.SetConfig, rechecks every program-table cell on
' frmControl, saves the settings and disposes the dialog. The remaining handlers keep the dialog
' consistent: they enable inputs per interface and file-save choice, map tree nodes to tabs, and
' repaint the local preview charts Chart1 and Chart2 as colours and waveform modes change. No
' value reaches disk until OK succeeds, because My.Settings.Save is called only there.
Imports System.Net

Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    Private Sub btnOk_Click(sender As System.Object, e As System.EventArgs) Handles btnOk.Click

        Dim ipPort As IPEndPoint

        ' The endpoint is built purely as a check, so a bad address or port throws here before any
        ' field of cpConfig or My.Settings is touched.
        Try
            ' Trim lets surrounding spaces through, but any other text that is not an IP address
            ' makes Parse throw.
            Dim hostAddress As IPAddress = _
                IPAddress.Parse(txtHostIp.Text.Trim)

            ' Text that is not numeric throws InvalidCastException, and a value beyond the Integer
            ' range throws OverflowException; both land in the Catch below.
            Dim port As Integer = _
                CType(txtHostPort.Text.Trim, Integer)

            ' IPEndPoint rejects ports outside 0 to 65535, so an entry such as 70000 passes the
            ' Integer conversion above but fails here.
            ipPort = New IPEndPoint(hostAddress, port)
        Catch ex As System.Exception
            ' The caption is the assembly name, and the exception text is appended so the user
            ' sees which part failed.
            MessageBox.Show("TCP/IPの設定内容を確認して下さい。" + vbCrLf + ex.Message, _
                            Me.GetType.Assembly.GetName.Name, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error)
            ' Leaving early keeps the dialog open with every entry intact, so the user can correct
            ' the address or port and press OK again.
            Exit Sub
        End Try
        '===============================================================
        ' CONFIG DATA SET
        '===============================================================
        If rbSerial.Checked Then
            ' The interface is written both to the live config and to the stored setting, and any
            ' state other than rbSerial checked counts as TCP/IP.
            cpConfig.intInterface = frmMain.IF_RS232C       ' USE SERIAL
            My.Settings.Item("UseIF") = frmMain.IF_RS232C
        Else
            cpConfig.intInterface = frmMain.IF_TCPIP       ' USE TCPIP
            My.Settings.Item("UseIF") = frmMain.IF_TCPIP
        End If

        ' The live config falls back to COM1 when the box is empty, but the ComName setting
        ' further down stores the raw text, so an empty name is still persisted.
        If cmbPortName.Text = "" Then       ' is COMPORT?
            cpConfig.strComName = "COM1"
        Else
            cpConfig.strComName = cmbPortName.Text
        End If

        ' The selected indexes are kept, not the rate or parity values themselves, and an
        ' unselected combo gives -1.
        cpConfig.intComRateIndex = cmbBitrate.SelectedIndex       ' Rate
        cpConfig.intComParity = cmbParity.SelectedIndex           ' Parity

        cpConfig.strHostIp = txtHostIp.Text.Trim                  ' Host IP
        ' This conversion already succeeded inside the Try above, so it cannot throw here.
        cpConfig.intHostPort = CType(txtHostPort.Text.Trim, Integer)                ' Host Port

        ' A non-integer entry keeps the last accepted value, as Enter does in the box.
        If Not Integer.TryParse(txtSampSec.Text.Trim, cpConfig.intSampSec) Then cpConfig.intSampSec = hdnSampSec

        ' Path and save flag are stored even when file saving is off, so unchecking the box does
        ' not lose the path.
        cpConfig.strFilePath = txtFilePath.Text.Trim              ' File Path
        cpConfig.blnFileSave = chkFileSave.Checked                ' FileSave

        ' The enable flag is applied separately from the bounds, so the limit can be switched on
        ' while either bound box is empty.
        frmMain.SWLimit.blnSoftVoltLim = chkSoftVoltLim.Checked   ' SoftVoltageLimit Enable

        ' Only an exactly empty box counts as unset. Any other text that is not a number, spaces
        ' included, goes back to the stored value, as it does on Enter or on leaving the box.
        If txtSoftVoltMAX.Text <> "" AndAlso Not IsNumeric(txtSoftVoltMAX.Text) Then txtSoftVoltMAX.Text = CDec(My.Settings("SoftVoltMAX")).ToString("F3")
        If txtSoftVoltmin.Text <> "" AndAlso Not IsNumeric(txtSoftVoltmin.Text) Then txtSoftVoltmin.Text = CDec(My.Settings("SoftVoltmin")).ToString("F3")
        If txtSoftCurrMAX.Text <> "" AndAlso Not IsNumeric(txtSoftCurrMAX.Text) Then txtSoftCurrMAX.Text = CDec(My.Settings("SoftCurrMAX")).ToString("F3")
        If txtSoftCurrmin.Text <> "" AndAlso Not IsNumeric(txtSoftCurrmin.Text) Then txtSoftCurrmin.Text = CDec(My.Settings("SoftCurrmin")).ToString("F3")
        ' Each bound follows the same rule. An empty box clears its Ena flag and stores
        ' SW_LIMIT_MAX or SW_LIMIT_MIN in both the setting and SWLimit; otherwise the number is
        ' used. For example, "12.5" sets SoftVoltMAXEna True and stores 12.5 in both places.
        If txtSoftVoltMAX.Text = "" Then
            My.Settings.Item("SoftVoltMAXEna") = False
            My.Settings.Item("SoftVoltMAX") = SW_LIMIT_MAX
            frmMain.SWLimit.dblSoftVoltMAX = SW_LIMIT_MAX
        Else
            My.Settings.Item("SoftVoltMAXEna") = True
            ' After the reset above, the text is either numeric or the stored value formatted with
            ' three decimals, so the Double conversion succeeds; it uses the current culture's
            ' number format.
            My.Settings.Item("SoftVoltMAX") = CType(txtSoftVoltMAX.Text, Double)  ' SoftVoltageMax
            frmMain.SWLimit.dblSoftVoltMAX = CType(txtSoftVoltMAX.Text, Double)
        End If

        ' The lower voltage bound follows the same empty-or-number rule, falling back to
        ' SW_LIMIT_MIN.
        If txtSoftVoltmin.Text = "" Then
            My.Settings.Item("SoftVoltminEna") = False
            My.Settings.Item("SoftVoltmin") = SW_LIMIT_MIN
            frmMain.SWLimit.dblSoftVoltmin = SW_LIMIT_MIN
        Else
            My.Settings.Item("SoftVoltminEna") = True
            My.Settings.Item("SoftVoltmin") = CType(txtSoftVoltmin.Text, Double)  ' SoftVoltageMin
            frmMain.SWLimit.dblSoftVoltmin = CType(txtSoftVoltmin.Text, Double)
        End If

        ' The current limits mirror the voltage limits: one enable flag, then a MAX and a min
        ' bound, each with its own Ena setting.
        frmMain.SWLimit.blnSoftCurrLim = chkSoftCurrLim.Checked   ' SoftCurrentLimit Enable

        If txtSoftCurrMAX.Text = "" Then
            My.Settings.Item("SoftCurrMAXEna") = False
            My.Settings.Item("SoftCurrMAX") = SW_LIMIT_MAX
            frmMain.SWLimit.dblSoftCurrMAX = SW_LIMIT_MAX
        Else
            My.Settings.Item("SoftCurrMAXEna") = True
            My.Settings.Item("SoftCurrMAX") = CType(txtSoftCurrMAX.Text, Double)  ' SoftCurrentMax
            frmMain.SWLimit.dblSoftCurrMAX = CType(txtSoftCurrMAX.Text, Double)
        End If

        If txtSoftCurrmin.Text = "" Then
            My.Settings.Item("SoftCurrminEna") = False
            My.Settings.Item("SoftCurrmin") = SW_LIMIT_MIN
            frmMain.SWLimit.dblSoftCurrmin = SW_LIMIT_MIN
        Else
            My.Settings.Item("SoftCurrminEna") = True
            My.Settings.Item("SoftCurrmin") = CType(txtSoftCurrmin.Text, Double)  ' SoftCurrentMin
            frmMain.SWLimit.dblSoftCurrmin = CType(txtSoftCurrmin.Text, Double)
        End If
        '==========================================================
        'COMFIG SETTING
        '==========================================================
        My.Settings.Item("ComName") = cmbPortName.Text
        ' As with cpConfig, only the combo indexes are persisted, so the combo lists must keep
        ' their order for stored values to stay meaningful.
        My.Settings.Item("ComRate") = cmbBitrate.SelectedIndex
        My.Settings.Item("ComParity") = cmbParity.SelectedIndex

        My.Settings.Item("HostIp") = txtHostIp.Text.Trim
        My.Settings.Item("HostPort") = CType(txtHostPort.Text.Trim, Integer)

        ' The value comes from cpConfig rather than the text box, so a rejected entry persists
        ' hdnSampSec, not the bad text.
        My.Settings.Item("SampSec") = cpConfig.intSampSec

        My.Settings.Item("FilePath") = txtFilePath.Text.Trim
        My.Settings.Item("FileSave") = chkFileSave.Checked

        My.Settings.Item("chkSoftVoltLim") = chkSoftVoltLim.Checked
        My.Settings.Item("chkSoftCurrLim") = chkSoftCurrLim.Checked
        '========================================================================
        'VIEWER
        '========================================================================
        My.Settings.Item("ProgFrmCol") = LblProgFrmCol.BackColor
        My.Settings.Item("ProgBackCol") = LblProgBackCol.BackColor
        My.Settings.Item("ProgGridCol") = LblProgGridCol.BackColor
        My.Settings.Item("ProgVoltCol") = LblProgVoltCol.BackColor
        My.Settings.Item("ProgCurrCol") = LblProgCurrCol.BackColor

        My.Settings.Item("RealFrmCol") = LblRealFrmCol.BackColor
        My.Settings.Item("RealBackCol") = LblRealBackCol.BackColor
        My.Settings.Item("RealGridCol") = LblRealGridCol.BackColor
        My.Settings.Item("RealVoltCol") = LblRealVoltCol.BackColor
        My.Settings.Item("RealCurrCol") = LblRealCurrCol.BackColor

        '========================================================================
        'Chart Original Viwer COLOR SET
        '========================================================================
        If frmProgView.Visible Then
            ' Colours are pushed only to a viewer that is currently visible. In the program
            ' viewer, voltage and current are series 1 and 2.
            With frmProgView.ChartProgView
                .BackColor = LblProgFrmCol.BackColor
                .ChartAreas.Item(0).BackColor = LblProgBackCol.BackColor
                .ChartAreas.Item(0).AxisX.MinorGrid.LineColor = LblProgGridCol.BackColor
                .ChartAreas.Item(0).AxisY.MinorGrid.LineColor = LblProgGridCol.BackColor
                .ChartAreas.Item(0).AxisY2.MinorGrid.LineColor = LblProgGridCol.BackColor
                .Series(1).Color = LblProgVoltCol.BackColor
                .Series(2).Color = LblProgCurrCol.BackColor
            End With

            ' The scale labels take the colour of their series, so each axis reading matches its
            ' trace.
            frmProgView.BackColor = LblProgFrmCol.BackColor
            frmProgView.LblVolt.ForeColor = LblProgVoltCol.BackColor
            frmProgView.LblVoltMax.ForeColor = LblProgVoltCol.BackColor
            frmProgView.LblVoltMiddle.ForeColor = LblProgVoltCol.BackColor
            frmProgView.LblVoltMin.ForeColor = LblProgVoltCol.BackColor
            frmProgView.LblCurr.ForeColor = LblProgCurrCol.BackColor
            frmProgView.LblCurrMax.ForeColor = LblProgCurrCol.BackColor
            frmProgView.LblCurrMiddle.ForeColor = LblProgCurrCol.BackColor
            frmProgView.LblCurrMin.ForeColor = LblProgCurrCol.BackColor
        End If

        If frmRealTimeViewer.Visible Then
            ' The realtime viewer gets the same treatment, but its voltage and current are series
            ' 0 and 1.
            With frmRealTimeViewer.ChartRealtime
                .BackColor = LblRealFrmCol.BackColor
                .ChartAreas.Item(0).BackColor = LblRealBackCol.BackColor
                .ChartAreas.Item(0).AxisX.MinorGrid.LineColor = LblRealGridCol.BackColor
                .ChartAreas.Item(0).AxisY.MinorGrid.LineColor = LblRealGridCol.BackColor
                .ChartAreas.Item(0).AxisY2.MinorGrid.LineColor = LblRealGridCol.BackColor
                .Series(0).Color = LblRealVoltCol.BackColor
                .Series(1).Color = LblRealCurrCol.BackColor
            End With

            frmRealTimeViewer.BackColor = LblRealFrmCol.BackColor
            frmRealTimeViewer.LblVolt.ForeColor = LblRealVoltCol.BackColor
            frmRealTimeViewer.LblVoltMax.ForeColor = LblRealVoltCol.BackColor
            frmRealTimeViewer.LblVoltMiddle.ForeColor = LblRealVoltCol.BackColor
            frmRealTimeViewer.LblVoltMin.ForeColor = LblRealVoltCol.BackColor
            frmRealTimeViewer.LblCurr.ForeColor = LblRealCurrCol.BackColor
            frmRealTimeViewer.LblCurrMax.ForeColor = LblRealCurrCol.BackColor
            frmRealTimeViewer.LblCurrMiddle.ForeColor = LblRealCurrCol.BackColor
            frmRealTimeViewer.LblCurrMin.ForeColor = LblRealCurrCol.BackColor
        End If

        ' The waveform mode is stored as 0 for voltage, 1 for current and 2 for both, and is
        ' applied to the viewer whether or not it is visible. If none of the three buttons is
        ' checked, nothing is stored or applied.
        If RadioButton1.Checked Then
            My.Settings.Item("ProgShowWav") = 0
            frmProgView.Show_VoltWav()
        ElseIf RadioButton2.Checked Then
            My.Settings.Item("ProgShowWav") = 1
            frmProgView.Show_CurrWav()
        ElseIf RadioButton3.Checked Then
            My.Settings.Item("ProgShowWav") = 2
            frmProgView.Show_Volt_CurrWav()
        End If

        If RadioButton4.Checked Then
            My.Settings.Item("RealShowWav") = 0
            frmRealTimeViewer.Show_VoltWav()
        ElseIf RadioButton5.Checked Then
            My.Settings.Item("RealShowWav") = 1
            frmRealTimeViewer.Show_CurrWav()
        ElseIf RadioButton6.Checked Then
            My.Settings.Item("RealShowWav") = 2
            frmRealTimeViewer.Show_Volt_CurrWav()
        End If

        ' SetConfig runs only after every cpConfig field above is filled. The status label and the
        ' limit property check follow it, after SWLimit has its new bounds.
        frmMain.SetConfig(cpConfig)
        Call frmMain.ToolStripStatusLabel1_change()
        frmControl.SWLimit_Property_check()

        ' blnCheckCell stays False for the whole recheck and is set back afterward. Before each
        ' call, intCol and intRow give the cell's position; the loop runs 0 To PRG_ROW_MAX
        ' inclusive, so PRG_ROW_MAX + 1 rows of column 0 are checked, then the same rows of column
        ' 1.
        frmControl.blnCheckCell = False
        For i As Integer = 0 To frmMain.PRG_ROW_MAX
            frmControl.intCol = 0
            frmControl.intRow = i
            frmControl.CellDataCheck(frmControl.DataGridCol0(i))
        Next

        For i As Integer = 0 To frmMain.PRG_ROW_MAX
            frmControl.intCol = 1
            frmControl.intRow = i
            frmControl.CellDataCheck(frmControl.DataGridCol1(i))
        Next

        frmControl.blnCheckCell = True

        ' Up to this point the settings changed only in memory, so a Cancel or an early exit
        ' leaves the stored configuration as it was.
        My.Settings.Save()      ' save to disk 

        ' Disposing closes the dialog, so OK must not touch its controls after this line.
        Me.Dispose()

    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        ' Cancel writes nothing. Colour and waveform clicks changed only this dialog's previews,
        ' so they are discarded with it.
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' The other interface button is unchecked explicitly, so exactly one of the two stays
    ''' selected, and then the inputs are switched to match.
    ''' </summary>
    Private Sub rbSerial_Click(sender As System.Object, e As System.EventArgs) Handles rbSerial.Click

        rbTcpip.Checked = False
        check_Serial()

    End Sub
    Private Sub rbTcpip_Click(sender As System.Object, e As System.EventArgs) Handles rbTcpip.Click

        rbSerial.Checked = False
        check_TCPIP()

    End Sub
    ''' <summary>
    ''' Defaults cover only bit rate, parity, host address and host port; the port name, the
    ''' interface choice and all other tabs keep their current entries.
    ''' </summary>
    Private Sub btnDefault_Click(sender As System.Object, e As System.EventArgs) Handles btnDefault.Click

        cmbBitrate.SelectedIndex = frmMain.COM_RATE9600
        cmbParity.SelectedIndex = frmMain.COM_PARITY_NONE

        txtHostIp.Text = "192.168.0.1"
        txtHostPort.Text = "50001"

    End Sub
    ''' <summary>
    ''' Greys out the TCP/IP inputs and their labels, and enables the three serial inputs with
    ''' Label1, Label3 and Label4; check_TCPIP below is the exact mirror.
    ''' </summary>
    Private Sub check_Serial()

        txtHostIp.Enabled = False
        txtHostPort.Enabled = False

        Label5.Enabled = False              ' Host Ip
        Label6.Enabled = False              ' Host Port

        cmbPortName.Enabled = True
        cmbBitrate.Enabled = True
        cmbParity.Enabled = True

        Label1.Enabled = True
        Label3.Enabled = True
        Label4.Enabled = True

    End Sub
    Private Sub check_TCPIP()

        txtHostIp.Enabled = True
        txtHostPort.Enabled = True

        Label5.Enabled = True
        Label6.Enabled = True

        cmbPortName.Enabled = False
        cmbBitrate.Enabled = False
        cmbParity.Enabled = False

        Label1.Enabled = False
        Label3.Enabled = False
        Label4.Enabled = False

    End Sub
    ''' <summary>
    ''' Unchecking only disables the path, browse and sampling controls with their labels. Their
    ''' contents are kept, and OK still saves them.
    ''' </summary>
    Private Sub chkFileSave_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFileSave.CheckedChanged

        If chkFileSave.Checked = False Then
            txtFilePath.Enabled = False
            btnSelect.Enabled = False

            Label7.Enabled = False
            txtSampSec.Enabled = False
            Label33.Enabled = False
            Label35.Enabled = False
        Else
            txtFilePath.Enabled = True
            btnSelect.Enabled = True

            Label7.Enabled = True
            txtSampSec.Enabled = True
            Label33.Enabled = True
            Label35.Enabled = True
        End If

    End Sub

    ''' <summary>
    ''' Node text must match exactly to select a tab; any other text leaves the current tab
    ''' unchanged.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(sender As System.Object, e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        Dim strSelect As String

        strSelect = TreeView1.SelectedNode.Text

        If strSelect = "インターフェース" Then
            TabControl1.SelectedIndex = 0
        ElseIf strSelect = "保存" Then
            TabControl1.SelectedIndex = 1
        ElseIf strSelect = "ソフトウェアリミッター" Then
            TabControl1.SelectedIndex = 2
        ElseIf strSelect = "ビューア" Then
            TabControl1.SelectedIndex = 3
        ElseIf strSelect = "FUNCTION" Then
            TabControl1.SelectedIndex = 4
        End If

    End Sub

    ''' <summary>
    ''' Indexes 0 to 3 are mapped to their page explicitly, and focus then returns to the tree, so
    ''' keyboard navigation stays in the tree after each tab change.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        Select Case TabControl1.SelectedIndex
            Case 0
                TabControl1.SelectedTab = TabPage1
            Case 1
                TabControl1.SelectedTab = TabPage2
            Case 2
                TabControl1.SelectedTab = TabPage3
            Case 3
                TabControl1.SelectedTab = TabPage4
        End Select

        TreeView1.Select()

    End Sub

    ''' <summary>
    ''' Each colour label follows one pattern. The dialog opens at the label's current colour, and
    ''' only an OK result updates the label and the preview chart; Cancel leaves both untouched.
    ''' </summary>
    Private Sub LblProgFrmCol_Click(sender As System.Object, e As System.EventArgs) Handles LblProgFrmCol.Click

        ColorDialog1.Color = LblProgFrmCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

            LblProgFrmCol.BackColor = ColorDialog1.Color

            ' Chart1 is the in-dialog preview of the program viewer, so the change is visible
            ' before the user presses OK.
            Chart1.BackColor = ColorDialog1.Color

            progview_setting()
        End If

    End Sub

    Private Sub LblProgBackCol_Click(sender As System.Object, e As System.EventArgs) Handles LblProgBackCol.Click

        ColorDialog1.Color = LblProgBackCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblProgBackCol.BackColor = ColorDialog1.Color

            Chart1.ChartAreas.Item(0).BackColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub LblProgGridCol_Click(sender As System.Object, e As System.EventArgs) Handles LblProgGridCol.Click

        ColorDialog1.Color = LblProgGridCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblProgGridCol.BackColor = ColorDialog1.Color

            ' The chosen colour goes to the X and Y minor grids, while the X major grid is always
            ' reset to black.
            Chart1.ChartAreas.Item(0).AxisX.MinorGrid.LineColor = ColorDialog1.Color
            Chart1.ChartAreas.Item(0).AxisX.MajorGrid.LineColor = Color.Black
            Chart1.ChartAreas.Item(0).AxisY.MinorGrid.LineColor = ColorDialog1.Color

        End If

    End Sub

    Private Sub LblProgVoltCol_Click(sender As System.Object, e As System.EventArgs) Handles LblProgVoltCol.Click

        ColorDialog1.Color = LblProgVoltCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Here only the label is set directly; the preview is refreshed by progview_setting.
            LblProgVoltCol.BackColor = ColorDialog1.Color

            progview_setting()
        End If

    End Sub

    Private Sub LblProgCurrCol_Click(sender As System.Object, e As System.EventArgs) Handles LblProgCurrCol.Click

        ColorDialog1.Color = LblProgCurrCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblProgCurrCol.BackColor = ColorDialog1.Color

            progview_setting()
        End If

    End Sub

    ''' <summary>
    ''' These radio handlers change only the Chart1 preview. The viewer forms get the chosen mode
    ''' from the radio state when OK is pressed.
    ''' </summary>
    Private Sub RadioButton1_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton1.Click
        Show_Prog_VoltWave()

    End Sub

    ''' <summary>
    ''' Acts only while the current series is enabled, i.e. in current-only or combined mode. It
    ''' then shows voltage alone and moves its four labels back to x 169. If voltage alone is
    ''' already shown, nothing changes.
    ''' </summary>
    Private Sub Show_Prog_VoltWave()
        If series2.Enabled Then
            series1.Enabled = True
            series2.Enabled = False

            LblProgCurr.Visible = False
            LblProgCurrMax.Visible = False
            LblProgCurrMid.Visible = False
            LblProgCurrMin.Visible = False

            If LblProgVolt.Visible = False Then
                LblProgVolt.Visible = True
                LblProgVoltMax.Visible = True
                LblProgVoltMid.Visible = True
                LblProgVoltMin.Visible = True
            End If

            LblProgVolt.Location = New Point(169, LblProgVolt.Location.Y)
            LblProgVoltMax.Location = New Point(169, LblProgVoltMax.Location.Y)
            LblProgVoltMid.Location = New Point(169, LblProgVoltMid.Location.Y)
            LblProgVoltMin.Location = New Point(169, LblProgVoltMin.Location.Y)


        End If
    End Sub

    Private Sub RadioButton2_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton2.Click
        Show_Prog_CurrWave()

    End Sub
    ''' <summary>
    ''' Mirror of the voltage case. It acts only while the voltage series is on, leaves current
    ''' alone, and puts the current labels at x 169.
    ''' </summary>
    Private Sub Show_Prog_CurrWave()
        If series1.Enabled Then
            series1.Enabled = False
            series2.Enabled = True

            LblProgVolt.Visible = False
            LblProgVoltMax.Visible = False
            LblProgVoltMid.Visible = False
            LblProgVoltMin.Visible = False

            If LblProgCurr.Visible = False Then
                LblProgCurr.Visible = True
                LblProgCurrMax.Visible = True
                LblProgCurrMid.Visible = True
                LblProgCurrMin.Visible = True
            End If

            LblProgCurr.Location = New Point(169, LblProgCurr.Location.Y)
            LblProgCurrMax.Location = New Point(169, LblProgCurrMax.Location.Y)
            LblProgCurrMid.Location = New Point(169, LblProgCurrMid.Location.Y)
            LblProgCurrMin.Location = New Point(169, LblProgCurrMin.Location.Y)

        End If

    End Sub

    Private Sub RadioButton3_Click(sender As System.Object, e As System.EventArgs) Handles RadioButton3.Click
        Show_Prog_VoltCurrWave()

    End Sub
    ''' <summary>
    ''' Runs only when one series is off. It enables the missing series and its labels, then sets
    ''' the current labels at LBLCURR_LOCA_X and the voltage labels at LBLVOLT_LOCA_X so both sets
    ''' fit. For example, from voltage only, series2 and the current labels turn on and both sets
    ''' move.
    ''' </summary>
    Private Sub Show_Prog_VoltCurrWave()

        If series1.Enabled = False Or series2.Enabled = False Then

            If (series1.Enabled) Then
                series2.Enabled = True

                LblProgCurr.Visible = True
                LblProgCurrMax.Visible = True
                LblProgCurrMid.Visible = True
                LblProgCurrMin.Visible = True

            ElseIf series2.Enabled Then
                series1.Enabled = True

                LblProgVolt.Visible = True
                LblProgVoltMax.Visible = True
                LblProgVoltMid.Visible = True
                LblProgVoltMin.Visible = True
            End If

            LblProgCurr.Location = New Point(LBLCURR_LOCA_X, LblProgCurr.Location.Y)
            LblProgCurrMax.Location = New Point(LBLCURR_LOCA_X, LblProgCurrMax.Location.Y)
            LblProgCurrMid.Location = New Point(LBLCURR_LOCA_X, LblProgCurrMid.Location.Y)
            LblProgCurrMin.Location = New Point(LBLCURR_LOCA_X, LblProgCurrMin.Location.Y)

            LblProgVolt.Location = New Point(LBLVOLT_LOCA_X, LblProgVolt.Location.Y)
            LblProgVoltMax.Location = New Point(LBLVOLT_LOCA_X, LblProgVoltMax.Location.Y)
            LblProgVoltMid.Location = New Point(LBLVOLT_LOCA_X, LblProgVoltMid.Location.Y)
            LblProgVoltMin.Location = New Point(LBLVOLT_LOCA_X, LblProgVoltMin.Location.Y)

        End If
    End Sub

    ''' <summary>
    ''' The realtime colour labels follow the same pattern against Chart2, the preview of the
    ''' realtime viewer.
    ''' </summary>
    Private Sub LblRealFrmCol_Click(sender As System.Object, e As System.EventArgs) Handles LblRealFrmCol.Click

        ColorDialog1.Color = LblRealFrmCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblRealFrmCol.BackColor = ColorDialog1.Color

            Chart2.BackColor = ColorDialog1.Color

            Call realview_setting()
        End If

    End Sub

    Private Sub LblRealBackCol_Click(sender As System.Object, e As System.EventArgs) Handles LblRealBackCol.Click

        ColorDialog1.Color = LblRealBackCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblRealBackCol.BackColor = ColorDialog1.Color

            Chart2.ChartAreas.Item(0).BackColor = ColorDialog1.Color
        End If

    End Sub

    ''' <summary>
    ''' As in the program preview, the minor grids take the chosen colour while the X major grid is
    ''' forced to black.
    ''' </summary>
    Private Sub LblRealGridCol_Click(sender As System.Object, e As System.EventArgs) Handles LblRealGridCol.Click
        ColorDialog1.Color = LblRealGridCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblRealGridCol.BackColor = ColorDialog1.Color

            Chart2.ChartAreas.Item(0).AxisX.MinorGrid.LineColor = ColorDialog1.Color
            Chart2.ChartAreas.Item(0).AxisX.MajorGrid.LineColor = Color.Black
            Chart2.ChartAreas.Item(0).AxisY.MinorGrid.LineColor = ColorDialog1.Color
        End If

    End Sub

    Private Sub LblRealVoltCol_Click(sender As System.Object, e As System.EventArgs) Handles LblRealVoltCol.Click

        ColorDialog1.Color = LblRealVoltCol.BackColor

        If ColorDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            LblRealVoltCol.BackColor = ColorDialog1.Color

            ' Both series colours are reapplied, so the current trace keeps LblRealCurrCol's
            ' colour after a voltage change.
            Chart2.Series.Item(0).Color = ColorDialog1.Color
            Chart2.Series.Item(1).Color = LblRealCurrCol.BackColor

            realview_setting()

        End If

    End Sub

End Class
