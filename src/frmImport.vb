''' <summary>
''' Lets the user choose, from a delimited Shift_JIS text file shown in a grid, a start row, a
''' voltage column, a current column, a row interval, a control time and a mode, and then copies the
''' chosen values into frmControl's grid. On load, chk_new_line measures the line terminator and
''' parse_csv_file records the byte offset of each line in rowIndex; the grid's cells get no values,
''' and CellPainting draws each visible field by reading it through mmf from those offsets.
''' Context-menu items and text boxes set the 1-based selections, chk_overlap stops voltage and
''' current from sharing a column, and CellFormatting highlights them. btnOK_Click checks that the
''' needed values are set, suspends redraw of the target grid and runs copy_data, which walks
''' rowIndex from StartRow in steps of IntervalData.
''' </summary>
Public Class frmImport

    ''' <summary>
    ''' Each role is a separate bit, so chk_overlap can take Not of one role and test the remaining
    ''' roles with And.
    ''' </summary>
    Private Enum SrcCtrl
        bVoltage = 1
        bCurrent = 2
        bPower = 4 'NEED to define bitwise(2^n)!
    End Enum

    ''' <summary>
    ''' Caps the number of lines copy_data writes, and is the row count that copy_data clears to
    ''' Nothing in frmControl's columns after the copied lines.
    ''' </summary>
    Private Const MAX_ROW As Integer = 1048576
    Private Const MAX_COL As Integer = 100
    ''' <summary>
    ''' Number of decimal places used when CtlTimeData is formatted with the "F" format, both in its
    ''' text box and in the copied data.
    ''' </summary>
    Private Const CtlTimeDigit As Integer = 1

    ''' <summary>
    ''' Number of lines that parse_csv_file gave a following offset; row r (0-based) spans
    ''' rowIndex(r) up to rowIndex(r + 1).
    ''' </summary>
    Private row_count As Integer
    ''' <summary>
    ''' Byte length of the line terminator (1 or 2) found by chk_new_line; parse_csv_file adds it
    ''' after every line's byte count.
    ''' </summary>
    Private new_line As Integer
    ''' <summary>
    ''' Chosen from the first line in parse_csv_file: a tab if that line contains one, otherwise a
    ''' comma.
    ''' </summary>
    Private delimiter As Char

    ''' <summary>
    ''' Byte offset of the start of each line, indexed from 0; parse_csv_file stops before going
    ''' past the last index, 1250100.
    ''' </summary>
    Private rowIndex(1250100) As CMyData
    ''' <summary>
    ''' Created at the end of frmImport_Load and disposed in FormClosed; CellPainting and copy_data
    ''' read line text through it by offset and length.
    ''' </summary>
    Private mmf As CMyMMFile

    Private waitDlg As WaitDlg

    Private _file_path As String
    ''' <summary>
    ''' HandleRef keeps the managed owner of the window handle alive for the length of the native
    ''' call.
    ''' </summary>
    Public Declare Function SendMessage Lib "user32.dll" (ByVal hWnd As System.Runtime.InteropServices.HandleRef, _
                            ByVal msg As Integer, _
                            ByVal wParam As IntPtr, _
                            ByVal lParam As IntPtr) As IntPtr
    Private Const WM_SETREDRAW As Integer = &HB

    ''' <summary>
    ''' The selections below are 1-based, and -1 means not set; btnOK_Click refuses to copy while
    ''' any needed one is -1.
    ''' </summary>
    Public StartRow As Integer = -1
    Public VoltageCol As Integer = -1
    Public CurrentCol As Integer = -1
    Public IntervalData As Integer = -1
    Public CtlTimeData As Double = -1
    ''' <summary>
    ''' Replaced on load, when setting cmbBox_PrgMode.SelectedIndex to 0 raises
    ''' SelectedIndexChanged.
    ''' </summary>
    Public PrgMode As String = "ステップ"

    ''' <summary>
    ''' Grid row and column (0-based) of the last left click; the context-menu handlers add 1 to
    ''' store them.
    ''' </summary>
    Private SelectedRow As Integer
    Private SelectedCol As Integer

    ''' <summary>
    ''' Must be set before the form loads, because frmImport_Load parses this file at once.
    ''' </summary>
    Public WriteOnly Property FilePath() As String
        Set(ByVal value As String)
            _file_path = value
        End Set
    End Property

    Private Sub parse_csv_file()
        ' The file size becomes the progress maximum and the bound that decides whether a line's
        ' end still lies inside the file.
        Dim fi As System.IO.FileInfo = New System.IO.FileInfo(_file_path)
        Dim tot_size As Integer = fi.Length
        Dim idx As Integer
        Dim accum_size As Integer
        Dim str As String
        Dim ja_JP As System.Globalization.CultureInfo

        ' new_line must be known before any offset is added up below.
        chk_new_line()

        accum_size = 0

        waitDlg.ProgressMax = tot_size
        waitDlg.Show()

        ja_JP = New System.Globalization.CultureInfo("ja-JP")

        idx = 0
        ' Offsets are summed from Shift_JIS byte counts of each decoded line, so the reader uses
        ' the same encoding as the count on each line.
        Using sr As New System.IO.StreamReader(_file_path, System.Text.Encoding.GetEncoding("shift_jis"))
            ' Row 0 starts at byte 0.
            rowIndex(idx) = New CMyData(accum_size)

            ' Stops at end of stream or when the next entry would pass the last index of rowIndex.
            Do Until sr.EndOfStream Or idx >= 1250100

                str = sr.ReadLine()

                ' Only the first line decides the delimiter for the whole file.
                If idx = 0 Then
                    If str.Contains((vbTab)) Then
                        delimiter = vbTab
                    Else
                        delimiter = ","c
                    End If
                End If

                'Textエンコードのバイト桁数確認
                accum_size += System.Text.Encoding.GetEncoding("Shift_JIS").GetByteCount(str) + new_line

                ' Example with CRLF (new_line = 2): the line "1,2" counts 3 + 2 = 5, so
                ' rowIndex(1) = 5 is where the second line starts. A line whose sum would go past
                ' the file size gets no entry.
                If accum_size <= tot_size Then
                    idx += 1
                    rowIndex(idx) = New CMyData(accum_size)
                    waitDlg.ProgressValue() = accum_size

                    ' Lets the wait dialog repaint and show progress during a long read.
                    System.Windows.Forms.Application.DoEvents()
                End If

            Loop
            ' idx is the number of entries written after rowIndex(0), so the grid gets one row per
            ' line that has both a start and an end offset.
            row_count = idx
        End Using

        waitDlg.ProgressValue() = tot_size
        System.Windows.Forms.Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Counts c by how much shorter the string gets when every c is removed: "1,2,3" is 5 long,
    ''' "123" is 3, giving 2.
    ''' </summary>
    Private Function count_char(ByVal str As String, ByVal c As Char) As Integer
        Return str.Length - str.Replace(c.ToString(), "").Length
    End Function

    ''' <summary>
    ''' Returns -1 if the line holds neither a comma nor a tab and -2 if it holds both; only when
    ''' exactly one kind is present does it set delimiter and return 0. "a,b\tc" gives -2.
    ''' </summary>
    Private Function discover_delimiter(ByVal str As String, ByRef delimiter As Char) As Integer
        Dim cc As Integer
        Dim ct As Integer

        cc = count_char(str, ","c)
        ct = count_char(str, vbTab)
        If cc = 0 And ct = 0 Then
            Return -1
        End If
        If cc = 0 And ct > 0 Then
            delimiter = vbTab
        ElseIf cc > 0 And ct = 0 Then
            delimiter = ","c
        Else
            Return -2
        End If

        Return 0
    End Function

    ''' <summary>
    ''' Reads bytes from the start of the file up to the end of the first line terminator (CR, LF
    ''' or CRLF), and stores its length. Throws if the file ends before any CR or LF is found.
    ''' </summary>
    Private Sub chk_new_line()
        Dim buf As Integer

        ' Counts bytes of the terminator only; bytes before the first CR or LF are read and
        ' skipped.
        new_line = 0

        Using fs As New System.IO.FileStream(_file_path, IO.FileMode.Open, IO.FileAccess.Read)
            Do
                buf = fs.ReadByte()
                If buf = -1 Then
                    If new_line > 0 Then
                        Exit Do
                    Else
                        Throw New InvalidCsvFoundException("改行コードを検出できませんでした")
                    End If
                ElseIf buf = 13 And new_line = 0 Then
                    new_line += 1
                ElseIf buf = 10 Then
                    ' LF ends the terminator, so a blank line after it is not counted.
                    new_line += 1
                    Exit Do
                Else 'buf = 13 = vbCr   buf = 10 = vbLf 
                    If new_line > 0 Then
                        Exit Do
                    End If
                End If
            Loop
        End Using

    End Sub

    Private Sub frmImport_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim idx As Integer

        ' The cursor is restored on both the success and the failure path below.
        Dim cur_mode As System.Windows.Forms.Cursor = System.Windows.Forms.Cursor.Current
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            ' parse_csv_file sets ProgressMax and shows the dialog; only its fixed settings are
            ' made here.
            waitDlg = New WaitDlg()
            waitDlg.Owner = Me
            waitDlg.ProgressMin = 0
            waitDlg.ProgressValue = 0
            waitDlg.MainMsg = "ファイルを読み込んでいます……"
            parse_csv_file()
        Catch ex As Exception
            waitDlg.Close()
            System.Windows.Forms.Cursor.Current = cur_mode
            MessageBox.Show(ex.Message, Me.GetType.Assembly.GetName.Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End Try

        System.Windows.Forms.Cursor.Current = cur_mode
        waitDlg.Close()

        ' Setting the index raises SelectedIndexChanged, which copies the first mode into PrgMode.
        cmbBox_PrgMode.SelectedIndex = 0

        ' The grid always has MAX_COL columns, however many fields the lines hold, and one row per
        ' counted line; its cells are drawn in CellPainting rather than stored.
        Me.DataGridView1.ColumnCount = MAX_COL
        Me.DataGridView1.RowCount = row_count
        Me.DataGridView1.RowHeadersWidth = 60
        For idx = 0 To Me.DataGridView1.Columns.Count - 1
            Me.DataGridView1.Columns(idx).SortMode = DataGridViewColumnSortMode.NotSortable
            ' Width reuses MAX_COL, so each column is 100 pixels wide.
            Me.DataGridView1.Columns(idx).Width = MAX_COL
        Next

        SelectedCol = 0
        SelectedRow = 0
        DataGridView1(0, 0).Selected = True

        ' Opened with the terminator length, so it exists before the grid first paints its cells.
        mmf = New CMyMMFile(_file_path, new_line)

    End Sub

    Private Sub frmImport_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        rowIndex = Nothing
        If Not mmf Is Nothing Then
            mmf.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Removes every double quote anywhere in the text and then trims whitespace, so "\" 1.5 \""
    ''' becomes "1.5".
    ''' </summary>
    Private Function my_trim(ByVal str As String) As String
        str = str.Replace("""", "")
        str = str.Trim
        Return str
    End Function

    ''' <summary>
    ''' Each case paints the default cell parts first and then draws its own text, with Handled set
    ''' so the grid adds nothing more.
    ''' </summary>
    Private Sub DataGridView1_CellPainting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellPaintingEventArgs) Handles DataGridView1.CellPainting
        Dim row As Integer
        Dim col As Integer
        Dim val As String
        Dim my_str As String
        Dim rc As System.Drawing.Rectangle

        If 0 <= e.RowIndex And 0 <= e.ColumnIndex Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            col = e.ColumnIndex
            row = e.RowIndex
            ' Both the row's start and the next row's start are needed to get its byte length; if
            ' either entry is missing, the grid paints the cell normally.
            If Not rowIndex(row) Is Nothing And Not rowIndex(row + 1) Is Nothing Then
                ' Passes the row's byte offset, its length including the terminator, the 0-based
                ' column and the delimiter.
                val = mmf.GetItem(rowIndex(row).Val, rowIndex(row + 1).Val - rowIndex(row).Val, col, delimiter)
                my_str = my_trim(val)

                rc = e.CellBounds
                ' Shrinking the rectangle by 2 pixels on each side keeps the text off the cell
                ' borders.
                rc.Inflate(-2, -2)
                TextRenderer.DrawText(e.Graphics, _
                    my_str, e.CellStyle.Font, rc, e.CellStyle.ForeColor, _
                    TextFormatFlags.Right Or TextFormatFlags.VerticalCenter Or TextFormatFlags.PreserveGraphicsClipping)
                e.Handled = True
            End If
        ElseIf e.RowIndex < 0 And 0 <= e.ColumnIndex Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            rc = e.CellBounds
            rc.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, _
                (e.ColumnIndex + 1).ToString, e.CellStyle.Font, rc, e.CellStyle.ForeColor, _
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.PreserveGraphicsClipping)
            e.Handled = True
        ElseIf e.ColumnIndex < 0 And 0 <= e.RowIndex Then
            e.Paint(e.ClipBounds, DataGridViewPaintParts.All)

            rc = e.CellBounds
            rc.Inflate(-2, -2)
            TextRenderer.DrawText(e.Graphics, _
                (e.RowIndex + 1).ToString, e.CellStyle.Font, rc, e.CellStyle.ForeColor, _
                TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.PreserveGraphicsClipping)
            e.Handled = True
        End If
    End Sub

    Private Sub DataGridView1_CellFormatting(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles DataGridView1.CellFormatting
        Dim row As Integer
        Dim col As Integer
        row = e.RowIndex
        col = e.ColumnIndex

        ' Selections are 1-based and grid indexes 0-based: with StartRow 3 and VoltageCol 2, grid
        ' cell (row 2, column 1) turns aqua.
        If 0 <= row And 0 <= col Then
            If StartRow <> -1 And StartRow = row + 1 Then
                If VoltageCol <> -1 And VoltageCol = col + 1 Then
                    e.CellStyle.BackColor = Color.Aqua
                End If
                ' Checked after voltage, so if both selections named one column the cell would end
                ' up orange.
                If CurrentCol <> -1 And CurrentCol = col + 1 Then
                    e.CellStyle.BackColor = Color.Orange
                End If
            End If
        End If


    End Sub

    Private Sub DataGridView1_CellMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles DataGridView1.CellMouseClick
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim row As Integer
            Dim col As Integer
            row = e.RowIndex
            col = e.ColumnIndex

            ' Header clicks have a negative index and open no menu.
            If 0 <= row And 0 <= col Then

                SelectedRow = row
                SelectedCol = col

                Dim pos As System.Drawing.Point = System.Windows.Forms.Cursor.Position()
                ' The menu opens at the cursor's screen position, and its items act on SelectedRow
                ' and SelectedCol.
                Me.ContextMenuStrip1.Show(pos.X, pos.Y)

            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears any role other than src that already uses column value, so one column is never both
    ''' voltage and current.
    ''' </summary>
    Private Sub chk_overlap(ByVal src As SrcCtrl, ByVal value As Integer)
        Dim ctl_mask As Integer

        ' Not clears src's own bit: for bVoltage (1) the mask is -2, so only the bCurrent test is
        ' true.
        ctl_mask = Not src

        If (ctl_mask And SrcCtrl.bVoltage) Then
            If VoltageCol <> -1 And VoltageCol = value Then
                VoltageCol = -1
                Me.txtBox_Voltage.Text = ""
            End If
        End If
        If (ctl_mask And SrcCtrl.bCurrent) Then
            If CurrentCol <> -1 And CurrentCol = value Then
                CurrentCol = -1
                Me.txtBox_Current.Text = ""
            End If
        End If

    End Sub

    Private Sub tsmi_StartRow_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_StartRow.Click
        ' StartRow stores the 1-based row; the refresh repaints the highlight at its new place.
        If StartRow <> SelectedRow + 1 Then
            StartRow = SelectedRow + 1
            Me.txtBox_StartRow.Text = StartRow.ToString
            Me.DataGridView1.Refresh()
        End If
    End Sub

    Private Sub tsmi_Voltage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_Voltage.Click
        If VoltageCol <> SelectedCol + 1 Then

            ' Runs before VoltageCol changes, so a current selection on the same column is cleared
            ' first.
            chk_overlap(SrcCtrl.bVoltage, SelectedCol + 1)

            VoltageCol = SelectedCol + 1
            Me.txtBox_Voltage.Text = VoltageCol.ToString

            Me.DataGridView1.Refresh()
        End If
    End Sub

    Private Sub tsmi_Current_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmi_Current.Click
        If CurrentCol <> SelectedCol + 1 Then

            ' Runs before CurrentCol changes, so a voltage selection on the same column is cleared
            ' first.
            chk_overlap(SrcCtrl.bCurrent, SelectedCol + 1)

            CurrentCol = SelectedCol + 1
            Me.txtBox_Current.Text = CurrentCol.ToString

            Me.DataGridView1.Refresh()
        End If
    End Sub

    Private Sub cmbBox_PrgMode_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbBox_PrgMode.SelectedIndexChanged
        PrgMode = CType(Me.cmbBox_PrgMode.SelectedItem, String)
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text sets -1; numbers are clamped to 1 through row_count, so "0" gives
    ''' 1 and 999 with 500 rows gives 500. The box is then rewritten to show the stored value.
    ''' </summary>
    Private Sub chkSet_txtBox_StartRow()
        If Me.txtBox_StartRow.Text = "" Then
            StartRow = -1
        Else
            Dim temp_val As Integer
            If Integer.TryParse(Me.txtBox_StartRow.Text, temp_val) Then
                If temp_val < 1 Then
                    StartRow = 1
                ElseIf temp_val > row_count Then
                    StartRow = row_count
                Else
                    StartRow = temp_val
                End If
            Else
                StartRow = -1
            End If
        End If

        If StartRow = -1 Then
            Me.txtBox_StartRow.Text = ""
        Else
            Me.txtBox_StartRow.Text = StartRow.ToString
        End If
        Me.DataGridView1.Refresh()

    End Sub

    ''' <summary>
    ''' Enter applies the text at once; leaving the box applies it too, through the Leave handler.
    ''' </summary>
    Private Sub txtBox_StartRow_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBox_StartRow.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                chkSet_txtBox_StartRow()
            End If
        Catch ex As Exception
            Me.txtBox_StartRow.Text = ""
        End Try

    End Sub

    Private Sub txtBox_StartRow_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox_StartRow.Leave
        chkSet_txtBox_StartRow()

    End Sub

    ''' <summary>
    ''' Numbers are clamped to 1 through MAX_COL before chk_overlap runs, so a clamped value also
    ''' clears a current selection on that column.
    ''' </summary>
    Private Sub chkSet_txtBox_Voltage()
        If Me.txtBox_Voltage.Text = "" Then
            VoltageCol = -1
        Else
            Dim temp_val As Integer
            Dim temp_col As Integer
            If Integer.TryParse(Me.txtBox_Voltage.Text, temp_val) Then
                If temp_val < 1 Then
                    temp_col = 1
                ElseIf temp_val > MAX_COL Then
                    temp_col = MAX_COL
                Else
                    temp_col = temp_val
                End If

                chk_overlap(SrcCtrl.bVoltage, temp_col)
                VoltageCol = temp_col
            Else
                VoltageCol = -1
            End If
        End If
        If VoltageCol = -1 Then
            Me.txtBox_Voltage.Text = ""
        Else
            Me.txtBox_Voltage.Text = VoltageCol.ToString
        End If

        Me.DataGridView1.Refresh()
    End Sub

    Private Sub txtBox_Voltage_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBox_Voltage.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                chkSet_txtBox_Voltage()
            End If
        Catch ex As Exception
            Me.txtBox_Voltage.Text = ""
        End Try

    End Sub

    Private Sub txtBox_Voltage_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox_Voltage.Leave
        chkSet_txtBox_Voltage()

    End Sub

    ''' <summary>
    ''' Same rules as chkSet_txtBox_Voltage, with the roles swapped: a clamped column clears a
    ''' voltage selection on the same column.
    ''' </summary>
    Private Sub chkSet_txtBox_Current()
        If Me.txtBox_Current.Text = "" Then
            CurrentCol = -1
        Else
            Dim temp_val As Integer
            Dim temp_col As Integer
            If Integer.TryParse(Me.txtBox_Current.Text, temp_val) Then
                If temp_val < 1 Then
                    temp_col = 1
                ElseIf temp_val > MAX_COL Then
                    temp_col = MAX_COL
                Else
                    temp_col = temp_val
                End If

                chk_overlap(SrcCtrl.bCurrent, temp_col)
                CurrentCol = temp_col
            Else
                CurrentCol = -1
            End If
        End If

        If CurrentCol = -1 Then
            Me.txtBox_Current.Text = ""
        Else
            Me.txtBox_Current.Text = CurrentCol.ToString
        End If

        Me.DataGridView1.Refresh()

    End Sub

    Private Sub txtBox_Current_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBox_Current.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                chkSet_txtBox_Current()
            End If
        Catch ex As Exception
            Me.txtBox_Current.Text = ""
        End Try
    End Sub

    Private Sub txtBox_Current_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox_Current.Leave
        chkSet_txtBox_Current()
    End Sub

    ''' <summary>
    ''' Clamped to 1 through MAX_ROW; no grid refresh follows, since nothing drawn depends on the
    ''' interval.
    ''' </summary>
    Private Sub chkSet_txtBox_Interval()
        If Me.txtBox_Interval.Text = "" Then
            IntervalData = -1
        Else
            Dim temp_val As Integer
            If Integer.TryParse(Me.txtBox_Interval.Text, temp_val) Then
                If temp_val < 1 Then
                    IntervalData = 1
                ElseIf temp_val > MAX_ROW Then
                    IntervalData = MAX_ROW
                Else
                    IntervalData = temp_val
                End If
            Else
                IntervalData = -1
            End If
        End If
        If IntervalData = -1 Then
            Me.txtBox_Interval.Text = ""
        Else
            Me.txtBox_Interval.Text = IntervalData.ToString
        End If

    End Sub

    Private Sub txtBox_Interval_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBox_Interval.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                chkSet_txtBox_Interval()
            End If
        Catch ex As Exception
            Me.txtBox_Interval.Text = ""
        End Try
    End Sub

    Private Sub txtBox_Interval_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox_Interval.Leave
        chkSet_txtBox_Interval()
    End Sub

    ''' <summary>
    ''' Clamped to 0.1 through 9999.9. The stored value keeps full precision while the box shows it
    ''' with CtlTimeDigit places, so 2.36 is kept but shown as "2.4".
    ''' </summary>
    Private Sub chkSet_txtBox_CtlTime()
        If Me.txtBox_CtlTime.Text = "" Then
            CtlTimeData = -1
        Else
            Dim temp_val As Double
            ' Parsed with the current culture, unlike the ja-JP parsing of file values in
            ' copy_data.
            If Double.TryParse(Me.txtBox_CtlTime.Text, temp_val) Then
                If temp_val < 0.1 Then
                    CtlTimeData = 0.1
                ElseIf temp_val > 9999.9 Then
                    CtlTimeData = 9999.9
                Else
                    CtlTimeData = temp_val
                End If
            Else
                CtlTimeData = -1
            End If
        End If
        If CtlTimeData = -1 Then
            Me.txtBox_CtlTime.Text = ""
        Else
            Me.txtBox_CtlTime.Text = CtlTimeData.ToString("F" + CtlTimeDigit.ToString)
        End If

    End Sub

    Private Sub txtBox_CtlTime_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBox_CtlTime.KeyDown
        Try
            If e.KeyData = Keys.Enter Then
                chkSet_txtBox_CtlTime()
            End If
        Catch ex As Exception
            Me.txtBox_CtlTime.Text = ""
        End Try

    End Sub

    Private Sub txtBox_CtlTime_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtBox_CtlTime.Leave
        chkSet_txtBox_CtlTime()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim pre_mode As System.Windows.Forms.Cursor
        Dim handle_view As System.Runtime.InteropServices.HandleRef

        ' Each missing value gets the focus and stops the copy; checks run in the order start row,
        ' columns, interval, control time.
        If Me.StartRow = -1 Then
            Me.txtBox_StartRow.Focus()
            Exit Sub
        End If

        ' At least one of voltage and current is needed; when both are unset the voltage box gets
        ' the focus.
        If Me.VoltageCol = -1 And Me.CurrentCol = -1 Then
            If Me.VoltageCol = -1 Then
                Me.txtBox_Voltage.Focus()
            ElseIf Me.CurrentCol = -1 Then
                Me.txtBox_Current.Focus()
            End If
            Exit Sub
        End If
        If Me.IntervalData = -1 Then
            Me.txtBox_Interval.Focus()
            Exit Sub
        End If
        If Me.CtlTimeData = -1 Then
            Me.txtBox_CtlTime.Focus()
            Exit Sub
        End If
        ' If both still name one column, only the current column is copied.
        If Me.VoltageCol <> -1 And Me.CurrentCol <> -1 Then
            If Me.VoltageCol = Me.CurrentCol Then
                Me.VoltageCol = -1
            End If
        End If

        pre_mode = System.Windows.Forms.Cursor.Current
        Try
            ' Redraw of frmControl's grid is turned off (wParam 0) and its cell-change handling is
            ' disabled while it is filled row by row; both are turned back on, and the grid
            ' repainted, on the failure path and after success.
            Me.Hide()
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            handle_view = New System.Runtime.InteropServices.HandleRef(frmControl.DataGridView1, frmControl.DataGridView1.Handle)
            frmMain.SendMessage(handle_view, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
            frmControl.blnCellValueChangeDisable = True

            waitDlg = New WaitDlg()
            waitDlg.Owner = Me
            waitDlg.ProgressMin = 0
            waitDlg.ProgressValue = 0
            waitDlg.MainMsg = "データをコピーしています……"

            ' Errors here, such as a non-numeric field, end in the Catch below with a message, and
            ' DialogResult is not set.
            copy_data()
        Catch ex As Exception
            waitDlg.Close()
            frmControl.blnCellValueChangeDisable = False
            handle_view = New System.Runtime.InteropServices.HandleRef(frmControl.DataGridView1, frmControl.DataGridView1.Handle)
            frmMain.SendMessage(handle_view, WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
            frmControl.DataGridView1.Invalidate()

            System.Windows.Forms.Cursor.Current = pre_mode
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try


        waitDlg.Close()

        frmControl.blnCellValueChangeDisable = False
        handle_view = New System.Runtime.InteropServices.HandleRef(frmControl.DataGridView1, frmControl.DataGridView1.Handle)
        frmMain.SendMessage(handle_view, WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
        frmControl.DataGridView1.Invalidate()

        System.Windows.Forms.Cursor.Current = pre_mode

        ' btnOK has no DialogResult, so the form closes only here, after the copy; a failed check
        ' leaves it open.
        Me.DialogResult = DialogResult.OK

    End Sub

    ''' <summary>
    ''' Copies every IntervalData-th line from StartRow into frmControl: voltage into column 0,
    ''' current into column 1, control time into column 2 and mode into column 3, then clears every
    ''' later row up to MAX_ROW.
    ''' </summary>
    Private Sub copy_data()
        Dim bSkipDataSet As Boolean
        Dim ja_JP As System.Globalization.CultureInfo
        Dim dblValue As Double
        Dim line_count As Integer
        Dim i As Integer
        Dim data As String = Nothing
        Dim data2() As String
        Dim start_idx As Integer
        Dim str2 As String
        Dim line_max As Integer

        ' Counts the lines from StartRow to the last row in steps of IntervalData: with 10 rows,
        ' StartRow 3 and interval 2, this gives floor(7 / 2) + 1 = 4 lines, rows 3, 5, 7 and 9.
        line_max = Math.Floor((row_count - StartRow) / IntervalData) + 1

        ' The maximum is MAX_ROW because the clearing loop after the copy runs on to that row.
        waitDlg.ProgressMax = MAX_ROW
        waitDlg.Show()

        ja_JP = New System.Globalization.CultureInfo("ja-JP")

        ' The 1-based start row becomes the 0-based index into rowIndex.
        start_idx = StartRow - 1

        If MAX_ROW <= line_max Then
            line_max = MAX_ROW
        End If

        ' Turned off while the rows are filled and back on after the clearing loop.
        frmControl.blnCheckCell = False
        For line_count = 0 To line_max - 1

            ' The length is the distance to the next line's offset, so the text may include the
            ' terminator.
            str2 = mmf.GetLine(rowIndex(start_idx).Val, rowIndex(start_idx + 1).Val - rowIndex(start_idx).Val)

            ' Split knows nothing of quotes, so a delimiter inside a quoted field starts a new
            ' field.
            data2 = Split(str2, delimiter)

            If 0 < VoltageCol Then
                ' A line with too few fields, or an empty field, marks the line as skipped instead
                ' of raising an error.
                If data2.Length < VoltageCol Then
                    bSkipDataSet = True
                Else
                    data = data2(VoltageCol - 1)
                    If String.IsNullOrEmpty(data) Then
                        bSkipDataSet = True
                    Else
                        ' Parsed with ja-JP and NumberStyles.Any; text that is not a number raises
                        ' InvalidCsvFoundException with the 1-based file row and the column.
                        If bSkipDataSet = True OrElse Double.TryParse(data, System.Globalization.NumberStyles.Any, ja_JP, dblValue) = False Then

                            Throw New InvalidCsvFoundException(start_idx + 1, VoltageCol)
                        End If


                    End If
                End If

                If bSkipDataSet = False Then
                    frmControl.intCol = 0
                    frmControl.intRow = line_count
                    ' The value goes through CellDataCheck with intCol and intRow naming the
                    ' target cell, rather than being stored directly.
                    frmControl.CellDataCheck(dblValue.ToString)
                End If

            End If

            If 0 < CurrentCol Then
                If data2.Length < CurrentCol Then
                    bSkipDataSet = True
                Else
                    data = data2(CurrentCol - 1)
                    If String.IsNullOrEmpty(data) Then
                        bSkipDataSet = True
                    Else
                        If bSkipDataSet = True OrElse Double.TryParse(data, System.Globalization.NumberStyles.Any, ja_JP, dblValue) = False Then
                            Throw New InvalidCsvFoundException(start_idx + 1, CurrentCol)
                        End If

                    End If
                End If

                If bSkipDataSet = False Then
                    frmControl.intCol = 1
                    frmControl.intRow = line_count
                    frmControl.CellDataCheck(dblValue.ToString)
                End If
            End If

            If bSkipDataSet = False Then
                ' Written as text with CtlTimeDigit decimal places, the same form shown in
                ' txtBox_CtlTime.
                frmControl.DataGridCol2(line_count) = CtlTimeData.ToString("F" + CtlTimeDigit.ToString)
                frmControl.intCol = 2
                frmControl.intRow = line_count

                frmControl.DataGridCol3(line_count) = PrgMode
            Else
                ' A skipped line leaves no value of an earlier import in its row.
                frmControl.DataGridCol0(line_count) = Nothing
                frmControl.DataGridCol1(line_count) = Nothing
                frmControl.DataGridCol2(line_count) = Nothing
                frmControl.DataGridCol3(line_count) = Nothing
            End If

            ' Moves to the next line to copy; line_max keeps the last index within row_count.
            start_idx += IntervalData

            waitDlg.ProgressValue() = line_count + 1
            System.Windows.Forms.Application.DoEvents()
        Next

        ' After the For loop, line_count equals line_max, so this clears every row after the last
        ' one copied.
        For i = line_count To MAX_ROW - 1
            frmControl.DataGridCol0(i) = Nothing
            frmControl.DataGridCol1(i) = Nothing
            frmControl.DataGridCol2(i) = Nothing
            frmControl.DataGridCol3(i) = Nothing

            waitDlg.ProgressValue() = i
            System.Windows.Forms.Application.DoEvents()
        Next
        frmControl.blnCheckCell = True

        ' Only when frmProgView is shown is the program rechecked; when Check_Prog leaves
        ' intProgEnd at -1, its plots are cleared.
        If frmProgView.Visible() Then
            frmControl.Check_Prog()
            If frmControl.intProgEnd = -1 Then
                frmProgView.Clear_All_Plot()
                frmProgView.NothingProg()
            End If
        End If

    End Sub

End Class
