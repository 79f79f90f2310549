' Moves the form's function settings between the connected power supply, CSV files and the
' on-screen controls. Saving writes a header line, the connected device string and each
' arraySndFnc value, one per line. Opening first validates the header, the model family and the
' line count in Check_File_Format; Function_Data_Set then reads the lines back by position into
' arraySndFnc and the controls. Receiving starts through Function_send. Each reply handler parses
' one setting into arrayRcvFnc and its control, and the model-specific last handler sets
' blnFncRcvEnd and copies arrayRcvFnc into arraySndFnc. Selected_Index_Changed then compares user
' edits against arrayRcvFnc to mark changed combos in bold.
Imports System.Threading.Thread
Imports System.IO
Imports System.IO.Ports
Imports System.Math
Imports System.Text.RegularExpressions

Partial Public Class frmFunction
    Inherits System.Windows.Forms.Form

    'Function-Save処理----------------------------------------
    Private Sub btnFncSave_Click(sender As System.Object, e As System.EventArgs) Handles btnFncSave.Click
        Dim DialogSave As SaveFileDialog = New SaveFileDialog
        Try

            'Save処理設定
            DialogSave.FileName = "FUNCTION設定データ_" & DateTime.Now.ToString("yyyyMMdd") & ".csv"
            DialogSave.InitialDirectory = strFilePath
            DialogSave.Filter = "FUNCTION設定データ(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            DialogSave.FilterIndex = 1
            DialogSave.Title = "FUNCTION設定データを名前を付けて保存"
            DialogSave.RestoreDirectory = True
            ' OverwritePrompt asks before an existing file is replaced, and SaveFunction then
            ' deletes that file itself, so this confirmation is the only step before the old
            ' contents are lost.
            DialogSave.OverwritePrompt = True
            DialogSave.CheckPathExists = True

            'Save処理開始
            If DialogSave.ShowDialog() = System.Windows.Forms.DialogResult.OK Then

                ' Only an OK result writes anything; cancelling leaves the disk untouched. Errors
                ' raised while writing are reported inside SaveFunction and never reach the Catch
                ' below.
                SaveFunction(DialogSave.FileName())

            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message & " SaveFile:Exception", Me.GetType().Assembly.GetName().Name, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub SaveFunction(filename As String)

        Dim SW As System.IO.StreamWriter = Nothing
        Try

            'ファイルが既に存在している場合は削除する
            If System.IO.File.Exists(filename) Then
                ' The old file is removed first because the writer below opens in append mode;
                ' without the delete, a new save would follow the old contents and the line-count
                ' check on open would reject the file.
                System.IO.File.Delete(filename)

            End If

            'インスタンス生成
            SW = New System.IO.StreamWriter(filename, True, System.Text.Encoding.UTF8)

            'file Write

            SW.WriteLine("FUNCTION設定ファイル")
            ' This device string is what Check_File_Format later tests for the model family, and
            ' what Function_Data_Set reads into strRead_Device to decide which positions to load.
            SW.WriteLine(frmMain.strDevice_Info)
            'FUNCTION
            For i = 0 To arraySndFnc.Length - 1
                ' Each value is written as a plain integer; scaled settings such as slew rates and
                ' delays are already held multiplied by 1000, e.g. 1.5 is written as 1500.
                SW.WriteLine(arraySndFnc(i).ToString)
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message & " SaveEditFile:Exception", Me.GetType().Assembly.GetName().Name, _
                                    MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' SW stays Nothing if the constructor failed, hence the check; Close flushes and
            ' releases the file.
            If (SW IsNot Nothing) Then
                SW.Close()
            End If

        End Try


    End Sub

    'Function-Open処理----------------------------------------
    Private Sub btnFncOpen_Click(sender As System.Object, e As System.EventArgs) Handles btnFncOpen.Click
        Dim DialogOpen As OpenFileDialog = New OpenFileDialog

        Try

            'Open処理設定
            DialogOpen.FileName = ""
            DialogOpen.InitialDirectory = strFilePath
            DialogOpen.Filter = "FUNCTION設定データ(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            DialogOpen.FilterIndex = 1
            DialogOpen.Title = "FUNCTION設定データを開く"
            DialogOpen.RestoreDirectory = True
            DialogOpen.CheckFileExists = True
            DialogOpen.CheckPathExists = True

            'Open処理開始
            If DialogOpen.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
                'file_format check
                If Check_File_Format(DialogOpen.FileName) Then

                    'ファイルの読み込み
                    Function_Data_Set(DialogOpen.FileName)

                    ' Function_Data_Set reports its own errors and returns normally, so the name
                    ' is shown even when loading stopped partway through the file.
                    txtFncFileName.Text = DialogOpen.FileName

                Else
                    ' Reached when validation fails, including a file saved for the other model
                    ' family or one with a different number of value lines.
                    MessageBox.Show("FUNCTION設定ファイルの読み込みに失敗しました。" & vbNewLine &
                                            "FUNCTION設定ファイルのフォーマットが不正です。", Me.GetType().Assembly.GetName().Name,
                                            MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If

        Catch ex As Exception

            MessageBox.Show(ex.Message & " OpenFile:Exception", Me.GetType().Assembly.GetName().Name, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Private Function Check_File_Format(filename As String) As Boolean
        '設定データ(Function)ファイルフォーマットのチェック

        Dim SR As StreamReader = Nothing
        Dim strBuf As String = String.Empty
        Dim count As Integer
        Check_File_Format = False

        Try

            'ファイルの読み込み
            SR = New System.IO.StreamReader(filename, System.Text.Encoding.UTF8)

            '先頭からファイルフォーマットを確認
            strBuf = SR.ReadLine()
            If strBuf.Contains("FUNCTION設定ファイル") Then

                strBuf = SR.ReadLine()
                'Vendor Model
                If strBuf.Contains("TORTENO") Then
                    ' The family must match the connected device, e.g. a ZX file opened while an
                    ' HX unit is connected fails here, because Function_Data_Set chooses which
                    ' positions to load by model.
                    If (strBuf.Contains("ZX") AndAlso (frmMain.strDevice_Info.Contains("ZX"))) _
                        OrElse (strBuf.Contains("HX") AndAlso (frmMain.strDevice_Info.Contains("HX"))) Then

                        'Total
                        While SR.Peek() >= 0
                            SR.ReadLine()
                            count = count + 1
                        End While

                        'Length Check
                        If arrayRcvFnc.Length = count Then
                            Check_File_Format = True
                        Else
                            Check_File_Format = False
                        End If

                    Else
                        'Not Equal ZX or HX
                        Check_File_Format = False
                    End If

                Else
                    'Not Found TORTENO 
                    Check_File_Format = False
                End If

            Else
                'Not Found INFO
                Check_File_Format = False
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " OpenEditFile:Exception", Me.GetType().Assembly.GetName().Name, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally

            If (SR IsNot Nothing) Then
                SR.Close()
            End If

        End Try

    End Function
    ''' <summary>
    ''' Reads the file in the exact order SaveFunction wrote it, and each ReadLine advances one
    ''' position. Skipped lines must still be read; adding or removing a read shifts every later
    ''' setting onto the wrong value. Positions below are counted from 0 after the device line. A
    ''' non-numeric line makes CInt throw, and an out-of-range index makes SelectedIndex throw;
    ''' either one ends the load there, with earlier settings already applied.
    ''' </summary>
    Private Sub Function_Data_Set(filename As String)
        'FUNC設定データをコントロールにセット
        'file_format is checked at beginning.

        Dim SR As StreamReader = Nothing
        Dim strBuf As String = String.Empty
        Try

            'ファイルの読み込み
            SR = New System.IO.StreamReader(filename, System.Text.Encoding.UTF8)


            'Device Name(Vendor + Model)
            strBuf = SR.ReadLine()
            ' strRead_Device holds the model the file was saved for and drives the ZX branches
            ' below. Some later branches test the connected unit's frmMain.strDevice_Info instead.
            strBuf = SR.ReadLine()
            strRead_Device = strBuf

            ' This is index 0, which is skipped. The sink line that follows is index 1, and
            ' OUTP_MODE then lands on index 2, the index Rcv_Outp_Mode fills.
            strBuf = SR.ReadLine()

            'FUNCTIONデータをコントロールにセットする
            'TORTENOシリーズのシンクモード
            If strRead_Device.Contains("TORTENO,ZX") Then
                '0=OFF(SOURCE),1=ON(SINK)
                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.SYST_SINK, CmbSystSink, LblOutpMode, CInt(strBuf))

            Else
                ' The sink line (index 1) is written for every unit and is not loaded here.
                strBuf = SR.ReadLine()
            End If

            '0=CV 優先（高速）
            '1=CV 優先（中速）
            '2=CV 優先（低速）
            '3=CV ｽﾙｰﾚｰﾄ
            '4=CC 優先（高速）
            '5=CC 優先（中速）
            '6=CC 優先（低速）
            '7=CC ｽﾙｰﾚｰﾄ
            strBuf = SR.ReadLine()
            ' Position 2; when CmbOutpMode is visible, a value past its last item throws here.
            ComboData_Set(frmMain.SendStateNum.OUTP_MODE, CmbOutpMode, LblOutpMode, CInt(strBuf))


            'ボルテージスルーアップ
            strBuf = SR.ReadLine()
            ' Positions 3 and 4 hold volts scaled by 1000, e.g. 250 shows as 0.25. intVolt_Digit
            ' is whatever Rcv_Volt_Slew_Ris last set, or its prior value if no receive ran.
            TextData_Set(frmMain.SendStateNum.VOLT_SLEW_RIS, TxtVoltSlewRis, CInt(strBuf), intVolt_MAX, intVolt_min, intVolt_Digit)
            strBuf = SR.ReadLine()
            TextData_Set(frmMain.SendStateNum.VOLT_SLEW_FALL, TxtVoltSlewFall, CInt(strBuf), intVolt_MAX, intVolt_min, intVolt_Digit)

            'カレントスルーアップ
            strBuf = SR.ReadLine()
            ' Positions 5 and 6 use the same scaling, checked against the current limits.
            TextData_Set(frmMain.SendStateNum.CURR_SLEW_RIS, TxtCurrSlewRis, CInt(strBuf), intCurr_MAX, intCurr_min, intCurr_Digit)
            strBuf = SR.ReadLine()
            TextData_Set(frmMain.SendStateNum.CURR_SLEW_FALL, TxtCurrSlewFall, CInt(strBuf), intCurr_MAX, intCurr_min, intCurr_Digit)

            ' Position 7 is read and discarded.
            strBuf = SR.ReadLine()

            'OUTPUT DELAY ON
            strBuf = SR.ReadLine()
            ' Positions 8 and 9 are the output delays in thousandths, e.g. 1500 shows as 1.5.
            TextData_Set(frmMain.SendStateNum.OUTP_DEL_ON, TxtOutpDelOn, CInt(strBuf), intDelayTime_MAX, intDelayTime_min, intDelayTime_Digit)
            strBuf = SR.ReadLine()
            TextData_Set(frmMain.SendStateNum.OUTP_DEL_OFF, TxtOutpDelOff, CInt(strBuf), intDelayTime_MAX, intDelayTime_min, intDelayTime_Digit)


            '0=スイッチング停止
            '1=入力パワーリレーTRIP（重故障のみ）
            '2=入力パワーリレーTRIP（重故障及びOVP、OCP）
            strBuf = SR.ReadLine()
            ' Position 10; when CmbSystTripMode is hidden, ComboData_Set only stores the value in
            ' arraySndFnc and LblSystTripMode keeps its text.
            ComboData_Set(frmMain.SendStateNum.SYST_TRIP_MODE, CmbSystTripMode, LblSystTripMode, CInt(strBuf))

            '0=金型
            '1=HMI
            strBuf = SR.ReadLine()
            ' Positions 11 to 13 are combo settings loaded the same way.
            ComboData_Set(frmMain.SendStateNum.OUTP_EXT_MODE, CmbOutpExtMode, LblSystContVoltIsol, CInt(strBuf))

            '0=OFF(サンプル)
            '1=ON(移動平均)

            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.MEAS_MVAV, CmbMeasMvav, LblSystContVoltIsol, CInt(strBuf))
            '0=OFF
            '1=ON

            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.MEAS_CORR_MODE, CmbMeasCorrMode, LblSystContVoltIsol, CInt(strBuf))

            ' The fan setting is loaded only when the connected unit is a ZX400LN or ZX400LAN. The
            ' other branch reads one more line instead, so both paths consume 26 lines (positions
            ' 14 to 39) and later positions stay aligned.
            If (frmMain.strDevice_Info.Contains("TORTENO,ZX400LN") OrElse frmMain.strDevice_Info.Contains("TORTENO,ZX400LAN")) Then
                '0=OFF
                '1=ON
                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.SYST_FAN, CmbSystFan, LblSystContVoltIsol, CInt(strBuf))

                For i = 1 To 25
                    strBuf = SR.ReadLine()
                Next
            Else
                For i = 1 To 26
                    strBuf = SR.ReadLine()
                Next
            End If

            ' Either model skips positions 40 and 41 here, and the loop below skips 42 to 49.
            If (strRead_Device.Contains("TORTENO,ZX")) Then
                strBuf = SR.ReadLine()
                strBuf = SR.ReadLine()
            Else
                strBuf = SR.ReadLine()
                strBuf = SR.ReadLine()
            End If

            For i = 1 To 8
                strBuf = SR.ReadLine()
            Next

            '0,1
            strBuf = SR.ReadLine()
            ' Positions 50 to 54 fill five combos. LblDevAddr is passed, but ComboData_Set writes
            ' a label only for the address and serial settings.
            ComboData_Set(frmMain.SendStateNum.SYST_PRES_MODE, CmbSystPresMode, LblDevAddr, CInt(strBuf))
            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.OUTP_HOT, CmbOutpHot, LblDevAddr, CInt(strBuf))
            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.SYST_MON_MODE, CmbSystMonMode, LblDevAddr, CInt(strBuf))
            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.SYST_KEYL_MODE, CmbSystKeylMode, LblDevAddr, CInt(strBuf))
            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.MEM_REC_MODE, CmbMemRecMode, LblDevAddr, CInt(strBuf))

            ' Positions 55 to 59 are skipped.
            For i = 1 To 5
                strBuf = SR.ReadLine()
            Next

            'Dev Addr
            strBuf = SR.ReadLine()
            ' Positions 60 to 62 take ComboData_Set's label path. The address shows as its number
            ' and the baud and parity codes as text; CmbSystContVoltMode is not changed by these
            ' three calls.
            ComboData_Set(frmMain.SendStateNum.DEV_ADDR, CmbSystContVoltMode, LblDevAddr, CInt(strBuf))
            '0=2400bps,1=9600bps,2=19200bps,3=38400bps
            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.SYST_COMM_SER_BAUD, CmbSystContVoltMode, LblSystCommSerBaud, CInt(strBuf))
            'シリアル Parity
            '0=なし
            '1=ODD(奇数)
            '2=EVEN(偶数)

            strBuf = SR.ReadLine()
            ComboData_Set(frmMain.SendStateNum.SYST_COMM_SER_PAR, CmbSystContVoltMode, LblSystCommSerPar, CInt(strBuf))

            ' Positions 63 to 69 are skipped.
            For i = 1 To 7
                strBuf = SR.ReadLine()
            Next

            ' The remaining lines are loaded for non-ZX files, and for ZX files only when
            ' frmMain.blnFOption_Ena is set; otherwise reading stops here and the last lines stay
            ' unread.
            If strRead_Device.Contains("TORTENO,ZX") = False OrElse frmMain.blnFOption_Ena Then

                'Sys_Cont_Volt_Mode
                '0=VCONT
                '1=ICONT


                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.SYST_CONT_VOLT_MODE, CmbSystContVoltMode, LblSystSer, CInt(strBuf))

                'Sys_Cont_Curr_Mode
                '0=VCONT
                '1=ICONT

                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.SYST_CONT_CURR_MODE, CmbSystContCurrMode, LblSystSer, CInt(strBuf))
                'Res
                strBuf = SR.ReadLine()
                ' Position 72 is the resistance, scaled by 1000 like the slew rates; positions 70
                ' and 71 are the two control modes above.
                TextData_Set(frmMain.SendStateNum.RES, TxtRes, CInt(strBuf), intRes_MAX, intRes_min, intRes_Digit)

                'Syst ser
                '0=OFF
                '1=ON

                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.SYST_SER, CmbSystSer, LblSystSer, CInt(strBuf))

                'Alm_Cont_Cv
                '0=FORCE
                '1=NOR

                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.ALM_CONT_CV, CmbAlmContCv, LblSystSer, CInt(strBuf))
                'Alm_Cont_Cc
                '0=FORCE
                '1=NOR

                strBuf = SR.ReadLine()
                ComboData_Set(frmMain.SendStateNum.ALM_CONT_CC, CmbAlmContCc, LblSystSer, CInt(strBuf))

                ' Only ZX files read position 76; for others the load ends after position 75.
                If strRead_Device.Contains("TORTENO,ZX") Then
                    'Alm_Cont_Pl
                    '0=OFF
                    '1=ON

                    strBuf = SR.ReadLine()
                    ComboData_Set(frmMain.SendStateNum.ALM_CONT_PL, CmbAlmContPl, LblSystSer, CInt(strBuf))
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message & " OpenEditFile:Exception", Me.GetType().Assembly.GetName().Name, _
                            MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If (SR IsNot Nothing) Then
                SR.Close()
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Stores the value in arraySndFnc first, so it is recorded whether or not a control shows it.
    ''' The address, baud and parity go to their label; baud codes 0 to 3 and parity codes 0 to 2
    ''' map to text, and any other code leaves the label unchanged. Every other setting goes to the
    ''' combo's SelectedIndex, and only while that combo is visible.
    ''' </summary>
    Private Sub ComboData_Set(StateNum As frmMain.SendStateNum, ComboBox As ComboBox, Label As Label, data As Integer)
        arraySndFnc(StateNum) = data

        '特殊Label,ComboBox
        If StateNum = frmMain.SendStateNum.DEV_ADDR _
            OrElse StateNum = frmMain.SendStateNum.SYST_COMM_SER_BAUD _
            OrElse StateNum = frmMain.SendStateNum.SYST_COMM_SER_PAR Then

            If StateNum = frmMain.SendStateNum.DEV_ADDR Then
                Label.Text = CStr(arraySndFnc(StateNum))
            ElseIf StateNum = frmMain.SendStateNum.SYST_COMM_SER_BAUD Then
                '0=2400bps,1=9600bps,2=19200bps,3=38400bps
                Select Case arraySndFnc(StateNum)
                    Case 0
                        Label.Text = "0＝2400bps"
                    Case 1
                        Label.Text = "1＝9600bps"
                    Case 2
                        Label.Text = "2＝19200bps"
                    Case 3
                        Label.Text = "3＝38400bps"
                    Case Else
                End Select
            ElseIf StateNum = frmMain.SendStateNum.SYST_COMM_SER_PAR Then
                Select Case arraySndFnc(StateNum)
                    Case 0
                        Label.Text = "0＝なし"
                    Case 1
                        Label.Text = "1＝ODD(奇数)"
                    Case 2
                        Label.Text = "2＝EVEN(偶数)"
                    Case Else
                End Select
            End If

        Else
            If ComboBox.Visible Then
                ' An index outside the combo's items throws ArgumentOutOfRangeException here,
                ' after arraySndFnc has already been updated.
                ComboBox.SelectedIndex = arraySndFnc(StateNum)
            Else
                Select Case StateNum
                    Case frmMain.SendStateNum.OUTP_MODE
                    Case frmMain.SendStateNum.SYST_TRIP_MODE

                End Select
            End If
        End If

    End Sub
    ''' <summary>
    ''' Converts the stored thousandths to a decimal string, e.g. 2500 gives 2.5, then hands the box
    ''' and its limits to Text_KeyDown.
    ''' </summary>
    Private Sub TextData_Set(StateNum As frmMain.SendStateNum, TextBox As TextBox, data As Integer, _
                    intParamMax As Integer, intParamMin As Integer, intParamDigit As Integer)

        TextBox.Text = CStr(CDec(data) / 1000)
        Text_KeyDown(StateNum, TextBox, _
                        intParamMax, intParamMin, intParamDigit)

    End Sub

    'Function-Recive処理----------------------------------------
    Private Sub btnFncRcv_Click(sender As System.Object, e As System.EventArgs) Handles btnFncRcv.Click

        ' Clearing blnFncRcvEnd keeps Selected_Index_Changed from marking combos while replies set
        ' their indexes. The last reply handler for the model sets it again.
        blnFncRcvEnd = False

        ' The file name is cleared because the controls will now show device values rather than
        ' file contents.
        txtFncFileName.Text = ""

        CommandType = CommandTypeMode.StateRcv
        Call Function_send()

    End Sub


    'Function-Send処理----------------------------------------
    Private Sub btnFncSnd_Click(sender As System.Object, e As System.EventArgs) Handles btnFncSnd.Click

        ' Uses the same entry point as receive; only CommandType differs.
        CommandType = CommandTypeMode.StateSnd
        Call Function_send()

    End Sub

    'Function Response
    '0=OFF(SOURCE),1=ON(SINK)
    Public Sub Syst_Sink(data As String)
        ' Any reply containing OFF becomes 0; every other reply, including an empty one, becomes
        ' 1.
        If data.Contains("OFF") Then
            data = "0"
        Else
            data = "1"
        End If

        arrayRcvFnc(frmMain.SendStateNum.SYST_SINK) = Integer.Parse(data)
        CmbSystSink.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_SINK)

    End Sub
    '0=CV 優先（高速）
    '1=CV 優先（中速）
    '2=CV 優先（低速）
    '3=CV ｽﾙｰﾚｰﾄ
    '4=CC 優先（高速）
    '5=CC 優先（中速）
    '6=CC 優先（低速）
    '7=CC ｽﾙｰﾚｰﾄ
    Public Sub Rcv_Outp_Mode(data As String)
        ' Integer.Parse throws on a non-numeric reply before any control is updated.
        arrayRcvFnc(frmMain.SendStateNum.OUTP_MODE) = Integer.Parse(data)

        ' The label is refreshed only while visible, and a value outside 0 to 7 leaves it
        ' unchanged; the combo index below is set either way.
        If LblOutpMode.Visible Then
            Select Case arrayRcvFnc(frmMain.SendStateNum.OUTP_MODE)
                Case 0
                    LblOutpMode.Text = "0＝CV 優先（高速）"
                Case 1
                    LblOutpMode.Text = "1＝CV 優先（中速）"
                Case 2
                    LblOutpMode.Text = "2＝CV 優先（低速）"
                Case 3
                    LblOutpMode.Text = "3＝CV ｽﾙｰﾚｰﾄ"
                Case 4
                    LblOutpMode.Text = "4＝CC 優先（高速）"
                Case 5
                    LblOutpMode.Text = "5＝CC 優先（中速）"
                Case 6
                    LblOutpMode.Text = "6＝CC 優先（低速）"
                Case 7
                    LblOutpMode.Text = "7＝CC ｽﾙｰﾚｰﾄ"
            End Select
        End If

        CmbOutpMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.OUTP_MODE)

    End Sub
    ''' <summary>
    ''' Records how many decimals the device used, e.g. 0.25 stores 250, sets intVolt_Digit to 2 and
    ''' displays 0.25; a reply with no point gives 0 decimals. Rcv_Volt_Slew_Fall reuses this digit
    ''' count, so this reply must be handled first.
    ''' </summary>
    Public Sub Rcv_Volt_Slew_Ris(data As String)
        Dim splitVolt() As String = data.Split("."c)
        intVolt_Digit = 0
        ' Convert.ToInt32 rounds the scaled Decimal to the nearest integer with ties to even, so
        ' anything past the third decimal is lost, e.g. 0.0005 becomes 0.
        arrayRcvFnc(frmMain.SendStateNum.VOLT_SLEW_RIS) = Convert.ToInt32(Decimal.Parse(data) * 1000)

        If splitVolt.Length > 1 Then
            intVolt_Digit = splitVolt(1).Length
        End If

        TxtVoltSlewRis.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.VOLT_SLEW_RIS)) / 1000).ToString("F" & intVolt_Digit.ToString)

    End Sub
    Public Sub Rcv_Volt_Slew_Fall(data As String)
        arrayRcvFnc(frmMain.SendStateNum.VOLT_SLEW_FALL) = Convert.ToInt32(Decimal.Parse(data) * 1000)

        TxtVoltSlewFall.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.VOLT_SLEW_FALL)) / 1000).ToString("F" & intVolt_Digit.ToString)
    End Sub
    ''' <summary>
    ''' Same pattern as the voltage pair: sets intCurr_Digit, which Rcv_Curr_Slew_Fall then uses.
    ''' </summary>
    Public Sub Rcv_Curr_Slew_Ris(data As String)

        Dim splitCurr() As String = data.Split("."c)
        intCurr_Digit = 0
        arrayRcvFnc(frmMain.SendStateNum.CURR_SLEW_RIS) = Convert.ToInt32(Decimal.Parse(data) * 1000)

        If splitCurr.Length > 1 Then
            intCurr_Digit = splitCurr(1).Length
        End If

        TxtCurrSlewRis.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.CURR_SLEW_RIS)) / 1000).ToString("F" & intCurr_Digit.ToString)

    End Sub
    Public Sub Rcv_Curr_Slew_Fall(data As String)
        arrayRcvFnc(frmMain.SendStateNum.CURR_SLEW_FALL) = Convert.ToInt32(Decimal.Parse(data) * 1000)

        TxtCurrSlewFall.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.CURR_SLEW_FALL)) / 1000).ToString("F" & intCurr_Digit.ToString)

    End Sub

    'OUTP_DEL_ON
    Public Sub Outp_Del_On(data As String)
        'sに対応する
        If data.Contains("s") Then
            ' A reply with a trailing unit such as 1.5s loses its last character and stores 1500.
            ' The test looks for s anywhere, but only the final character is removed.
            arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_ON) = Convert.ToInt32(Decimal.Parse(data.Substring(0, data.Length - 1)) * 1000)
        Else
            arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_ON) = Convert.ToInt32(Decimal.Parse(data) * 1000)
        End If

        ' The decimal count is intDelayTime_Digit, which is not derived from this reply.
        TxtOutpDelOn.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_ON)) / 1000).ToString("F" & intDelayTime_Digit.ToString)

    End Sub
    Public Sub Outp_Del_Off(data As String)
        'sに対応する
        If data.Contains("s") Then
            arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_OFF) = Convert.ToInt32(Decimal.Parse(data.Substring(0, data.Length - 1)) * 1000)
        Else
            arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_OFF) = Convert.ToInt32(Decimal.Parse(data) * 1000)
        End If


        TxtOutpDelOff.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.OUTP_DEL_OFF)) / 1000).ToString("F" & intDelayTime_Digit.ToString)

    End Sub
    ''' <summary>
    ''' With the combo visible, the parsed value selects it. When hidden, the raw reply text picks
    ''' the label, and text other than 0, 1 or 2 leaves the label as it was before Integer.Parse
    ''' runs.
    ''' </summary>
    Public Sub Syst_Trip_Mode(data As String)
        '0=スイッチング停止
        '1=入力パワーリレーTRIP（重故障のみ）
        '2=入力パワーリレーTRIP（重故障及びOVP、OCP）
        If CmbSystTripMode.Visible Then
            arrayRcvFnc(frmMain.SendStateNum.SYST_TRIP_MODE) = Integer.Parse(data)
            CmbSystTripMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_TRIP_MODE)
        Else
            Select Case data
                Case "0"
                    LblSystTripMode.Text = "0＝スイッチング停止"
                Case "1"
                    LblSystTripMode.Text = "1＝入力ﾊﾟﾜｰﾘﾚｰTRIP（重故障のみ）"
                Case "2"
                    LblSystTripMode.Text = "2＝入力ﾊﾟﾜｰﾘﾚｰTRIP（重故障及びOVP、OCP）"
            End Select
            arrayRcvFnc(frmMain.SendStateNum.SYST_TRIP_MODE) = Integer.Parse(data)
        End If

    End Sub
    Public Sub Outp_Ext_Mode(data As String)
        '0=金型
        '1=HMI

        arrayRcvFnc(frmMain.SendStateNum.OUTP_EXT_MODE) = Integer.Parse(data)
        CmbOutpExtMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.OUTP_EXT_MODE)
    End Sub
    Public Sub Meas_Mvav(data As String)

        '0=OFF(サンプル)
        '1=ON(移動平均)
        arrayRcvFnc(frmMain.SendStateNum.MEAS_MVAV) = Integer.Parse(data)
        CmbMeasMvav.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.MEAS_MVAV)
    End Sub
    Public Sub Meas_Corr_Mode(data As String)
        '0=OFF
        '1=ON
        arrayRcvFnc(frmMain.SendStateNum.MEAS_CORR_MODE) = Integer.Parse(data)
        CmbMeasCorrMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.MEAS_CORR_MODE)
    End Sub
    Public Sub Syst_Fan(data As String)
        'SYST:FAN [<ファン速度>] 他
        '<ファン速度>
        '0 又は OFF ：自動
        '1 又は ON ：常に高速で運転
        'Response = OFF or ON
        Select Case data
            ' Any other reply leaves arrayRcvFnc(frmMain.SendStateNum.SYST_FAN) at its previous value.
            Case "OFF"
                arrayRcvFnc(frmMain.SendStateNum.SYST_FAN) = 0
            Case "ON"
                arrayRcvFnc(frmMain.SendStateNum.SYST_FAN) = 1
        End Select
        CmbSystFan.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_FAN)

    End Sub
    ''' <summary>
    ''' This handler and the next four take a numeric reply that is both stored and used directly as
    ''' the combo index.
    ''' </summary>
    Public Sub Syst_Pres_Mode(data As String)
        arrayRcvFnc(frmMain.SendStateNum.SYST_PRES_MODE) = Integer.Parse(data)
        CmbSystPresMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_PRES_MODE)
    End Sub
    Public Sub Outp_Hot(data As String)
        arrayRcvFnc(frmMain.SendStateNum.OUTP_HOT) = Integer.Parse(data)
        CmbOutpHot.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.OUTP_HOT)
    End Sub
    Public Sub Syst_Mon_Mode(data As String)
        arrayRcvFnc(frmMain.SendStateNum.SYST_MON_MODE) = Integer.Parse(data)
        CmbSystMonMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_MON_MODE)
    End Sub
    Public Sub Syst_Keyl_Mode(data As String)
        arrayRcvFnc(frmMain.SendStateNum.SYST_KEYL_MODE) = Integer.Parse(data)
        CmbSystKeylMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_KEYL_MODE)
    End Sub
    Public Sub Mem_Rec_Mode(data As String)
        arrayRcvFnc(frmMain.SendStateNum.MEM_REC_MODE) = Integer.Parse(data)
        CmbMemRecMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.MEM_REC_MODE)
    End Sub

    ''' <summary>
    ''' Maps the device's rate text to code 0 to 3 and updates the label. An unrecognised reply such
    ''' as 4800bps keeps its raw text, so Integer.Parse raises FormatException.
    ''' </summary>
    Public Sub Syst_Comm_Ser_Baud(data As String)
        'Response:0=2400bps,1=9600bps,2=19200bps,3=38400bps
        Select Case data
            Case "2400bps"
                data = "0"
                LblSystCommSerBaud.Text = "0＝2400bps"
            Case "9600bps"
                data = "1"
                LblSystCommSerBaud.Text = "1＝9600bps"
            Case "19200bps"
                data = "2"
                LblSystCommSerBaud.Text = "2＝19200bps"
            Case "38400bps"
                data = "3"
                LblSystCommSerBaud.Text = "3＝38400bps"
        End Select
        arrayRcvFnc(frmMain.SendStateNum.SYST_COMM_SER_BAUD) = Integer.Parse(data)
    End Sub
    ''' <summary>
    ''' Maps NONE, ODD and EVEN to codes 0 to 2 with their label; any other text reaches
    ''' Integer.Parse unchanged and fails unless it is numeric.
    ''' </summary>
    Public Sub Syst_Comm_Ser_Par(data As String)
        'シリアル Parity
        '0=なし
        '1=ODD(奇数)
        '2=EVEN(偶数)
        Select Case data
            Case "NONE"
                data = "0"
                LblSystCommSerPar.Text = "0＝なし"
            Case "ODD"
                data = "1"
                LblSystCommSerPar.Text = "1＝ODD(奇数)"
            Case "EVEN"
                data = "2"
                LblSystCommSerPar.Text = "2＝EVEN(偶数)"
        End Select
        arrayRcvFnc(frmMain.SendStateNum.SYST_COMM_SER_PAR) = Integer.Parse(data)

        ' For a ZX unit without blnFOption_Ena, parity is the last reply handled, so receive
        ' completes here and the received values become the send baseline. HX units complete in
        ' Alm_Cont_Cc, and the option case completes in Alm_Cont_Pl.
        If frmMain.strDevice_Info.Contains("TORTENO,ZX") AndAlso frmMain.blnFOption_Ena = False Then
            blnFncRcvEnd = True
            System.Array.Copy(arrayRcvFnc, arraySndFnc, arrayRcvFnc.Length)
        End If

    End Sub
    Public Sub Syst_Cont_Volt_Mode(data As String)
        '0=VCONT
        '1=ICONT
        arrayRcvFnc(frmMain.SendStateNum.SYST_CONT_VOLT_MODE) = Integer.Parse(data)
        CmbSystContVoltMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_CONT_VOLT_MODE)
    End Sub
    Public Sub Syst_Cont_Curr_Mode(data As String)
        '0=VCONT
        '1=ICONT
        arrayRcvFnc(frmMain.SendStateNum.SYST_CONT_CURR_MODE) = Integer.Parse(data)
        CmbSystContCurrMode.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_CONT_CURR_MODE)

    End Sub
    Public Sub Res(data As String)
        '抵抗
        intRes_Digit = 0
        ' Removes every character except digits, point and minus, so a reply of 1.250 followed by
        ' a unit stores 1250 and sets intRes_Digit to 3. The digit count comes from the cleaned
        ' text.
        data = Regex.Replace(data, "[^0-9\.\-]", "")
        arrayRcvFnc(frmMain.SendStateNum.RES) = Convert.ToInt32(Decimal.Parse(data) * 1000)

        Dim SPData() As String = data.Split("."c)
        If SPData.Length > 1 Then
            intRes_Digit = SPData(1).Length
        End If
        TxtRes.Text = (CDec(arrayRcvFnc(frmMain.SendStateNum.RES)) / 1000).ToString("F" & intRes_Digit.ToString)
    End Sub
    Public Sub Syst_Ser(data As String)
        'シリーズ接続
        '0=OFF
        '1=ON
        arrayRcvFnc(frmMain.SendStateNum.SYST_SER) = Integer.Parse(data)
        CmbSystSer.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.SYST_SER)
    End Sub
    Public Sub Alm_Cont_Cv(data As String)
        'Alm_Cont_Cv
        '0=FORCE
        '1=NOR
        arrayRcvFnc(frmMain.SendStateNum.ALM_CONT_CV) = Integer.Parse(data)
        CmbAlmContCv.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.ALM_CONT_CV)
    End Sub
    Public Sub Alm_Cont_Cc(data As String)
        'Alm_Cont_Cc
        '0=FORCE
        '1=NOR
        arrayRcvFnc(frmMain.SendStateNum.ALM_CONT_CC) = Integer.Parse(data)
        CmbAlmContCc.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.ALM_CONT_CC)

        ' For HX units this is the last reply handled, matching Function_Data_Set, which stops
        ' after position 75 for non-ZX files.
        If frmMain.strDevice_Info.Contains("TORTENO,HX") Then
            blnFncRcvEnd = True
            System.Array.Copy(arrayRcvFnc, arraySndFnc, arrayRcvFnc.Length)
        End If

    End Sub
    Public Sub Alm_Cont_Pl(data As String)
        '0=OFF
        '1=ON
        arrayRcvFnc(frmMain.SendStateNum.ALM_CONT_PL) = Integer.Parse(data)
        CmbAlmContPl.SelectedIndex = arrayRcvFnc(frmMain.SendStateNum.ALM_CONT_PL)

        ' Completes receive when blnFOption_Ena is set, the same case in which Function_Data_Set
        ' reads position 76.
        If frmMain.blnFOption_Ena Then
            blnFncRcvEnd = True
            System.Array.Copy(arrayRcvFnc, arraySndFnc, arrayRcvFnc.Length)
        End If

    End Sub

    ''' <summary>
    ''' Does nothing until a receive has completed. After that, a combo whose index differs from the
    ''' received value turns bold and its index becomes the value to send; moving back to the
    ''' received value restores the regular font and that value. arraySndFnc therefore holds the
    ''' last receive plus only the combos the user changed.
    ''' </summary>
    Private Sub Selected_Index_Changed(StateNum As frmMain.SendStateNum, ComboBox As ComboBox)
        If blnFncRcvEnd Then
            'フォントを太字に変更
            If arrayRcvFnc(StateNum) <> ComboBox.SelectedIndex Then
                ComboBox.Font = New System.Drawing.Font("Meiryo UI", 9.0!, FontStyle.Bold, _
                                                        GraphicsUnit.Point, CType(128, Byte))
                arraySndFnc(StateNum) = ComboBox.SelectedIndex
            Else
                'フォントを通常に変更
                ComboBox.Font = New System.Drawing.Font("Meiryo UI", 9.0!, FontStyle.Regular, _
                                                        GraphicsUnit.Point, CType(128, Byte))
                arraySndFnc(StateNum) = arrayRcvFnc(StateNum)
            End If
        End If

    End Sub

End Class
