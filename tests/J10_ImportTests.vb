Partial Public Class AppTests

    ''' <summary>
    ''' As File > import does after its file dialog: modal, the steps run while it is shown.
    ''' </summary>
    Private Shared Function ImportFile(ByVal file As String, ByVal startRow As String, ByVal interval As String) As DialogResult
        ' A new frmImport on each call, given the path that the file dialog would have supplied.
        Dim imp As New frmImport
        imp.FilePath = file
        Dim err As Exception = Nothing
        ' ShowDialog blocks in its own modal loop, so the steps run from Shown, inside that loop,
        ' on the UI thread.
        AddHandler imp.Shown, Sub()
                                  Try
                                      ' Without the start row, OK keeps the dialog open.
                                      imp.btnOK.PerformClick()
                                      Assert.True(imp.Visible)
                                      ' Each field is committed with Enter, as its KeyDown handler
                                      ' expects. Voltage is read from field 2 and current from
                                      ' field 3 of each line.
                                      Enter(imp.txtBox_StartRow, startRow)
                                      Enter(imp.txtBox_Voltage, "2")
                                      Enter(imp.txtBox_Current, "3")
                                      Enter(imp.txtBox_Interval, interval)
                                      ' The control time of 1.5 s becomes the time cell of every
                                      ' imported row.
                                      Enter(imp.txtBox_CtlTime, "1.5")
                                      imp.btnOK.PerformClick()
                                  Catch ex As Exception
                                      ' A failure is kept and the dialog closed, since otherwise
                                      ' ShowDialog would not return and only Ui.Run's three-minute
                                      ' timeout would end the test.
                                      err = ex
                                      imp.Close()
                                  End Try
                              End Sub
        Dim result As DialogResult = imp.ShowDialog(App.Main)
        ' Thrown after ShowDialog has returned, outside the dialog's loop.
        If err IsNot Nothing Then Throw err
        Return result
    End Function

    <Fact>
    Public Sub J10_ImportCsv_FillsProgramGrid()
        Ui.Run(Sub()
                   App.Connect()
                   Dim file As String = Path.Combine(Path.GetTempPath(), "meas_" & Guid.NewGuid.ToString & ".csv")
                   IO.File.WriteAllText(file, "time,volt,curr" & vbCrLf & "0,1.5,0.5" & vbCrLf & "1,2.5,0.7" & vbCrLf & "2,3.5,0.9" & vbCrLf & "3,4.5,1.1" & vbCrLf)
                   Assert.Equal(DialogResult.OK, ImportFile(file, "2", "2"))
                   Dim ctl As frmControl = App.Forms.frmControl
                   ' Every second row from row 2: the samples at 0 s and 2 s.
                   Assert.Equal({"1.50", "0.50", "1.5"}, {ctl.DataGridCol0(0), ctl.DataGridCol1(0), ctl.DataGridCol2(0)})
                   Assert.Equal({"3.50", "0.90", "1.5"}, {ctl.DataGridCol0(1), ctl.DataGridCol1(1), ctl.DataGridCol2(1)})
                   ' Two of the four samples are taken, so row 2 stays empty.
                   Assert.Null(ctl.DataGridCol0(2))

                   ' A blank line after the first, empty fields at the end, and the file held open for
                   ' reading by another program: rows 0 and 1 take the samples, rows 2 and 3 are cleared.
                   TypeCell(ctl.DataGridView1, 0, 2, "9")
                   ' Rows 2 and 3 get a value first, so that the import's clearing of them shows
                   ' below.
                   TypeCell(ctl.DataGridView1, 0, 3, "9")
                   IO.File.WriteAllText(file, "time,volt,curr" & vbCrLf & vbCrLf & "0,1.5,0.5" & vbCrLf & "1,2.5,0.7" & vbCrLf & "2,," & vbCrLf & "3,," & vbCrLf)
                   ' The file stays open for reading, with read sharing, while the import opens
                   ' it, and the import must still succeed.
                   Using reader As New FileStream(file, FileMode.Open, FileAccess.Read, FileShare.Read)
                       Assert.Equal(DialogResult.OK, ImportFile(file, "3", "1"))
                   End Using
                   Assert.Equal({"1.50", "0.50", "1.5"}, {ctl.DataGridCol0(0), ctl.DataGridCol1(0), ctl.DataGridCol2(0)})
                   Assert.Equal({"2.50", "0.70", "1.5"}, {ctl.DataGridCol0(1), ctl.DataGridCol1(1), ctl.DataGridCol2(1)})
                   ' The cleared cells hold Nothing, as after File > new.
                   Assert.Equal({Nothing, Nothing}, {ctl.DataGridCol0(2), ctl.DataGridCol0(3)})
               End Sub)
    End Sub

    <Fact>
    Public Sub J11_Logging_WritesCsvWhileOutputOn()
        Ui.Run(Sub()
                   App.Connect()
                   ' A fresh directory per run, so the only csv in it is the log this session
                   ' writes.
                   Dim dir As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), "log_" & Guid.NewGuid.ToString)).FullName
                   Dim c As frmMain.ConfigParam
                   ' GetConfig and SetConfig pass the whole structure, so the other settings keep
                   ' their current values.
                   App.Main.GetConfig(c)
                   c.blnFileSave = True
                   c.intSampSec = 1
                   c.strFilePath = dir
                   App.Main.SetConfig(c)
                   App.Main.SetCv(12)
                   App.Main.SetCc(2)
                   App.Main.SetOutput(frmMain.OUT_ON)
                   ' Four lines are the header plus three samples at one per second, so lines(3)
                   ' exists below.
                   WaitFor(Function() Directory.GetFiles(dir, "*.csv").Length = 1 AndAlso IO.File.ReadAllLines(Directory.GetFiles(dir)(0)).Length >= 4, 15, "log rows")
                   App.Main.SetOutput(frmMain.OUT_OFF)
                   ' The config menu is enabled again once the output is off, and the settings
                   ' change waits for that.
                   WaitFor(Function() App.Main.tsmiConfig.Enabled, 5, "panel unlocked")
                   c.blnFileSave = False
                   App.Main.SetConfig(c)
                   Dim lines As String() = IO.File.ReadAllLines(Directory.GetFiles(dir)(0))
                   Assert.Equal("時刻,経過時間,アドレス,計測電圧,計測電流,計測電力,CVCC,状態,", lines(0))
                   ' Row 3 carries the same 10 ohm reading as the monitor: address 1, 12.00 V,
                   ' 1.20 A, 14.40 W, CV.
                   Assert.Matches("^\d{4}/\d\d/\d\d \d\d:\d\d:\d\d,\d+:\d\d:\d\d,1,12\.00,1\.20,14\.40,CV,OUT ON$", lines(3))
                   ' The log name ends in a four-digit counter, and the first file gets _0001.
                   Assert.Matches("_0001\.csv$", Directory.GetFiles(dir)(0))
               End Sub)
    End Sub

End Class
