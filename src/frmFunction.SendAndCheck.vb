' Reads the settings of a connected power-supply unit into this form, or writes the user's edited
' settings back, by queuing SCPI-style commands through frmMain.EnqueSend. Function_send is a
' state machine driven by frmMain.Function_Num: each case handles one setting, then names the next
' state, until FUNCTION_END. At the end the state is reset to FW_VER so the next round starts from
' the top. CommandType selects the direction: StateRcv queues "?" queries, while StateSnd queues a
' setting only where arraySndFnc differs from arrayRcvFnc. Check_Device_Property runs during the
' FW_VER step of a read round and sets the per-model digit counts and min/max limits the later
' steps rely on.
Partial Public Class frmFunction
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs one complete read or write round in a single call. The model string in
    ''' frmMain.strDevice_Info and the option flags decide which states are visited or skipped, so
    ''' different units see different command sets.
    ''' </summary>
    Private Sub Function_send()
        ' When offline, returns before touching Function_Num, so nothing is queued and the arrays
        ' and fonts are left as they were.
        If frmMain.intAppStat = frmMain.AppStateNum.APP_OFFLINE Then
            Exit Sub
        End If
        ' Each pass through the Select handles exactly one state and always assigns a new
        ' Function_Num. The loop ends only when some case sets FUNCTION_END, so every new state
        ' must lead to FUNCTION_END on every path.
        Do
            Select Case frmMain.Function_Num
                Case frmMain.SendStateNum.FW_VER
                    'FWバージョン
                    If (CommandType = CommandTypeMode.StateRcv) Then
                        ' Runs only in a read round, so the model limits and the firmware label
                        ' are refreshed when reading. A write round reuses the limits from the
                        ' last read.
                        Check_Device_Property()
                    End If
                    ' With no device (NONE), Check_Device_Property has ended the round.
                    If frmMain.Function_Num <> frmMain.SendStateNum.FUNCTION_END Then frmMain.Function_Num = frmMain.SendStateNum.SYST_SINK
                Case frmMain.SendStateNum.SYST_SINK
                    'シンクモード
                    If (CommandType = CommandTypeMode.StateRcv) Then
                        ' On/off settings are stored as 0 or 1 in the arrays. Zero is sent as OFF,
                        ' and any other value is sent as ON.
                        frmMain.EnqueSend("SYST:SINK?", frmMain.SendStateNum.SYST_SINK)
                    Else
                        ' Sends only on a change. If a read left arrayRcvFnc at 1 and the user
                        ' still has 1, nothing is queued for this setting.
                        If arrayRcvFnc(frmMain.SendStateNum.SYST_SINK) <> arraySndFnc(frmMain.SendStateNum.SYST_SINK) Then
                            If arraySndFnc(frmMain.SendStateNum.SYST_SINK) = 0 Then
                                frmMain.EnqueSend("SYST:SINK OFF", frmMain.SendStateNum.SYST_SINK)
                            Else
                                frmMain.EnqueSend("SYST:SINK ON", frmMain.SendStateNum.SYST_SINK)
                            End If
                        End If
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.OUTP_MODE
                Case frmMain.SendStateNum.OUTP_MODE
                    'パラレル動作時の出力優先モード
                    If (frmMain.strDevice_Info.Contains("ZX") = True) OrElse (frmMain.strDevice_Info.Contains("TORTENO,HX") = True AndAlso frmMain.blnFOption_Ena = True) Then
                        Send_Command_Select(frmMain.SendStateNum.OUTP_MODE, "OUTP:MODE")
                    Else
                        ' Units other than ZX, and HX units without the F option, are never asked
                        ' for this mode. The received value is fixed at 2 and the matching label
                        ' text is shown, so a later write with 2 sends nothing.
                        arrayRcvFnc(frmMain.SendStateNum.OUTP_MODE) = 2
                        LblOutpMode.Text = "2＝CV 優先（低速）"
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.VOLT_SLEW_RIS
                Case frmMain.SendStateNum.VOLT_SLEW_RIS
                    '電圧立上り
                    Send_OptionCommand_Select(frmMain.SendStateNum.VOLT_SLEW_RIS, "VOLT:SLEW:RIS", TxtVoltSlewRis, frmMain.strSlewVolt_Max, intVolt_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.VOLT_SLEW_FALL
                Case frmMain.SendStateNum.VOLT_SLEW_FALL
                    '電圧立下り
                    Send_OptionCommand_Select(frmMain.SendStateNum.VOLT_SLEW_FALL, "VOLT:SLEW:FALL", TxtVoltSlewFall, frmMain.strSlewVolt_Max, intVolt_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.CURR_SLEW_RIS
                Case frmMain.SendStateNum.CURR_SLEW_RIS
                    '電流立上り
                    Send_OptionCommand_Select(frmMain.SendStateNum.CURR_SLEW_RIS, "CURR:SLEW:RIS", TxtCurrSlewRis, frmMain.strSlewCurr_Max, intCurr_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.CURR_SLEW_FALL
                Case frmMain.SendStateNum.CURR_SLEW_FALL
                    '電流立下り
                    Send_OptionCommand_Select(frmMain.SendStateNum.CURR_SLEW_FALL, "CURR:SLEW:FALL", TxtCurrSlewFall, frmMain.strSlewCurr_Max, intCurr_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.OUTP_DEL_ON
                Case frmMain.SendStateNum.OUTP_DEL_ON
                    'パラレル運転スタート時の回路部への出力ON移行時間
                    Send_OptionCommand_Select(frmMain.SendStateNum.OUTP_DEL_ON, "OUTP:DEL:ON", TxtOutpDelOn, "0.00", intDelayTime_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.OUTP_DEL_OFF
                Case frmMain.SendStateNum.OUTP_DEL_OFF
                    'パラレル運転時の回路部への出力OFF移行時間
                    Send_OptionCommand_Select(frmMain.SendStateNum.OUTP_DEL_OFF, "OUTP:DEL:OFF", TxtOutpDelOff, "0.00", intDelayTime_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_TRIP_MODE
                Case frmMain.SendStateNum.SYST_TRIP_MODE
                    'パラレル運転時の、マスター機トリップ時の動作モード
                    Send_Command_Select(frmMain.SendStateNum.SYST_TRIP_MODE, "SYST:TRIP:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.OUTP_EXT_MODE
                Case frmMain.SendStateNum.OUTP_EXT_MODE
                    '外部信号による動作モード選択
                    Send_Command_Select(frmMain.SendStateNum.OUTP_EXT_MODE, "OUTP:EXT:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.MEAS_MVAV
                Case frmMain.SendStateNum.MEAS_MVAV
                    '電圧、電流、電力測定結果の平均化の点数
                    Send_Command_Select(frmMain.SendStateNum.MEAS_MVAV, "MEAS:MVAV")
                    frmMain.Function_Num = frmMain.SendStateNum.MEAS_CORR_MODE
                Case frmMain.SendStateNum.MEAS_CORR_MODE
                    '敷線補正測定機能ON/OFF設定
                    Send_Command_Select(frmMain.SendStateNum.MEAS_CORR_MODE, "MEAS:CORR:MODE")
                    ' The fan setting is visited only when bln400NFnc_Ena is set. Otherwise
                    ' control goes straight to SYST_PRES_MODE.
                    If (frmMain.bln400NFnc_Ena = True) Then
                        frmMain.Function_Num = frmMain.SendStateNum.SYST_FAN
                    Else
                        frmMain.Function_Num = frmMain.SendStateNum.SYST_PRES_MODE
                    End If
                Case frmMain.SendStateNum.SYST_FAN
                    '冷却FANの動作
                    If (CommandType = CommandTypeMode.StateRcv) Then
                        frmMain.EnqueSend("SYST:FAN?", frmMain.SendStateNum.SYST_FAN)
                    Else
                        ' Uses the same change test and 0 → OFF / other → ON mapping as the sink
                        ' mode.
                        If arrayRcvFnc(frmMain.SendStateNum.SYST_FAN) <> arraySndFnc(frmMain.SendStateNum.SYST_FAN) Then
                            If arraySndFnc(frmMain.SendStateNum.SYST_FAN) = 0 Then
                                frmMain.EnqueSend("SYST:FAN OFF", frmMain.SendStateNum.SYST_FAN)
                            Else
                                frmMain.EnqueSend("SYST:FAN ON", frmMain.SendStateNum.SYST_FAN)
                            End If
                        End If
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_PRES_MODE
                Case frmMain.SendStateNum.SYST_PRES_MODE
                    'パネル設定のホットキー「SET」キーをON時の、現在設定を電源OFF時にメモリに保存
                    Send_Command_Select(frmMain.SendStateNum.SYST_PRES_MODE, "SYST:PRES:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.OUTP_HOT
                Case frmMain.SendStateNum.OUTP_HOT
                    '出力ON/OFF操作のホットキーON/OFF設定
                    Send_Command_Select(frmMain.SendStateNum.OUTP_HOT, "OUTP:HOT")
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_MON_MODE
                Case frmMain.SendStateNum.SYST_MON_MODE
                    'パネル表示の通常モード／モニタモードを設定
                    Send_Command_Select(frmMain.SendStateNum.SYST_MON_MODE, "SYST:MON:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_KEYL_MODE
                Case frmMain.SendStateNum.SYST_KEYL_MODE
                    'パネル操作キーを無効に設定
                    Send_Command_Select(frmMain.SendStateNum.SYST_KEYL_MODE, "SYST:KEYL:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.MEM_REC_MODE
                Case frmMain.SendStateNum.MEM_REC_MODE
                    'パネル操作メモリレコード
                    Send_Command_Select(frmMain.SendStateNum.MEM_REC_MODE, "MEM:REC:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.DEV_ADDR
                Case frmMain.SendStateNum.DEV_ADDR
                    'GPIB、シリアルアドレス
                    If (CommandType = CommandTypeMode.StateRcv) Then
                        ' The address is not queried. On a read, the address frmMain already holds
                        ' is copied into the label and the received array.
                        LblDevAddr.Text = CStr(frmMain.intFunction_Addr)
                        arrayRcvFnc(frmMain.SendStateNum.DEV_ADDR) = frmMain.intFunction_Addr
                    Else
                        ' On a write, the address is queued every round, whether or not it
                        ' changed, unlike the settings that compare the two arrays.
                        frmMain.EnqueSend("ADDR " + arraySndFnc(frmMain.SendStateNum.DEV_ADDR).ToString(), frmMain.SendStateNum.DEV_ADDR)
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_COMM_SER_BAUD
                Case frmMain.SendStateNum.SYST_COMM_SER_BAUD
                    'シリアルポートボーレート
                    If (CommandType = CommandTypeMode.StateRcv) Then
                        ' Baud rate and parity are queried on a read. On a write they are always
                        ' queued with the raw integer from arraySndFnc, with no change test.
                        frmMain.EnqueSend("SYST:COMM:SER:BAUD?", frmMain.SendStateNum.SYST_COMM_SER_BAUD)
                    Else
                        frmMain.EnqueSend("SYST:COMM:SER:BAUD " + arraySndFnc(frmMain.SendStateNum.SYST_COMM_SER_BAUD).ToString(), frmMain.SendStateNum.SYST_COMM_SER_BAUD)
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_COMM_SER_PAR
                Case frmMain.SendStateNum.SYST_COMM_SER_PAR
                    'シリアルポートパリティ
                    If (CommandType = CommandTypeMode.StateRcv) Then
                        frmMain.EnqueSend("SYST:COMM:SER:PAR?", frmMain.SendStateNum.SYST_COMM_SER_PAR)
                    Else
                        frmMain.EnqueSend("SYST:COMM:SER:PAR " + arraySndFnc(frmMain.SendStateNum.SYST_COMM_SER_PAR).ToString(), frmMain.SendStateNum.SYST_COMM_SER_PAR)
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_CONT_VOLT_MODE
                Case frmMain.SendStateNum.SYST_CONT_VOLT_MODE
                    ' The empty Then branch lets ZX units with the F option continue. HX units
                    ' also continue. Every other unit hides GroupBox5 and ends the round here,
                    ' skipping the remaining states.
                    If (frmMain.blnFOption_Ena = True) AndAlso (frmMain.strDevice_Info.Contains("TORTENO,ZX")) Then
                    Else
                        If (frmMain.strDevice_Info.Contains("TORTENO,HX") = False) Then
                            GroupBox5.Visible = False
                            frmMain.Function_Num = frmMain.SendStateNum.FUNCTION_END
                            ' Continue Do jumps to the loop condition. Function_Num is now
                            ' FUNCTION_END, so the loop exits without visiting the CV/CC,
                            ' resistance, tracking or alarm states.
                            Continue Do
                        End If
                    End If
                    'CV発生時の電圧電流自動復帰機能
                    Send_Command_Select(frmMain.SendStateNum.SYST_CONT_VOLT_MODE, "SYST:CONT:VOLT:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_CONT_CURR_MODE
                Case frmMain.SendStateNum.SYST_CONT_CURR_MODE
                    'CC発生時の電圧電流自動復帰機能
                    Send_Command_Select(frmMain.SendStateNum.SYST_CONT_CURR_MODE, "SYST:CONT:CURR:MODE")
                    frmMain.Function_Num = frmMain.SendStateNum.RES
                Case frmMain.SendStateNum.RES
                    '外部抵抗設定
                    Send_OptionCommand_Select(frmMain.SendStateNum.RES, "RES", TxtRes, "0", intRes_Digit)
                    frmMain.Function_Num = frmMain.SendStateNum.SYST_SER
                Case frmMain.SendStateNum.SYST_SER
                    'トラッキング動作の優先設定
                    If CmbSystSer.Visible = True Then
                        Send_Command_Select(frmMain.SendStateNum.SYST_SER, "SYST:SER")
                    Else
                        LblSystSer.Text = "0＝マスター"
                    End If
                    frmMain.Function_Num = frmMain.SendStateNum.ALM_CONT_CV
                Case frmMain.SendStateNum.ALM_CONT_CV
                    'I/Oコネクタへの出力端子（CV発生）の設定
                    Send_Command_Select(frmMain.SendStateNum.ALM_CONT_CV, "ALM:CONT:CV")
                    frmMain.Function_Num = frmMain.SendStateNum.ALM_CONT_CC
                Case frmMain.SendStateNum.ALM_CONT_CC
                    'I/Oコネクタへの出力端子（CC発生）の設定
                    Send_Command_Select(frmMain.SendStateNum.ALM_CONT_CC, "ALM:CONT:CC")
                    ' ALM_CONT_PL is only reached for strings containing "TORTENO,ZX". All other
                    ' units end the round here.
                    If frmMain.strDevice_Info.Contains("TORTENO,ZX") = True Then
                        'ZX シリーズのみ
                        frmMain.Function_Num = frmMain.SendStateNum.ALM_CONT_PL
                    Else
                        frmMain.Function_Num = frmMain.SendStateNum.FUNCTION_END
                    End If
                Case frmMain.SendStateNum.ALM_CONT_PL
                    'I/Oコネクタへの出力端子（PL発生）の設定
                    Send_Command_Select(frmMain.SendStateNum.ALM_CONT_PL, "ALM:CONT:PL")
                    frmMain.Function_Num = frmMain.SendStateNum.FUNCTION_END
            End Select
        Loop While frmMain.Function_Num <> frmMain.SendStateNum.FUNCTION_END
        'オンライン時のSENDINGコマンドの最後です。
        frmMain.Function_Num = frmMain.SendStateNum.FW_VER

        'フォントスタイルを変更します。
        Call Clear_Font_Style()

        '送信した設定値を受信値としてコピーします。
        If CommandType = CommandTypeMode.StateSnd Then
            ' After a write, the sent values become the new baseline, so an immediate second write
            ' with no edits queues only the address, baud and parity.
            System.Array.Copy(arraySndFnc, arrayRcvFnc, arraySndFnc.Length)
        End If
    End Sub

    ''' <summary>
    ''' Parses frmMain.strDevice_Info to set the firmware label and the received FW_VER value. It
    ''' adjusts the trip-mode controls for ZX models and fills the digit counts and min/max limits,
    ''' in thousandths, that later input handling and sends use.
    ''' </summary>
    Private Sub Check_Device_Property()
        '機種による送受信の制限をします。
        '機種一覧
        'TORTENO 400L 800L 1600L
        'TORTENO 400H 800H 1600H
        'TORTENO 400M 800M 1600M
        '特にSCPIで規格されていないものは特徴と私感で分類。
        Dim start_pos As Integer = 0
        Dim end_pos As Integer
        Dim strSplit() As String
        Dim intDigit As Integer

        ' Finds the first comma before the NONE test. The position is used only by the
        ' firmware-version loop below.
        start_pos = frmMain.strDevice_Info.IndexOf(",")
        '端末を繋いでいない場合に「NONE」が返ってきます。
        If (frmMain.strDevice_Info = "NONE") Then
            '「FW_VER」の次の分岐を通るのを回避する用意
            frmMain.Function_Num = frmMain.SendStateNum.FUNCTION_END
            Exit Sub
        End If
        ' The 1600 check must come first, because "TORTENO,ZX" would also match it. Only the
        ' other ZX models replace the trip mode combo with a label in the same place.
        If frmMain.strDevice_Info.Contains("TORTENO,ZX-S-1600") = True OrElse _
            frmMain.strDevice_Info.Contains("TORTENO,ZX1600") = True Then
            '1600A Type
        ElseIf frmMain.strDevice_Info.Contains("TORTENO,ZX") = True Then
            '400N-800N
            LblSystTripMode.Location = New Point(CmbSystTripMode.Location.X, CmbSystTripMode.Location.Y)
            ' For 400N–800N ZX units, the trip mode becomes read-only: the label takes the combo's
            ' place, so no trip-mode choice can be edited.
            CmbSystTripMode.Visible = False
            LblSystTripMode.Visible = True
        End If
        ' This loop leaves start_pos on the first character after the last comma. For
        ' "TORTENO,ZX400L,123,1.05" it stops at the "1" of "1.05". If the string has no comma,
        ' start_pos stays -1, the loop never runs and the firmware label below is left unchanged.
        Do While start_pos >= 0
            ' Steps past the comma just found. If that comma is the last character, end_pos
            ' reaches the length and the loop stops with start_pos still on that comma.
            end_pos = start_pos + ",".Length
            'Index에 따라서 최대 길이가 넘는다게 되면 범위오버의
            '에러를 표시되기 때문에 체크를 한다.
            '최대 길이가 넘는 경우는 문자열이 끝난 것이니 루프를
            '빠져나간다.
            If end_pos >= frmMain.strDevice_Info.Length Then
                Exit Do
            End If

            ' Searches for the next comma from just past the previous one. This step moves
            ' start_pos forward until no comma is left.
            start_pos = frmMain.strDevice_Info.IndexOf(",", end_pos)
            If start_pos = -1 Then
                '더 이상 검색하는 문자 (ex : , ) 가 없다면 요청하는
                '문자열의 끝이니 검색의 끝이라고 판단하고 루프에서 빠져나간다.
                start_pos = end_pos
                ' Before leaving, start_pos has been set to the character after the last comma,
                ' which is where the version text begins.
                Exit Do
            End If
        Loop

        ' start_pos is -1 only when the string has no comma at all. In that case the firmware
        ' label, FW_VER value and command-type label are left untouched.
        If start_pos <> -1 Then
            ''''デバイスのFWの表示
            If frmMain.strDevice_Info.Contains("FW_VER") = True Then
                ' When the string contains "FW_VER", six more characters are skipped, the length
                ' of "FW_VER", before the rest is taken as the version text.
                LblFwVer.Text = frmMain.strDevice_Info.Substring(start_pos + 6, frmMain.strDevice_Info.Length - (start_pos + 6))
            Else
                LblFwVer.Text = frmMain.strDevice_Info.Substring(start_pos, frmMain.strDevice_Info.Length - start_pos)
            End If
            ' Stores the version as integer thousandths. For example, "1.05" becomes 1050. Text
            ' that Decimal.Parse cannot read throws here.
            arrayRcvFnc(frmMain.SendStateNum.FW_VER) = CInt(Decimal.Parse(LblFwVer.Text) * 1000)
            'ファームバージョンラベルの後に置いておきます。
            LblCmdType.Text = "0＝SCPI 規格準拠"
        End If

        '取得データによる制限
        If frmMain.strDevice_Info.Contains("ZX") = True Then
            'こちらは最大出力電圧/最大出力電流(電圧値÷希望最大電流値)から設定する値
            If frmMain.strDevice_Info.Contains("TORTENO,ZX400L") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-400L") = True Then
                ' Limits below use the thousandths scale of the send arrays. For this model, a
                ' voltage minimum of 100 is 0.1 and a maximum of 160000 is 160, with one decimal
                ' digit shown. Each model check is a separate If, so a ZX string matching none of
                ' them keeps whatever limits were set before.
                intVolt_Digit = 1
                intCurr_Digit = 2
                intRes_Digit = 2
                intDelayTime_Digit = 2
                intVolt_min = 100
                intVolt_MAX = 160000
                intCurr_min = 10
                intCurr_MAX = 80000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 2000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX800L") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-800L") = True Then
                intVolt_Digit = 1
                intCurr_Digit = 1
                intRes_Digit = 2
                intDelayTime_Digit = 2
                intVolt_min = 100
                intVolt_MAX = 160000
                intCurr_min = 100
                intCurr_MAX = 160000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 1000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX1600L") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-1600L") = True Then
                intVolt_Digit = 1
                intCurr_Digit = 1
                intRes_Digit = 2
                intDelayTime_Digit = 2
                intVolt_min = 100
                intVolt_MAX = 160000
                intCurr_min = 100
                intCurr_MAX = 320000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 500
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX400H") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-400H") = True Then
                ' H models show voltage with zero decimals, so the smallest voltage step is 1000,
                ' meaning 1.0 in thousandths.
                intVolt_Digit = 0
                intCurr_Digit = 2
                intRes_Digit = 1
                intDelayTime_Digit = 2
                intVolt_min = 1000
                intVolt_MAX = 1280000
                intCurr_min = 10
                intCurr_MAX = 10000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 128000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX800H") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-800H") = True Then
                intVolt_Digit = 0
                intCurr_Digit = 2
                intRes_Digit = 1
                intDelayTime_Digit = 2
                intVolt_min = 1000
                intVolt_MAX = 1280000
                intCurr_min = 10
                intCurr_MAX = 20000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 64000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX1600H") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-1600H") = True Then
                intVolt_Digit = 0
                intCurr_Digit = 2
                intRes_Digit = 1
                intDelayTime_Digit = 2
                intVolt_min = 1000
                intVolt_MAX = 1280000
                intCurr_min = 10
                intCurr_MAX = 40000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 32000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX400M") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-400M") = True Then
                intVolt_Digit = 1
                intCurr_Digit = 2
                intRes_Digit = 1
                intDelayTime_Digit = 2
                intVolt_min = 1000
                intVolt_MAX = 640000
                intCurr_min = 10
                intCurr_MAX = 10000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 64000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX800M") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-800M") = True Then
                intVolt_Digit = 1
                intCurr_Digit = 2
                intRes_Digit = 1
                intDelayTime_Digit = 2
                intVolt_min = 1000
                intVolt_MAX = 640000
                intCurr_min = 10
                intCurr_MAX = 20000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 32000
            End If
            If frmMain.strDevice_Info.Contains("TORTENO,ZX1600M") = True OrElse _
                frmMain.strDevice_Info.Contains("TORTENO,ZX-S-1600M") = True Then
                intVolt_Digit = 1
                intCurr_Digit = 2
                intRes_Digit = 1
                intDelayTime_Digit = 2
                intVolt_min = 1000
                intVolt_MAX = 640000
                intCurr_min = 10
                intCurr_MAX = 40000
                intDelayTime_min = 0
                intDelayTime_MAX = 99990
                intRes_min = 0
                intRes_MAX = 16000
            End If
        Else
            'こちらは最大出力電力/最大出力電流(最大電圧値÷希望最大電流値)から設定する値
            intDigit = 0
            ' For units other than ZX, the limits come from the maximum strings in frmMain. The
            ' number of digits after the decimal point sets the smallest step.
            strSplit = frmMain.strSlewVolt_Max.Split("."c)
            If strSplit.Length > 1 Then
                intDigit = strSplit(1).Length
            End If
            ' Digit count maps to the minimum step in thousandths. With "60.00" there are 2
            ' digits, so intVolt_min is 10 (0.01) and intVolt_MAX is 60000.
            If intDigit = 0 Then
                intVolt_min = 1000
            ElseIf intDigit = 1 Then
                intVolt_min = 100
            ElseIf intDigit = 2 Then
                intVolt_min = 10
            Else
                intVolt_min = 1
            End If
            ' CDec throws if the maximum string is not numeric. CInt throws if the scaled value
            ' exceeds the Integer range.
            intVolt_MAX = CInt(CDec(frmMain.strSlewVolt_Max) * 1000)

            intDigit = 0
            strSplit = frmMain.strSlewCurr_Max.Split("."c)
            If strSplit.Length > 1 Then
                intDigit = strSplit(1).Length
            End If
            If intDigit = 0 Then
                intCurr_min = 1000
            ElseIf intDigit = 1 Then
                intCurr_min = 100
            ElseIf intDigit = 2 Then
                intCurr_min = 10
            Else
                intCurr_min = 1
            End If
            intCurr_MAX = CInt(CDec(frmMain.strSlewCurr_Max) * 1000)

            intRes_min = 0
            intRes_MAX = CInt(CDec(frmMain.strRes_Max) * 1000)

            intDelayTime_min = 0
            intDelayTime_MAX = 99990
            'Bug No.230
            If (CInt(CDec(frmMain.strSlewVolt_Max) / 2) = 30) OrElse _
                (CInt(CDec(frmMain.strSlewVolt_Max) / 2) = 60) Then
                ' Reached when half the maximum voltage rounds to 30 or 60. CInt rounds halves to
                ' even, so a maximum of 59 or 61 also gives 30. The resistance maximum is then
                ' kept in millionths and the unit label switches to mΩ, so "0.5" becomes 500000
                ' instead of 500.
                intRes_MAX = CInt(CDec(frmMain.strRes_Max) * 1000000)
                Label38.Text() = "mΩ"
            Else
                intRes_MAX = CInt(CDec(frmMain.strRes_Max) * 1000)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles settings held as plain integers, such as combo-box indexes. A read queues "NAME?". A
    ''' write queues "NAME value" only when the value differs from the last one received, for
    ''' example "OUTP:HOT 1".
    ''' </summary>
    Private Sub Send_Command_Select(ByVal StateNum As frmMain.SendStateNum, ByVal Command_Name As String)
        If (CommandType = CommandTypeMode.StateRcv) Then
            frmMain.EnqueSend(Command_Name & "?", StateNum)
        Else
            If arrayRcvFnc(StateNum) <> arraySndFnc(StateNum) Then
                frmMain.EnqueSend(Command_Name & " " & arraySndFnc(StateNum).ToString, StateNum)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Handles decimal settings held as integer thousandths. ZX units, and HX units with the F
    ''' option, are queried or written. Every other unit is never queried: its text box shows
    ''' strParamMax instead.
    ''' </summary>
    Private Sub Send_OptionCommand_Select(ByVal StateNum As frmMain.SendStateNum, ByVal Command_Name As String, ByVal TextBox As TextBox, ByVal strParamMax As String, ByVal intParamDigit As Integer)
        Dim strSplit() As String

        ' The empty Then branch sends F-option HX units straight to the query/write code below.
        If (frmMain.blnFOption_Ena = True) AndAlso (frmMain.strDevice_Info.Contains("TORTENO,HX")) Then
            'Fオプション付きのHXは送受信します。
        Else
            If (frmMain.strDevice_Info.Contains("TORTENO,ZX") = False) Then
                'ZX以外は最大値を表示値とします。
                strSplit = strParamMax.Split("."c)
                ' Takes the digit count from the decimal part of strParamMax, overriding the
                ' passed-in count. It is ByVal, so the caller's field is unchanged. For example,
                ' "60.0" gives 1 digit, stores 60000 and shows "60.0".
                intParamDigit = 0
                If strSplit.Length > 1 Then
                    intParamDigit = strSplit(1).Length
                End If
                ' Setting arrayRcvFnc to the maximum also means a later write sends nothing unless
                ' arraySndFnc differs. Even then, this path exits before any command is built.
                arrayRcvFnc(StateNum) = CInt(CDec(strParamMax) * 1000)
                TextBox.Text = (CDec(arrayRcvFnc(StateNum)) / 1000).ToString("F" & intParamDigit.ToString)
                Exit Sub
            End If
        End If
        ' A read queues "NAME?". A write follows the same change test as Send_Command_Select but
        ' formats the value back to a decimal.
        If CommandType = CommandTypeMode.StateRcv Then
            frmMain.EnqueSend(Command_Name & "?", StateNum)
        Else
            If arrayRcvFnc(StateNum) <> arraySndFnc(StateNum) Then
                ' Converts thousandths to text with the model's digit count. For example, 1500
                ' with 2 digits becomes "1.50", sent as "VOLT:SLEW:RIS 1.50".
                frmMain.EnqueSend(Command_Name & " " & (CDec(arraySndFnc(StateNum)) / 1000).ToString("F" & intParamDigit.ToString), StateNum)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns every setting control listed below to a regular 9-point font, whatever style it
    ''' held. Function_send calls this at the end of each round.
    ''' </summary>
    Private Sub Clear_Font_Style()
        Dim fnt As Drawing.Font

        ' One Font instance is created and assigned to all the controls below, so they share it.
        fnt = New Font("Meiryo UI", 9, FontStyle.Regular, _
                GraphicsUnit.Point, CType(128, Byte))

        CmbSystSink.Font() = fnt
        CmbOutpMode.Font() = fnt
        TxtVoltSlewRis.Font() = fnt
        TxtVoltSlewFall.Font() = fnt
        TxtCurrSlewRis.Font() = fnt
        TxtCurrSlewFall.Font() = fnt
        TxtOutpDelOn.Font() = fnt
        TxtOutpDelOff.Font() = fnt
        CmbSystTripMode.Font() = fnt
        CmbOutpExtMode.Font() = fnt
        CmbMeasMvav.Font() = fnt
        CmbMeasCorrMode.Font() = fnt
        CmbSystPresMode.Font() = fnt
        CmbOutpHot.Font() = fnt
        CmbSystMonMode.Font() = fnt
        CmbSystKeylMode.Font() = fnt
        CmbMemRecMode.Font() = fnt
        CmbSystContVoltMode.Font() = fnt
        CmbSystContCurrMode.Font() = fnt
        TxtRes.Font() = fnt
        CmbSystSer.Font() = fnt
        CmbAlmContCv.Font() = fnt
        CmbAlmContCc.Font() = fnt
        CmbAlmContPl.Font() = fnt
        CmbSystFan.Font() = fnt
    End Sub

    ''' <summary>
    ''' Closing re-enables the address selector on frmControl before this form is disposed, so the
    ''' address can be chosen again once the form is gone.
    ''' </summary>
    Private Sub btnClosed_Click(sender As Object, e As EventArgs) Handles btnClosed.Click
        'アドレス選択を有効に戻します。
        frmControl.cmbAddr.Enabled = True
        ' Dispose closes the form and releases its controls. Nothing on this form should be used
        ' after this call.
        Me.Dispose()
    End Sub

End Class
