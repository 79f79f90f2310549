' Keeps the control form's widgets and the settings objects pmCtrl, pspCtrl and seCtrl in step.
' TextBoxDataCheck parses each entry box, clamps it to limits from pspCtrl or frmMain, stores the
' value and rewrites the box in a fixed format. The Get_ and Control_Enable_ methods switch button
' states and colours for output on/off and program start/stop, and lock or unlock frmMain's menus.
' Grid choices and mode changes re-run Check_Prog and blank frmProgView when intProgEnd comes back
' as -1. The row box and the grid's current cell follow each other.
Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stores the picked menu text in DataGridCol3 at the current grid row. The program is
    ''' rechecked only while the preview window is visible.
    ''' </summary>
    Private Sub Change_ActColCell(ByVal SelectText As String)
        DataGridCol3(DataGridView1.CurrentCellAddress.Y) = SelectText
        ContextMenuStrip1.Close()
        If frmProgView.Visible Then
            Call Check_Prog()
            ' An intProgEnd of -1 after Check_Prog leaves nothing to plot, so the preview is
            ' cleared and shown as empty.
            If intProgEnd = -1 Then
                frmProgView.Clear_All_Plot()
                frmProgView.NothingProg()
            End If
        End If
    End Sub

    Private Sub DataGridView1_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellDoubleClick
        ' Any error, such as a bad column index, jumps to the label and the handler ends quietly.
        On Error GoTo ErrHandler
        ' The choice menu opens at the mouse position only for Column4, and only while the grid is
        ' editable.
        If DataGridView1.ReadOnly = False AndAlso DataGridView1.Columns(e.ColumnIndex).Name = "Column4" Then
            ContextMenuStrip1.Show(Cursor.Position, ToolStripDropDownDirection.BelowRight)
        End If

ErrHandler:
    End Sub

    ''' <summary>
    ''' Each box has its own Try. Unparsable text throws before the stored value is assigned, so
    ''' that value keeps its old setting, the box is not reformatted and its BackColor is not reset
    ''' to Window.
    ''' </summary>
    Public Sub TextBoxDataCheck()
        Try
            pmCtrl.lngLoopEnd = CLng(txtPrgLoop.Text)
            ' Clamps the loop count to 0..PRG_LOOP_MAX. For example, "-5" is stored as 0 and the
            ' box then shows "0".
            If frmMain.PRG_LOOP_MAX < CLng(txtPrgLoop.Text) Then
                pmCtrl.lngLoopEnd = frmMain.PRG_LOOP_MAX
            End If
            If CLng(txtPrgLoop.Text) < 0 Then
                pmCtrl.lngLoopEnd = 0
            End If
            txtPrgLoop.Text = pmCtrl.lngLoopEnd.ToString("0")
            txtPrgLoop.BackColor = SystemColors.Window
        Catch
        End Try
        Try
            pspCtrl.dblOvp = CDbl(txtOvp.Text)
            If pspCtrl.dblOvp_MAX < CDbl(txtOvp.Text) Then
                pspCtrl.dblOvp = pspCtrl.dblOvp_MAX
            End If
            If CDbl(txtOvp.Text) < pspCtrl.dblOvp_min Then
                pspCtrl.dblOvp = pspCtrl.dblOvp_min
            End If
            ' intOvp_Digit sets the decimals. With 2 digits, 12.3456 is shown as "12.35".
            txtOvp.Text = pspCtrl.dblOvp.ToString("F" & pspCtrl.intOvp_Digit.ToString)
            txtOvp.BackColor = SystemColors.Window
        Catch
        End Try
        Try
            pspCtrl.dblOcp = CDbl(txtOcp.Text)
            If pspCtrl.dblOcp_MAX < CDbl(txtOcp.Text) Then
                pspCtrl.dblOcp = pspCtrl.dblOcp_MAX
            End If
            If CDbl(txtOcp.Text) < pspCtrl.dblOcp_min Then
                pspCtrl.dblOcp = pspCtrl.dblOcp_min
            End If
            txtOcp.Text = pspCtrl.dblOcp.ToString("F" & pspCtrl.intOcp_Digit.ToString)
            txtOcp.BackColor = SystemColors.Window
        Catch
        End Try
        Try
            Dim intHour As Integer = 0
            Dim intMinute As Integer = 0
            Dim intSecond As Integer = 0

            ' Accepts s, m:s or h:m:s. "1:30" gives 1 minute and 30 seconds, and parts after the
            ' third are ignored.
            Dim strTime() As String = txtElapsedTime.Text.Split(":"c)
            If strTime.Length = 1 Then
                If strTime.Length = 0 Then
                    txtElapsedTime.Text = ""
                    seCtrl.blnElapsedTime_Ena = False
                    txtElapsedTime.BackColor = SystemColors.Window
                End If
                ' An empty box turns the elapsed-time limit off instead of storing a zero time.
                If strTime(0) = "" Then
                    txtElapsedTime.Text = ""
                    seCtrl.blnElapsedTime_Ena = False
                    txtElapsedTime.BackColor = SystemColors.Window
                    Exit Try
                Else
                    intSecond = CInt(strTime(0))
                End If
            Else
                If strTime.Length = 2 Then
                    intSecond = CInt(strTime(1))
                    intMinute = CInt(strTime(0))
                Else
                    intSecond = CInt(strTime(2))
                    intMinute = CInt(strTime(1))
                    intHour = CInt(strTime(0))
                End If
            End If

            ' Carries overflow upward. For example, "0:125" becomes 2 minutes 5 seconds and is
            ' shown as "000:02:05".
            If 59 < intSecond Then
                intMinute = intMinute + (intSecond \ 60)
                intSecond = intSecond Mod 60
            End If
            If 59 < intMinute Then
                intHour = intHour + (intMinute \ 60)
                intMinute = intMinute Mod 60
            End If

            ' Hours are padded to three digits, so totals of 100 hours or more still line up.
            txtElapsedTime.Text = intHour.ToString("000") & ":" & intMinute.ToString("00") & ":" & intSecond.ToString("00")
            seCtrl.blnElapsedTime_Ena = True

            Dim tsTemp As TimeSpan = New TimeSpan(intHour, intMinute, intSecond)
            seCtrl.tsElapsedTime = tsTemp
            ' The limit is kept both as a TimeSpan and in milliseconds. 000:02:05 gives 125000.
            seCtrl.lngElapsedTime = CLng(tsTemp.TotalMilliseconds)

            txtElapsedTime.BackColor = SystemColors.Window
        Catch
        End Try
        Try
            ' The upper voltage limit is clamped to 0..dblOvp_MAX and shown with the OVP decimals.
            ' An empty box makes CDbl throw, so the value and blnVoltUpper_Ena keep their earlier
            ' state.
            seCtrl.dblVoltUpper = CDbl(txtVoltUp.Text)
            If pspCtrl.dblOvp_MAX < CDbl(txtVoltUp.Text) Then
                seCtrl.dblVoltUpper = pspCtrl.dblOvp_MAX
            End If
            If CDbl(txtVoltUp.Text) < 0.0 Then
                seCtrl.dblVoltUpper = 0.0
            End If
            seCtrl.blnVoltUpper_Ena = True
            txtVoltUp.Text = seCtrl.dblVoltUpper.ToString("F" & pspCtrl.intOvp_Digit.ToString)
            txtVoltUp.BackColor = SystemColors.Window
        Catch
        End Try
        Try
            ' Same as the upper limit: clamped to 0..dblOvp_MAX, with the enable flag set only
            ' when parsing succeeds.
            seCtrl.dblVoltLower = CDbl(txtVoltLo.Text)
            If pspCtrl.dblOvp_MAX < CDbl(txtVoltLo.Text) Then
                seCtrl.dblVoltLower = pspCtrl.dblOvp_MAX
            End If
            If CDbl(txtVoltLo.Text) < 0.0 Then
                seCtrl.dblVoltLower = 0.0
            End If
            seCtrl.blnVoltLower_Ena = True
            txtVoltLo.Text = seCtrl.dblVoltLower.ToString("F" & pspCtrl.intOvp_Digit.ToString)
            txtVoltLo.BackColor = SystemColors.Window
        Catch
        End Try
        Try
            ' Current limits use the OCP maximum and OCP decimals instead of the OVP ones.
            seCtrl.dblCurrUpper = CDbl(txtCurrUp.Text)
            If pspCtrl.dblOcp_MAX < CDbl(txtCurrUp.Text) Then
                seCtrl.dblCurrUpper = pspCtrl.dblOcp_MAX
            End If
            If CDbl(txtCurrUp.Text) < 0.0 Then
                seCtrl.dblCurrUpper = 0.0
            End If
            seCtrl.blnCurrUpper_Ena = True
            txtCurrUp.Text = seCtrl.dblCurrUpper.ToString("F" & pspCtrl.intOcp_Digit.ToString)
            txtCurrUp.BackColor = SystemColors.Window
        Catch
        End Try
    End Sub

    Private Sub cmbPrgMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPrgMode.SelectedIndexChanged
        ' Same preview refresh as after a grid choice, because the mode change can alter the
        ' checked program.
        If frmProgView.Visible Then
            Call Check_Prog()
            If intProgEnd = -1 Then
                frmProgView.Clear_All_Plot()
                frmProgView.NothingProg()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlocks everything that Control_Enable_False locks, and also the grid, loop box, mode,
    ''' address and file menus, which that method leaves alone.
    ''' </summary>
    Public Sub Control_Enable_True()
        txtPrgLoop.Enabled = True
        DataGridView1.ReadOnly = False
        cmbPrgMode.Enabled = True
        cmbAddr.Enabled = True
        frmMain.tsmiNew.Enabled = True
        frmMain.tsmiOpen.Enabled = True
        frmMain.tsmiSave.Enabled = True
        frmMain.tsmiImport.Enabled = True

        groupBox7.Enabled = True
        frmMain.tsmiConfig.Enabled = True
        frmMain.tsmiFunction.Enabled = True
    End Sub

    Public Sub Control_Enable_False()
        groupBox7.Enabled = False
        frmMain.tsmiConfig.Enabled = False
        frmMain.tsmiFunction.Enabled = False
    End Sub

    ''' <summary>
    ''' Output on swaps the two buttons and locks configuration through Control_Enable_False.
    ''' </summary>
    Public Sub Get_OutOn()
        btnOutOn.Enabled = False
        btnOutOff.Enabled = True
        btnOutOn.BackColor = Color.LightGray
        btnOutOff.BackColor = Color.PowderBlue

        Control_Enable_False()
    End Sub

    ''' <summary>
    ''' Only the buttons change here. The group and menus locked at output-on stay locked until
    ''' Control_Enable_True runs.
    ''' </summary>
    Public Sub Get_OutOff()
        btnOutOn.Enabled = True
        btnOutOff.Enabled = False
        btnOutOff.BackColor = Color.LightGray
        btnOutOn.BackColor = Color.LightPink
    End Sub

    Public Sub Get_PrgStart()
        btnPrgStart.Enabled = False
        btnPrgStart.BackColor = Color.LightGray
        btnPrgStop.Enabled = True
        btnPrgStop.BackColor = Color.LightBlue
        ' Pause is enabled only while a program runs, and Get_PrgStop disables it again.
        btnPrgPause.Enabled = True

    End Sub

    Public Sub Get_PrgStop()
        btnPrgStart.Enabled = True
        btnPrgStart.BackColor = Color.LightPink
        btnPrgStop.Enabled = False
        btnPrgStop.BackColor = Color.LightGray
        btnPrgPause.Enabled = False

        ' On stop, both the spin boxes and pspCtrl return to the values frmMain.ResetCv and
        ' ResetCc give.
        udVolt.Text = frmMain.ResetCv()
        udCurr.Text = frmMain.ResetCc()
        pspCtrl.dblVolt = frmMain.ResetCv()
        pspCtrl.dblCurr = frmMain.ResetCc()

        udVolt.BackColor = SystemColors.Window
        udCurr.BackColor = SystemColors.Window

        ' A nonzero lngPauseDateTime marks a pause in progress. Its length in ticks is added to
        ' the running pause total and the mark is cleared, so stopping while paused still counts
        ' that pause.
        If frmMain.lngPauseDateTime <> 0 Then
            frmMain.lngPauseElapsedTime += (System.DateTime.Now.Ticks - frmMain.lngPauseDateTime)
            frmMain.lngPauseDateTime = 0
        End If

    End Sub

    Private Sub chkProgStop_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkProgStop.CheckedChanged
        frmMain.chkProgStop_CheckedChanged(chkProgStop.Checked)
    End Sub

    Private Sub cmbAddr_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbAddr.DropDownClosed
        ' The combo index starts at 0 while intDevAddr starts at 1. A different pick is undone:
        ' with intDevAddr 3 the index goes back to 2.
        If Not intDevAddr = cmbAddr.SelectedIndex + 1 Then
            cmbAddr.SelectedIndex = intDevAddr - 1
        End If
    End Sub

    ''' <summary>
    ''' Puts the form back in its disconnected state: controls unlocked, program buttons and
    ''' setpoints reset, and the status bar shows the not-connected text.
    ''' </summary>
    Public Sub cmbAddr_Enab_True()
        Call Control_Enable_True()
        Call Get_PrgStop()
        frmMain.ToolStripStatusLabel1.Text = "(未接続)"
        cmbAddr.Enabled = True
    End Sub

    Private Sub cmbAddr_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmbAddr.MouseWheel
        ' Marks the wheel event as handled so scrolling over the combo cannot change the address.
        CType(e, System.Windows.Forms.HandledMouseEventArgs).Handled = True
    End Sub

    Private Sub txtScrollRow_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtScrollRow.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                ' The round trip through CInt normalises the text, so "007" becomes "7". An empty
                ' box throws and goes to the Catch.
                txtScrollRow.Text = CInt(txtScrollRow.Text).ToString 'カラ文字列変換はエラーになる

                ' Clamps the row number to 1..PRG_ROW_SHOW_MAX. The grid uses zero-based rows,
                ' hence the -1 below.
                If CInt(txtScrollRow.Text) < 1 Then
                    txtScrollRow.Text = "1"
                ElseIf frmMain.PRG_ROW_SHOW_MAX < CInt(txtScrollRow.Text) Then
                    txtScrollRow.Text = frmMain.PRG_ROW_SHOW_MAX.ToString
                End If
                ' Keeps the current column, moves to the requested row and scrolls so that row is
                ' at the top.
                DataGridView1.CurrentCell = DataGridView1.Item(DataGridView1.CurrentCellAddress.X, CInt(txtScrollRow.Text) - 1)
                DataGridView1.FirstDisplayedScrollingRowIndex = CInt(txtScrollRow.Text) - 1
            End If
        Catch ex As Exception
            ' Any failure, including a row past the grid's end, falls back to row 1.
            txtScrollRow.Text = "1"
            DataGridView1.CurrentCell = DataGridView1.Item(DataGridView1.CurrentCellAddress.X, CInt(txtScrollRow.Text) - 1)
            DataGridView1.FirstDisplayedScrollingRowIndex = CInt(txtScrollRow.Text) - 1
        End Try
    End Sub

    Private Sub txtScrollRow_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScrollRow.KeyPress
        ' Only digits, backspace and "." get through. A typed "1.5" is later rounded by CInt.
        If (e.KeyChar < "0"c Or e.KeyChar > "9"c) And Not e.KeyChar = vbBack And Not e.KeyChar = "." Then
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_CellEnter_ShowRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellEnter
        ' Shows the entered cell's row as a one-based number, the same numbering the Enter handler
        ' reads back.
        txtScrollRow.Text = (DataGridView1.CurrentCellAddress.Y + 1).ToString
    End Sub


End Class
