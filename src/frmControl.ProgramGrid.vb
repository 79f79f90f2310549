' The program table grid keeps its data outside the control, in four string arrays: DataGridCol0
' for voltage, DataGridCol1 for current, DataGridCol2 for time and DataGridCol3 for the step type.
' CellValueNeeded reads those arrays whenever a cell is drawn and colors voltage and current cells
' against hardware and software limits. Typing, pasting, cutting and deleting write the arrays
' back, most of them through CellDataCheck. CellDataCheck takes its target cell from the form
' fields intCol and intRow, so callers set both before each call, and a paste clears blnCheckCell
' and sets blnDownCtrV to switch off clamping and cell validation while it runs. After a change
' the program view is rechecked with Check_Prog, and GetProgramIndexEnd turns the complete rows
' into prCtrl entries and resets pmCtrl for a run.
Imports System.Text
Imports System.Text.RegularExpressions

Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

#Region "DataGridView Event"

    ''' <summary>
    ''' Supplies each cell's value on demand from the column arrays and sets its back color. A
    ''' voltage or current above the hardware maximum is red, one outside the software window while
    ''' soft limits are on is orange, and anything else, including an empty cell, is white. The
    ''' event fires for every column, so each case handles only its own index. Any failure, such as
    ''' stored text that CDbl cannot convert, leaves the cell blank.
    ''' </summary>
    Private Sub DataGridView1_CellValueNeeded(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellValueEventArgs) _
        Handles DataGridView1.CellValueNeeded

        Try
            ' A cell being edited keeps its text in the editor, and supplying a value here would
            ' overwrite what the user is typing.
            If DataGridView1.Item(e.ColumnIndex, e.RowIndex).IsInEditMode Then
                Exit Sub
            End If

            '   ColumnIndexがある値でこの列の時代入！
            '   ＊＊違う列のCellValueNeedは反応するから要注意！＊＊

            Select Case e.ColumnIndex
                Case 0
                    If DataGridCol0(e.RowIndex) = vbNullString Then
                        e.Value = Nothing
                        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White

                    Else
                        ' Formatting zero with "F" and the digit count gives a pattern such as
                        ' "0.00" for two digits, which Format then uses to round to the displayed
                        ' precision.
                        Dim strMainFormat As String = 0.ToString("F" & pspCtrl.intVolt_Digit.ToString)
                        Dim MAX_volt As Double, blnSoftVoltLim As Boolean, dblSoftVoltMAX As Double, dblSoftVOltMIN As Double
                        MAX_volt = pspCtrl.dblVolt_MAX
                        blnSoftVoltLim = frmMain.SWLimit.blnSoftVoltLim
                        dblSoftVoltMAX = frmMain.SWLimit.dblSoftVoltMAX
                        dblSoftVOltMIN = frmMain.SWLimit.dblSoftVoltmin

                        e.Value = DataGridCol0(e.RowIndex)

                        ' The maximum is rounded to the display digits before the comparison. With
                        ' one digit and a maximum of 20.04 the limit becomes 20.0, so a cell of
                        ' "20.0" stays white and "20.1" turns red.
                        If CDbl(e.Value) > Double.Parse(Format(MAX_volt, strMainFormat)) Then
                            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Red

                        ElseIf blnSoftVoltLim = True Then
                            ' The lower soft limit applies only when it is below the hardware
                            ' maximum. A value above the soft maximum or below that minimum is
                            ' shown in orange but left as stored.
                            If dblSoftVoltMAX < CDbl(e.Value) Then
                                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Orange
                            ElseIf dblSoftVOltMIN < MAX_volt AndAlso CDbl(e.Value) < dblSoftVOltMIN Then
                                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Orange
                            Else
                                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                            End If
                        Else
                            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                        End If
                    End If
                ' Current mirrors the voltage case, using the current digit count, the current
                ' hardware maximum and the current soft limits.
                Case 1
                    If DataGridCol1(e.RowIndex) = vbNullString Then
                        e.Value = Nothing
                        DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                    Else
                        Dim strMainFormat As String = 0.ToString("F" & pspCtrl.intCurr_Digit.ToString)
                        Dim MAX_curr As Double, blnSoftCurrLim As Boolean, dblSoftCurrMAX As Double, dblSoftCurrMIN As Double
                        MAX_curr = pspCtrl.dblCurr_MAX
                        blnSoftCurrLim = frmMain.SWLimit.blnSoftCurrLim
                        dblSoftCurrMAX = frmMain.SWLimit.dblSoftCurrMAX
                        dblSoftCurrMIN = frmMain.SWLimit.dblSoftCurrmin

                        e.Value = DataGridCol1(e.RowIndex)

                        If CDbl(e.Value) > Double.Parse(Format(MAX_curr, strMainFormat)) Then
                            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Red

                        ElseIf blnSoftCurrLim = True Then
                            If dblSoftCurrMAX < CDbl(e.Value) Then
                                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Orange
                            ElseIf dblSoftCurrMIN < MAX_curr AndAlso CDbl(e.Value) < dblSoftCurrMIN Then
                                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.Orange
                            Else
                                DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                            End If
                        Else
                            DataGridView1.Item(e.ColumnIndex, e.RowIndex).Style.BackColor = Color.White
                        End If
                    End If
                ' Time and type are shown as stored, with no coloring.
                Case 2
                    e.Value = DataGridCol2(e.RowIndex)
                Case 3
                    e.Value = DataGridCol3(e.RowIndex)
            End Select

        Catch ex As Exception
            e.Value = Nothing
        End Try

    End Sub
    ''' <summary>
    ''' Draws the row number, starting at 1, in each row header and leaves all other cells to the
    ''' default painting.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) _
        Handles DataGridView1.CellPainting
        Dim rect As Rectangle

        '列ボタンの時
        If e.ColumnIndex < 0 And e.RowIndex >= 0 Then
            'ColumnHeadersVisibleの設定に関係なく行ヘッダすべてをペイントする。
            '行ヘッダのセルを描画する
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            '上左右に少し間を開けて描画する
            rect = e.CellBounds
            ' Shrinking the rectangle by 2 pixels on every side keeps the number off the header
            ' border.
            rect.Inflate(-2, -2)
            'セルを描画する
            TextRenderer.DrawText(e.Graphics, (e.RowIndex + 1).ToString(), _
                e.CellStyle.Font, rect, e.CellStyle.ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            'セルが描画されたことにする
            e.Handled = True
            Return
        End If

    End Sub
    ''' <summary>
    ''' Entering a cell of the combo box column named Column4 resets the current cell's back color
    ''' to white. The address comes from CurrentCellAddress rather than from the event arguments.
    ''' </summary>
    Private Sub DataGridView1_CellEnter(ByVal sender As Object, _
        ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) _
        Handles DataGridView1.CellEnter

        Dim dgv As DataGridView = CType(sender, DataGridView)
        ' コンボボックス・コラムの値が変更された時の動作
        If dgv.Columns(e.ColumnIndex).Name = "Column4" Then
            'DataGridComboBoxColumnのスタイルは行によって
            '異なる場合があるため、実際に配置されているコントロールの
            'DataGridViewCellStyleで、書式設定を行う
            If TypeOf dgv.Columns(e.ColumnIndex) Is _
                    DataGridViewComboBoxColumn Then

                Dim x As Integer = dgv.CurrentCellAddress.X
                Dim y As Integer = dgv.CurrentCellAddress.Y
                DataGridView1.Item(x, y).Style.BackColor = Color.White
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles the editing keys of the grid. Ctrl+C with everything selected is swallowed, and F2,
    ''' the menu key or Enter on the type column opens the type menu. Delete, Backspace and Ctrl+X
    ''' clear the selected cells, with Ctrl+X copying them first, and Ctrl+V pastes text into the
    ''' arrays cell by cell. The current column and row are read before any change, so a paste
    ''' starts at the cell that had focus.
    ''' </summary>
    Private Sub DataGridView1_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) _
            Handles DataGridView1.KeyDown

        ' Modifiersを調べて、方向キーを調べます。
        Dim dgv As DataGridView = CType(sender, DataGridView)

        Dim intColCurrent As Integer = dgv.CurrentCellAddress.X
        Dim intRowCurrent As Integer = dgv.CurrentCellAddress.Y

        ' A read-only grid ignores every key handled here, including paste and delete.
        If DataGridView1.ReadOnly Then
            Exit Sub
        End If
        'Ctrl+C
        If (e.Modifiers And Keys.Control) = Keys.Control AndAlso _
                e.KeyCode = Keys.C AndAlso _
                DataGridView1.AreAllCellsSelected(True) Then
            e.Handled = True
            Exit Sub
        End If
        If (e.KeyCode = Keys.F2 Or e.KeyCode = Keys.Apps _
            Or e.KeyCode = Keys.Return) AndAlso _
            DataGridView1.Columns(DataGridView1.CurrentCell.ColumnIndex).Name = "Column4" Then
            Dim rect As Rectangle = _
                DataGridView1.GetCellDisplayRectangle _
                (DataGridView1.CurrentCell.ColumnIndex, _
                    DataGridView1.CurrentCell.RowIndex, False)
            ' The menu opens one pixel left of the cell's left edge and one pixel above its bottom
            ' edge, so it appears just under the cell.
            Dim p As New Point(rect.Location.X - 1, rect.Location.Y + _
                rect.Size.Height - 1)

            Me.ContextMenuStrip1.Show(DataGridView1, p)

            ' Enter is marked handled so the grid does not also move to the next row. F2 and the
            ' menu key keep their default handling.
            If e.KeyCode = Keys.Return Then
                e.Handled = True
            End If
        End If

        'Delete key & Ctrl+X
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Back Or (e.Modifiers And Keys.Control) = Keys.Control And e.KeyCode = Keys.X Then
            ' Because And binds tighter than Or, the test above admits Delete, Backspace, or Ctrl
            ' together with X. All three clear the selection below, and only X copies first.
            Try
                If e.KeyCode = Keys.X Then
                    '全部選択されていた場合
                    If DataGridView1.AreAllCellsSelected(True) Then
                        ' With every cell selected, cut exits here before anything is copied or
                        ' cleared, so the arrays keep their values.
                        e.Handled = True
                        Exit Sub
                    End If
                    'クリップボードにコピーされた文字列を取得する
                    Clipboard.SetDataObject(Me.DataGridView1.GetClipboardContent)
                    ' The selection is put on the clipboard through the grid's own formatting,
                    ' then read back as plain text so that its row-header column can be removed
                    ' before the text is written again.
                    Dim d As IDataObject = Clipboard.GetDataObject()
                    Dim data As String = CStr(d.GetData(DataFormats.UnicodeText))

                    Dim aryData() As String = Split(data, vbCrLf)
                    Dim aryDatahai() As String = Split(data, vbTab)
                    Dim lngRowCount As Integer = UBound(aryData)
                    Dim lngColCount As Integer = UBound(aryDatahai)
                    lngColCount += 1

                    ' This detects whole rows copied with their row header, where each line has 5
                    ' tab-separated fields. One row has 4 tabs and no CRLF, so 5 fields and 5-5 = 0;
                    ' a block such as three columns by two rows also has 5 pieces, but a CRLF. Two
                    ' rows have 9 fields and one CRLF, so (9-5)/1 = 4. Or does not short-circuit,
                    ' but for one row it only divides doubles by zero, which gives NaN or infinity
                    ' rather than an exception.
                    If (lngColCount - 5 = 0 And lngRowCount = 0) Or (lngColCount - 5) / lngRowCount = 4.0 Then

                        For intCount As Integer = 0 To UBound(aryData) Step 1
                            ' Mid from position 2 drops the first character of every line, which
                            ' is the field left by the row header.
                            aryData(intCount) = Mid(aryData(intCount), 2)
                        Next

                        data = String.Join(vbCrLf, aryData)

                    End If
                    'クリップボードに文字列を設定する
                    Clipboard.SetText(data & vbCrLf)

                End If  'Ctrl+x
                'Nothing Data
                If DataGridView1.AreAllCellsSelected(True) Then

                    ' With the whole grid selected, the first PRG_ROW_SHOW_MAX entries of each
                    ' array are emptied at once instead of cell by cell.
                    Array.Clear(DataGridCol0, 0, frmMain.PRG_ROW_SHOW_MAX)
                    Array.Clear(DataGridCol1, 0, frmMain.PRG_ROW_SHOW_MAX)
                    Array.Clear(DataGridCol2, 0, frmMain.PRG_ROW_SHOW_MAX)
                    Array.Clear(DataGridCol3, 0, frmMain.PRG_ROW_SHOW_MAX)

                Else

                    ' Otherwise only the entries of the selected cells become Nothing, which
                    ' CellValueNeeded then shows as blank white cells. Cells right of column 3 are
                    ' ignored.
                    For Each c As DataGridViewCell In DataGridView1.SelectedCells
                        If c.ColumnIndex = 0 Then
                            DataGridCol0(c.RowIndex) = Nothing
                        ElseIf c.ColumnIndex = 1 Then
                            DataGridCol1(c.RowIndex) = Nothing
                        ElseIf c.ColumnIndex = 2 Then
                            DataGridCol2(c.RowIndex) = Nothing
                        ElseIf c.ColumnIndex = 3 Then
                            DataGridCol3(c.RowIndex) = Nothing
                        End If

                    Next

                End If

                Call frmMain.EndControlUpdate(DataGridView1)
                ' mblnEdit records that the program has been changed.
                mblnEdit = True

                ' The program view is updated only while it is shown. When Check_Prog leaves
                ' intProgEnd at -1, its plots are cleared and NothingProg is called.
                If frmProgView.Visible Then
                    Check_Prog()
                    If intProgEnd = -1 Then
                        frmProgView.Clear_All_Plot()
                        frmProgView.NothingProg()
                    End If
                End If

            Catch ex As Exception
            End Try
            'Ctrl+V
        ElseIf (e.Modifiers And Keys.Control) = Keys.Control And e.KeyCode = Keys.V Then

            ' The clipboard text is split into lines by CRLF and each line into cells by tab, then
            ' written starting at the cell that had focus.
            Dim d As IDataObject = Clipboard.GetDataObject()
            Dim data As String = CStr(d.GetData(DataFormats.UnicodeText))

            ' Clearing blnCheckCell stops CellDataCheck from clamping pasted voltage and current
            ' to the limits, and setting blnDownCtrV makes CellValidating skip its own check. Both
            ' flags are restored after the loop.
            blnCheckCell = False
            blnDownCtrV = True


            '   選択されたセルに貼り付け
            Dim ary() As String = Split(data, vbCrLf)
            ' The last CRLF piece is pasted only when it holds text. Text written back by this form
            ' always ends with CRLF, so that piece is empty there.
            For i As Integer = 0 To UBound(ary) - If(ary(UBound(ary)) = "", 1, 0)
                Dim ary2() As String = Split(ary(i), vbTab)
                For j As Integer = 0 To UBound(ary2)
                    ' Pieces that would fall right of column 3 or at or below row PRG_ROW_SHOW_MAX
                    ' are dropped. For example, pasting the text 1, tab, 2 and CRLF with the focus
                    ' at column 2, row 5 sends 1 to the time cell of row 5 and 2 to the type cell,
                    ' where CellDataCheck empties it because a number is not a type.
                    If intColCurrent + j < 4 And intRowCurrent + i < frmMain.PRG_ROW_SHOW_MAX Then
                        intCol = intColCurrent + j
                        intRow = intRowCurrent + i

                        ' intCol and intRow were set just above because CellDataCheck writes to
                        ' the array entry they name.
                        Call CellDataCheck(ary2(j))

                        DataGridView1(intColCurrent + j, intRowCurrent + i).Selected = True
                    End If
                Next
            Next i

            intCol = 0
            intRow = 0

            ' Because clamping was off, a pasted value above the hardware maximum stays in the
            ' array, and CellValueNeeded shows it in red.
            blnDownCtrV = False
            blnCheckCell = True

            Call frmMain.EndControlUpdate(DataGridView1)

            If frmProgView.Visible Then
                Check_Prog()
                If intProgEnd = -1 Then
                    frmProgView.Clear_All_Plot()
                    frmProgView.NothingProg()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' On release of the C key, this rewrites a copied selection without its row-header column, in
    ''' the same way as the cut path of KeyDown. Modifiers are not checked, so any release of C runs
    ''' this code. With all cells selected nothing changes, and any exception is swallowed.
    ''' </summary>
    Private Sub DataGridView1_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs) _
         Handles DataGridView1.KeyUp
        Try
            Select Case e.KeyCode
                Case Keys.C
                    If DataGridView1.AreAllCellsSelected(True) Then
                        Return
                    End If
                    'クリップボードにコピーされた文字列を取得する
                    Dim d As IDataObject = Clipboard.GetDataObject()
                    Dim str As String = CStr(d.GetData(DataFormats.UnicodeText))

                    Dim ary() As String = Split(str, vbCrLf)
                    Dim aryhai() As String = Split(str, vbTab)
                    Dim lngRowCount As Integer = UBound(ary)
                    Dim lngColCount As Integer = UBound(aryhai)
                    lngColCount += 1

                    If (lngColCount - 5 = 0 And lngRowCount = 0) Or (lngColCount - 5) / lngRowCount = 4.0 Then
                        str = str.Trim

                        For intCount As Integer = 0 To UBound(ary) Step 1
                            ary(intCount) = Mid(ary(intCount), 2)
                        Next

                        str = String.Join(vbCrLf, ary)

                    End If
                    ' The text is written back with a trailing CRLF, which the paste loop then
                    ' skips as an empty last line.
                    If str <> vbNullString Then
                        'クリップボードに文字列を設定する
                        Clipboard.SetText(str & vbCrLf)
                    End If
            End Select
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Checks a cell as its edit ends by passing the typed text through CellDataCheck for columns 0
    ''' to 2, then refreshes the program view. Column 3 is not checked here. Any exception cancels
    ''' the edit.
    ''' </summary>
    Private Sub DataGridView1_CellValidating(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles DataGridView1.CellValidating

        Dim dgv As DataGridView = CType(sender, DataGridView)
        Dim intColCurrent As Integer, intRowCurrent As Integer

        'Ctrl+V時はCellのバリデートは実行なし
        Try

            '   新規行の作成時はCheckを通さない
            ' Only a cell being edited is checked. Mono never sets IsCurrentCellDirty, while a cell
            ' that is dirty is always in edit mode.
            If e.RowIndex = dgv.NewRowIndex OrElse Not dgv.IsCurrentCellInEditMode Then
                Exit Sub
            End If

            intColCurrent = DataGridView1.CurrentCellAddress.X
            intRowCurrent = DataGridView1.CurrentCellAddress.Y
            ' While a paste runs, blnDownCtrV is set and no check is made here, because the paste
            ' loop checks each pasted value itself.
            If blnDownCtrV = False Then

                ' A -1 address means there is no current cell, which the tab change avoids by
                ' selecting the grid.
                If intColCurrent = -1 Or intRowCurrent = -1 Then Exit Sub
                If Not intColCurrent = 3 Then  '3列目以外の場合の値のチェック
                    intCol = intColCurrent
                    intRow = intRowCurrent
                    Call CellDataCheck(e.FormattedValue.ToString)
                End If 'Column4_Edit

            End If 'Downボタン・ペースと以外のチェック

            If frmProgView.Visible Then
                Check_Prog()
                If intProgEnd = -1 Then
                    frmProgView.Clear_All_Plot()
                    frmProgView.NothingProg()
                End If
            End If

        Catch ex As Exception
            dgv.CancelEdit()
        End Try

    End Sub

    ''' <summary>
    ''' When the program view is shown, this calls Clear_Plot and then marks each selected row in
    ''' the view through SelectRow and BackColor_Chenge.
    ''' </summary>
    Private Sub DataGridView1_CellMouseUp(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
    Handles DataGridView1.CellMouseUp
        ' These locals hide the form fields of the same names, so this handler does not disturb
        ' the cell position that CellDataCheck reads.
        Dim intCol As Integer, intRow As Integer

        If frmProgView.Visible Then

            '選択されている列の取得
            intCol = DataGridView1.CurrentCellAddress.X
            intRow = DataGridView1.CurrentCellAddress.Y

            Call frmProgView.Clear_Plot()

            Dim i As Integer
            ' Rows 0 to 99 are read, so the grid must hold at least 100 rows. With several rows
            ' selected, BackColor_Chenge runs once for each, and SelectRow ends at the last one.
            For i = 0 To 99  '行数取得
                If DataGridView1.Rows(i).Selected Then
                    SelectRow = i
                    '   Select行を#8084FFへ
                    Call frmProgView.BackColor_Chenge()
                End If
            Next i
        End If

    End Sub


    ''' <summary>
    ''' Fills the text box editor with the stored text of the voltage, current or time entry, so
    ''' editing starts from the array value. AppendText adds to any text the editor already holds. A
    ''' failure such as a row index outside the arrays is swallowed by the empty Catch.
    ''' </summary>
    Private Sub DataGridView1_EditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs) Handles DataGridView1.EditingControlShowing

        ' 編集のために表示されているコントロールを取り出す
        If TypeOf e.Control Is DataGridViewTextBoxEditingControl Then

            ' 編集のために表示されているコントロールを取り出すでしょ…
            Dim tb As DataGridViewTextBoxEditingControl = CType(e.Control, DataGridViewTextBoxEditingControl)
            Dim intCellCol As Integer, intCellRow As Integer
            intCellCol = DataGridView1.CurrentCellAddress.X
            intCellRow = DataGridView1.CurrentCellAddress.Y
            '　編集のソースに設定したデータソースから値を
            ' 取得表示
            Try
                If intCellCol = 0 Then
                    tb.AppendText(DataGridCol0(intCellRow))
                ElseIf intCellCol = 1 Then
                    tb.AppendText(DataGridCol1(intCellRow))
                ElseIf intCellCol = 2 Then
                    tb.AppendText(DataGridCol2(intCellRow))
                End If
            Catch ex As Exception

            End Try

        End If

    End Sub
    ''' <summary>
    ''' Stores one checked value for the cell named by intCol and intRow. Text that is missing,
    ''' holds a tab, fails the number pattern, has more than one dot or is a lone dot takes the
    ''' first branch. Numeric text takes the second branch, where it is formatted and, while
    ''' blnCheckCell is set, clamped. mblnEdit is set on every call.
    ''' </summary>
    Public Sub CellDataCheck(ByVal strValue As String)

        mblnEdit = True

        If strValue Is Nothing OrElse strValue.IndexOf(vbTab) > -1 _
                OrElse Not number.IsMatch(strValue) _
                OrElse Not (CountChar(strValue, "."c) <= 1 AndAlso strValue <> ".") Then
            ' For non-numeric input, a voltage or current entry is emptied when the text does not
            ' parse at all and set to a formatted zero when it parses to zero or less. Other
            ' parseable text leaves the entry unchanged. The time is always emptied, and the type
            ' keeps only its three exact labels.
            Select Case intCol
                Case 0
                    Dim douValue As Double
                    If Double.TryParse(strValue, douValue) = False Then
                        DataGridCol0(intRow) = Nothing
                    ElseIf douValue <= 0 Then
                        DataGridCol0(intRow) = 0.ToString("F" & pspCtrl.intVolt_Digit.ToString)
                    End If
                Case 1
                    Dim douValue As Double
                    If Double.TryParse(strValue, douValue) = False Then
                        DataGridCol1(intRow) = Nothing

                    ElseIf douValue <= 0 Then
                        DataGridCol1(intRow) = 0.ToString("F" & pspCtrl.intCurr_Digit.ToString)

                    End If
                Case 2
                    DataGridCol2(intRow) = Nothing
                Case 3
                    If strValue = "ステップ" Then
                        DataGridCol3(intRow) = "ステップ"
                    ElseIf strValue = "スイープ" Then
                        DataGridCol3(intRow) = "スイープ"
                    ElseIf strValue = "OUT OFF" Then
                        DataGridCol3(intRow) = "OUT OFF"
                    Else
                        DataGridCol3(intRow) = Nothing
                    End If
            End Select
        Else
            ' For numeric input, a number typed into the type column empties it, and Case Else
            ' handles the current column.
            Select Case intCol
                Case 3
                    DataGridCol3(intRow) = Nothing
                Case 2
                    ' Time is clamped to the limits as rounded by str_TIME_FORMAT, then stored in
                    ' that format.
                    If CDbl(strValue) < Double.Parse(Format(dbl_TIME_MIN, str_TIME_FORMAT)) Then
                        DataGridCol2(intRow) = Format(dbl_TIME_MIN, str_TIME_FORMAT)
                    ElseIf CDbl(strValue) > Double.Parse(Format(dbl_TIME_MAX, str_TIME_FORMAT)) Then
                        DataGridCol2(intRow) = Format(dbl_TIME_MAX, str_TIME_FORMAT)
                    Else
                        DataGridCol2(intRow) = Format(CDbl(strValue), str_TIME_FORMAT)
                    End If
                Case 0
                    Dim strFormat As String
                    Dim MAX_volt As Double, blnSoftVoltLim As Boolean, dblSoftVoltMAX As Double, dblSoftVOltMIN As Double
                    strFormat = 0.ToString("F" & pspCtrl.intVolt_Digit.ToString)
                    MAX_volt = pspCtrl.dblVolt_MAX
                    blnSoftVoltLim = frmMain.SWLimit.blnSoftVoltLim
                    dblSoftVoltMAX = frmMain.SWLimit.dblSoftVoltMAX
                    dblSoftVOltMIN = frmMain.SWLimit.dblSoftVoltmin

                    ' Zero or negative voltage is stored as a formatted zero. A positive value is
                    ' rounded to the voltage digits and then, while blnCheckCell is set, limited.
                    ' With two digits and a hardware maximum of 30, an input of 35 becomes "35.00"
                    ' and then "30.00". With soft limits on and a soft maximum of 20, an input of
                    ' 25 becomes "20.00".
                    If CDbl(strValue) <= 0 Then
                        DataGridCol0(intRow) = Format(0, strFormat)
                    Else
                        DataGridCol0(intRow) = Format(CDbl(strValue), strFormat)

                        ' A value below the soft minimum is raised to it only when that minimum is
                        ' under the hardware maximum.
                        If blnCheckCell Then
                            If CDbl(DataGridCol0(intRow)) > Double.Parse(Format(MAX_volt, strFormat)) Then
                                DataGridCol0(intRow) = Format(MAX_volt, strFormat)

                            ElseIf blnSoftVoltLim = True Then
                                If dblSoftVoltMAX < CDbl(DataGridCol0(intRow)) Then
                                    DataGridCol0(intRow) = Format(dblSoftVoltMAX, strFormat)
                                ElseIf dblSoftVOltMIN < MAX_volt AndAlso CDbl(DataGridCol0(intRow)) < dblSoftVOltMIN Then
                                    DataGridCol0(intRow) = Format(dblSoftVOltMIN, strFormat)
                                End If
                            End If
                        End If


                    End If
                Case Else
                    Dim strFormat As String
                    Dim MAX_curr As Double, blnSoftCurrLim As Boolean, dblSoftCurrMAX As Double, dblSoftCurrMIN As Double

                    strFormat = 0.ToString("F" & pspCtrl.intCurr_Digit.ToString)
                    MAX_curr = pspCtrl.dblCurr_MAX
                    blnSoftCurrLim = frmMain.SWLimit.blnSoftCurrLim
                    dblSoftCurrMAX = frmMain.SWLimit.dblSoftCurrMAX
                    dblSoftCurrMIN = frmMain.SWLimit.dblSoftCurrmin
                    ' Current follows the same steps with the current digit count, the current
                    ' hardware maximum and the current soft limits.
                    If CDbl(strValue) <= 0 Then
                        DataGridCol1(intRow) = Format(0, strFormat)
                    Else
                        DataGridCol1(intRow) = Format(CDbl(strValue), strFormat)

                        If blnCheckCell Then
                            If CDbl(DataGridCol1(intRow)) > Double.Parse(Format(MAX_curr, strFormat)) Then
                                DataGridCol1(intRow) = Format(MAX_curr, strFormat)

                            ElseIf blnSoftCurrLim = True Then
                                If dblSoftCurrMAX < CDbl(DataGridCol1(intRow)) Then
                                    DataGridCol1(intRow) = Format(dblSoftCurrMAX, strFormat)
                                ElseIf dblSoftCurrMIN < MAX_curr AndAlso CDbl(DataGridCol1(intRow)) < dblSoftCurrMIN Then
                                    DataGridCol1(intRow) = Format(dblSoftCurrMIN, strFormat)
                                End If
                            End If
                        End If


                    End If
            End Select
        End If

    End Sub

#End Region

    ''' <summary>
    ''' Builds the run table from the grid. Starting at row 0, it fills prCtrl with voltage,
    ''' current, time and type until the first incomplete row, then resets pmCtrl for a new run and
    ''' returns the number of rows taken. pmCtrl.intMode is set from the mode combo first because
    ''' the row test depends on it.
    ''' </summary>
    Private Function GetProgramIndexEnd() As Integer

        pmCtrl.intMode = cmbPrgMode.SelectedIndex

        Dim intCount As Integer
        ' In CV mode a row needs voltage, time and type, and in CC mode it needs current, time and
        ' type; in any other mode no row stops the loop. For example, with rows 0 to 2 complete
        ' and row 3 lacking a time, the loop exits at intCount = 3, and 3 is returned. If no row
        ' stops it, intCount ends at PRG_ROW_MAX + 1.
        For intCount = 0 To frmMain.PRG_ROW_MAX  '行数取得
            If pmCtrl.intMode = frmMain.MODE_CV Then
                If DataGridCol0(intCount) = vbNullString Then
                    Exit For
                ElseIf DataGridCol2(intCount) = vbNullString Then
                    Exit For
                ElseIf DataGridCol3(intCount) = vbNullString Then
                    Exit For
                End If
            ElseIf pmCtrl.intMode = frmMain.MODE_CC Then
                If DataGridCol1(intCount) = vbNullString Then
                    Exit For
                ElseIf DataGridCol2(intCount) = vbNullString Then
                    Exit For
                ElseIf DataGridCol3(intCount) = vbNullString Then
                    Exit For
                End If
            End If


            ' The value the mode does not set falls back to the hardware maximum when its cell is
            ' empty. CC rows without a voltage get dblVolt_MAX, and CV rows without a current get
            ' dblCurr_MAX.
            If pmCtrl.intMode = frmMain.MODE_CC And DataGridCol0(intCount) = Nothing Then
                prCtrl(intCount).dblVolt = pspCtrl.dblVolt_MAX
            Else
                prCtrl(intCount).dblVolt = CDbl(DataGridCol0(intCount))
            End If
            If pmCtrl.intMode = frmMain.MODE_CV And DataGridCol1(intCount) = Nothing Then
                prCtrl(intCount).dblCurr = pspCtrl.dblCurr_MAX
            Else
                prCtrl(intCount).dblCurr = CDbl(DataGridCol1(intCount))
            End If

            prCtrl(intCount).dblTime = CDbl(DataGridCol2(intCount))

            ' IndexOf accepts any text containing a type name. Unknown text falls back to PRG_STEP, the
            ' same as the first type.
            If DataGridCol3(intCount).IndexOf("ステップ") > -1 Then
                prCtrl(intCount).intCtrl = frmMain.PRG_STEP
            ElseIf DataGridCol3(intCount).IndexOf("スイープ") > -1 Then
                prCtrl(intCount).intCtrl = frmMain.PRG_SWEEP
            ElseIf DataGridCol3(intCount).IndexOf("OUT OFF") > -1 Then
                prCtrl(intCount).intCtrl = frmMain.PRG_OFF
            Else
                prCtrl(intCount).intCtrl = frmMain.PRG_STEP
            End If

        Next intCount

        pmCtrl.dblSlew = 0#
        pmCtrl.intIndex = 0
        ' intIndexEnd holds the number of rows filled, which is also the index of the first row
        ' not used.
        pmCtrl.intIndexEnd = intCount
        pmCtrl.intMode = cmbPrgMode.SelectedIndex
        pmCtrl.lngLap = 0
        pmCtrl.lngLoop = 1
        pmCtrl.pcProgramCtrl = frmMain.ProgramCtrlNum.CTRL_NONE
        ' CLng throws when the loop box does not hold a number, and the exception leaves this
        ' function.
        pmCtrl.lngLoopEnd = CLng(txtPrgLoop.Text)

        Return pmCtrl.intIndexEnd

    End Function


    ''' <summary>
    ''' Moving to the program tab focuses the grid and redraws the view plot. Moving to any other
    ''' tab resets the voltage and current boxes and pspCtrl from ResetCv and ResetCc, then calls
    ''' SWLimit_Property_check.
    ''' </summary>
    Private Sub tabControl_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles tabControl.SelectedIndexChanged
        If tabControl.SelectedIndex = 1 Then
            '   タブ切替時直接列・行を選択しないとIndex-1になる
            Me.DataGridView1.Select()
            If frmProgView.Visible Then
                Call frmProgView.Change_Plot()

            End If
        Else
            udVolt.Text = CStr(frmMain.ResetCv())
            udCurr.Text = CStr(frmMain.ResetCc())
            pspCtrl.dblVolt = frmMain.ResetCv()
            pspCtrl.dblCurr = frmMain.ResetCc()
            Call SWLimit_Property_check()
        End If
    End Sub

    ''' <summary>
    ''' Tab changes are vetoed before they happen. Page 0 cannot be entered while the loop box is
    ''' disabled, and page 1 cannot be entered while frmMain.blnSeqMode is set.
    ''' </summary>
    Private Sub tabControl_Selecting(sender As Object, e As TabControlCancelEventArgs) Handles tabControl.Selecting
        '   ProgramComboBoxのT/NON時No Access Tab1
        If e.TabPageIndex = 0 AndAlso Not txtPrgLoop.Enabled Then
            e.Cancel = True
            '   "Slew Rate & Chk/UnChk時No Access Tab2
        ElseIf e.TabPageIndex = 1 AndAlso frmMain.blnSeqMode Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' Passes the menu item's text to Change_ActColCell and commits the edit. It then moves to the
    ''' type cell of the next row unless this is the last row, so types can be chosen row after row.
    ''' </summary>
    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        Change_ActColCell(ToolStripMenuItem1.Text)
        DataGridView1.EndEdit()
        If DataGridView1.CurrentCell.RowIndex < DataGridView1.Rows.Count - 1 Then
            DataGridView1.CurrentCell = DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex + 1)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the first item, with this item's text.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        Change_ActColCell(ToolStripMenuItem2.Text)
        DataGridView1.EndEdit()
        If DataGridView1.CurrentCell.RowIndex < DataGridView1.Rows.Count - 1 Then
            DataGridView1.CurrentCell = DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex + 1)
        End If

    End Sub

    ''' <summary>
    ''' Same steps as the first item, with the third item's text.
    ''' </summary>
    Private Sub ToolStripMenuItem3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem3.Click
        Change_ActColCell(ToolStripMenuItem3.Text)
        DataGridView1.EndEdit()
        If DataGridView1.CurrentCell.RowIndex < DataGridView1.Rows.Count - 1 Then
            DataGridView1.CurrentCell = DataGridView1.Item(3, DataGridView1.CurrentCell.RowIndex + 1)
        End If

    End Sub


End Class
