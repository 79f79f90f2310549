Partial Public Class AppTests

    ''' <summary>
    ''' Fills two program rows through the grid as a user does. Times default to 3 s and 4 s, and
    ''' J08 passes shorter ones.
    ''' </summary>
    Private Shared Sub EnterProgram(ByVal ctl As frmControl, Optional ByVal time0 As String = "3", Optional ByVal time1 As String = "4")
        Dim g As DataGridView = ctl.DataGridView1
        TypeCell(g, 0, 0, "12.5")
        TypeCell(g, 1, 0, "2")
        TypeCell(g, 2, 0, time0)
        ' The mode cell is made current first, because the menu items act on it: item 1 gives the
        ' step text in row 0, and item 2 the sweep text in row 1.
        g.CurrentCell = g(3, 0)
        ctl.ToolStripMenuItem1.PerformClick()
        TypeCell(g, 0, 1, "5")
        TypeCell(g, 1, 1, "1")
        TypeCell(g, 2, 1, time1)
        g.CurrentCell = g(3, 1)
        ctl.ToolStripMenuItem2.PerformClick()
    End Sub

    <Fact>
    Public Sub J07_J09_GridProgram_SavedAndOpenedIntoSameCells()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   EnterProgram(ctl)
                   ' Values take the model's digits (ZX400L: 2), times one decimal.
                   Assert.Equal({"12.50", "2.00", "3.0", "ステップ"}, {ctl.DataGridCol0(0), ctl.DataGridCol1(0), ctl.DataGridCol2(0), ctl.DataGridCol3(0)})
                   Assert.Equal({"5.00", "1.00", "4.0", "スイープ"}, {ctl.DataGridCol0(1), ctl.DataGridCol1(1), ctl.DataGridCol2(1), ctl.DataGridCol3(1)})

                   Dim file As String = Path.Combine(Path.GetTempPath(), "prog_" & Guid.NewGuid.ToString & ".csv")
                   ' SaveEditFile is private and is reached after a save dialog, so the test calls
                   ' it with the path directly.
                   CallPrivate(App.Main, "SaveEditFile", file)
                   Dim lines As String() = IO.File.ReadAllLines(file)
                   Assert.Contains("VER1", lines(0))
                   Assert.Equal("12.50" & vbTab & "2.00" & vbTab & "3.0" & vbTab & "ステップ", lines(9))
                   Assert.Equal(11, lines.Length)

                   ' File > new, declining to save the edited program, empties the grid.
                   MsgBoxButton = 1
                   App.Main.tsmiNew.PerformClick()
                   ' Set back to the first button at once, because every later message box reads
                   ' this shared field.
                   MsgBoxButton = 0
                   ' The emptied grid holds Nothing, not text, in its first cell.
                   Assert.Null(ctl.DataGridCol0(0))

                   ' OpenEditFile returns a Boolean. The reopened file must rebuild both rows with
                   ' the same formatting and leave row 2 empty.
                   Assert.True(CBool(CallPrivate(App.Main, "OpenEditFile", file)))
                   Assert.Equal({"12.50", "2.00", "3.0", "ステップ"}, {ctl.DataGridCol0(0), ctl.DataGridCol1(0), ctl.DataGridCol2(0), ctl.DataGridCol3(0)})
                   Assert.Equal({"5.00", "1.00", "4.0", "スイープ"}, {ctl.DataGridCol0(1), ctl.DataGridCol1(1), ctl.DataGridCol2(1), ctl.DataGridCol3(1)})
                   Assert.Null(ctl.DataGridCol0(2))

                   ' A file without the version tag is refused, and the grid takes edits again.
                   IO.File.WriteAllText(file, "PROGRAM" & vbCrLf & "90.0" & vbCrLf)
                   Assert.False(CBool(CallPrivate(App.Main, "OpenEditFile", file)))
                   ' A refused open must not leave the edit-check flag cleared.
                   Assert.True(ctl.blnCheckCell)
               End Sub)
    End Sub

    <Fact>
    Public Sub J07_GridPaste_TakesTextWithoutLineBreak()
        Ui.Run(Sub()
                   App.Connect()
                   Dim ctl As frmControl = App.Forms.frmControl
                   Dim g As DataGridView = ctl.DataGridView1
                   ' A value copied from another program, with no line break after it, is pasted.
                   Clipboard.SetText("7.5")
                   ' Under ordinal order this test runs before J07_J09, and row 2 holds nothing
                   ' yet.
                   g.CurrentCell = g(0, 2)
                   ' Ctrl+V reaches the grid's KeyDown handlers through OnKeyDown, and 7.5 is
                   ' formatted to the model's two decimals.
                   Press(g, Keys.Control Or Keys.V)
                   Assert.Equal("7.50", ctl.DataGridCol0(2))
                   ' Empties the grid so that the pasted value does not reach the later program
                   ' tests.
                   ctl.ProgramEditNew()
               End Sub)
    End Sub

End Class
