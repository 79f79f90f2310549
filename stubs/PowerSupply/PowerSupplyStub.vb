' Stand-in for the power supply (TORTENO ZX series), for running and testing the program without
' hardware. It listens on 127.0.0.1 and answers the device protocol (shared/device-protocol.md):
' stored settings, and readings computed from a resistive load on each unit.
Module PowerSupplyStub

    Private Const STAT_DDON_STS As Integer = &H400
    Private Const STAT_OCP_ALM As Integer = &H10
    Private Const STAT_OVP_ALM As Integer = &H8
    Private Const STAT_CC_STS As Integer = &H2
    Private Const STAT_CV_STS As Integer = &H1
    ''' <summary>
    ''' A real unit takes a few milliseconds to answer; the stand-in waits as long before replying.
    ''' </summary>
    Private Const REPLY_DELAY_MS As Integer = 5
    Private ReadOnly BAUD_NAMES As String() = {"2400bps", "9600bps", "19200bps", "38400bps"}
    Private ReadOnly PAR_NAMES As String() = {"NONE", "ODD", "EVEN"}

    ''' <summary>
    ''' Settings each unit stores, by command header, with how the query answers them: V volts and
    ''' A amps with the model's digits, D two decimals, R three decimals, B OFF/ON, C a code,
    ''' BAUD and PAR a name chosen by index.
    ''' </summary>
    Private ReadOnly dicKind As New Dictionary(Of String, String) From {
        {"VOLT", "V"}, {"CURR", "A"}, {"VOLT:PROT", "V"}, {"CURR:PROT", "A"}, {"RES", "R"},
        {"VOLT:SLEW:RIS", "V"}, {"VOLT:SLEW:FALL", "V"}, {"CURR:SLEW:RIS", "A"}, {"CURR:SLEW:FALL", "A"},
        {"OUTP:DEL:ON", "D"}, {"OUTP:DEL:OFF", "D"},
        {"OUTP", "B"}, {"SYST:SINK", "B"}, {"SYST:FAN", "B"},
        {"OUTP:MODE", "C"}, {"SYST:TRIP:MODE", "C"}, {"OUTP:EXT:MODE", "C"}, {"MEAS:MVAV", "C"},
        {"MEAS:CORR:MODE", "C"}, {"SYST:PRES:MODE", "C"}, {"OUTP:HOT", "C"}, {"SYST:MON:MODE", "C"},
        {"SYST:KEYL:MODE", "C"}, {"MEM:REC:MODE", "C"}, {"SYST:CONT:VOLT:MODE", "C"},
        {"SYST:CONT:CURR:MODE", "C"}, {"SYST:SER", "C"}, {"ALM:CONT:CV", "C"}, {"ALM:CONT:CC", "C"},
        {"ALM:CONT:PL", "C"}, {"SYST:COMM:SER:UNIT", "C"}, {"SEQ:MODE", "C"}, {"SEQ:STAT", "C"},
        {"SYST:COMM:SER:BAUD", "BAUD"}, {"SYST:COMM:SER:PAR", "PAR"}}

    ''' <summary>
    ''' One unit on the link. Rated volts and amps follow the model as frmMain.GetTypeParam reads
    ''' it; a name ending in F (ZX400LF) has the internal resistance option, one holding -S- the
    ''' sequence function.
    ''' </summary>
    Private Class Unit
        Public intAddr As Integer
        Public strModel As String
        Public dblRatedVolt As Double = 80
        Public dblRatedCurr As Double = 40
        Public intVoltDigit As Integer
        Public intCurrDigit As Integer
        Public blnResOption As Boolean
        Public blnSeq As Boolean
        Public blnPace As Boolean = True
        Public intAlarm As Integer
        Public dicValue As New Dictionary(Of String, Double)

        Public Sub New(ByVal addr As Integer, ByVal model As String)
            intAddr = addr
            strModel = model
            Dim m As Match = Regex.Match(model, "ZX(-S-)?(400|800|1600)([LMH])")
            If m.Success Then
                Dim dblPower As Double = CDbl(m.Groups(2).Value)
                Select Case m.Groups(3).Value
                    Case "L" : dblRatedVolt = 80 : dblRatedCurr = dblPower / 10
                    Case "M" : dblRatedVolt = 320 : dblRatedCurr = dblPower / 80
                    Case "H" : dblRatedVolt = 640 : dblRatedCurr = dblPower / 80
                End Select
            End If
            blnResOption = model.EndsWith("F")
            blnSeq = model.Contains("-S-")
            ' Four significant digits at the setting maximum (105 % of the rating): 84 V gives 2
            ' decimals, 336 V 1, 5.25 A 3.
            intVoltDigit = Math.Max(0, 3 - CInt(Math.Floor(Math.Log10(dblRatedVolt * 1.05))))
            intCurrDigit = Math.Max(0, 3 - CInt(Math.Floor(Math.Log10(dblRatedCurr * 1.05))))
            For Each h As String In dicKind.Keys
                dicValue(h) = 0
            Next
            dicValue("VOLT:PROT") = dblRatedVolt * 1.1
            dicValue("CURR:PROT") = dblRatedCurr * 1.1
            dicValue("VOLT:SLEW:RIS") = dblRatedVolt * 2
            dicValue("VOLT:SLEW:FALL") = dblRatedVolt * 2
            dicValue("CURR:SLEW:RIS") = dblRatedCurr * 2
            dicValue("CURR:SLEW:FALL") = dblRatedCurr * 2
            dicValue("SYST:COMM:SER:BAUD") = 1
        End Sub

        Public Function Has(ByVal h As String) As Boolean
            If h = "RES" Then Return blnResOption
            If h.StartsWith("SEQ:") Then Return blnSeq
            Return dicKind.ContainsKey(h)
        End Function

        ''' <summary>
        ''' Largest value a setting accepts.
        ''' </summary>
        Public Function Limit(ByVal h As String) As Double
            Select Case h
                Case "VOLT" : Return dblRatedVolt * 1.05
                Case "CURR" : Return dblRatedCurr * 1.05
                Case "VOLT:PROT" : Return dblRatedVolt * 1.1
                Case "CURR:PROT" : Return dblRatedCurr * 1.1
                Case "RES" : Return dblRatedVolt / dblRatedCurr
            End Select
            Select Case dicKind(h)
                Case "V" : Return dblRatedVolt * 2
                Case "A" : Return dblRatedCurr * 2
                Case "D" : Return 99.99
                Case "B" : Return 1
                Case "BAUD" : Return 3
                Case "PAR" : Return 2
                Case Else : Return 9
            End Select
        End Function

        Public Function Format(ByVal h As String, ByVal v As Double) As String
            Select Case dicKind(h)
                Case "V" : Return v.ToString("F" & intVoltDigit)
                Case "A" : Return v.ToString("F" & intCurrDigit)
                Case "D" : Return v.ToString("F2")
                Case "R" : Return v.ToString("F3")
                Case "B" : Return If(v = 0, "OFF", "ON")
                Case "BAUD" : Return BAUD_NAMES(CInt(v))
                Case "PAR" : Return PAR_NAMES(CInt(v))
                Case Else : Return CInt(v).ToString
            End Select
        End Function

        ''' <summary>
        ''' Output into the load R through the internal resistance: current = min(V / (R + RES),
        ''' current setpoint), voltage = current x R. Off gives 0 V, 0 A.
        ''' </summary>
        Public Sub Measure(ByRef volt As Double, ByRef curr As Double, ByRef blnCc As Boolean)
            volt = 0 : curr = 0 : blnCc = False
            If dicValue("OUTP") = 0 Then Exit Sub
            curr = dicValue("VOLT") / (dblLoad + dicValue("RES"))
            If curr >= dicValue("CURR") Then
                curr = dicValue("CURR")
                blnCc = True
            End If
            volt = curr * dblLoad
        End Sub

        ''' <summary>
        ''' A voltage above OVP (current above OCP) switches the output off and latches the alarm.
        ''' </summary>
        Public Sub CheckProtection()
            Dim v, i As Double, cc As Boolean
            Measure(v, i, cc)
            If dicValue("OUTP") = 0 Then Exit Sub
            If v > dicValue("VOLT:PROT") + 0.000001 Then
                intAlarm = intAlarm Or STAT_OVP_ALM
                dicValue("OUTP") = 0
            ElseIf i > dicValue("CURR:PROT") + 0.000001 Then
                intAlarm = intAlarm Or STAT_OCP_ALM
                dicValue("OUTP") = 0
            End If
        End Sub

        ''' <summary>
        ''' Answer to a query (header without "?"), or Nothing when the model has no such query.
        ''' </summary>
        Public Function Query(ByVal h As String) As String
            Dim v, i As Double, cc As Boolean
            Measure(v, i, cc)
            Select Case h
                Case "*IDN" : Return "TORTENO," & strModel & "," & intAddr.ToString("000000") & ",1.05"
                Case "STAT:MEAS:PAR" : Return "1"
                Case "MEAS:VOLT" : Return v.ToString("F" & intVoltDigit)
                Case "MEAS:CURR" : Return i.ToString("F" & intCurrDigit)
                Case "STAT:MEAS:COND"
                    Dim intStat As Integer = intAlarm
                    If dicValue("OUTP") <> 0 Then
                        intStat = intStat Or STAT_DDON_STS Or If(cc, STAT_CC_STS, STAT_CV_STS)
                    End If
                    Return intStat.ToString
            End Select
            If Not Has(h) Then Return Nothing
            Return Format(h, dicValue(h))
        End Function

        ''' <summary>
        ''' Carries out a setting or action; False when it is unknown or its value is not accepted.
        ''' </summary>
        Public Function Command(ByVal h As String, ByVal arg As String) As Boolean
            Select Case h
                Case "ALM:CLE"
                    intAlarm = 0
                    Return True
                Case "SYST:COMM:SER:PACE"
                    If arg <> "ACK" AndAlso arg <> "OFF" Then Return False
                    blnPace = (arg = "ACK")
                    Return True
                Case "SEQ:STAT:INIT"
                    If Not blnSeq Then Return False
                    dicValue("SEQ:STAT") = 0
                    Return True
            End Select
            If Not Has(h) Then Return False
            Dim v As Double
            If dicKind(h) = "B" AndAlso (arg = "ON" OrElse arg = "OFF") Then
                v = If(arg = "ON", 1, 0)
            ElseIf Not Double.TryParse(arg, NumberStyles.Float, CultureInfo.InvariantCulture, v) Then
                Return False
            End If
            If Array.IndexOf({"V", "A", "R", "D"}, dicKind(h)) < 0 AndAlso v <> Math.Floor(v) Then Return False
            If v < 0 OrElse v > Limit(h) + 0.000001 Then Return False
            ' While an alarm is latched the output stays off until ALM:CLE.
            If h = "OUTP" AndAlso v = 1 AndAlso intAlarm <> 0 Then Return True
            dicValue(h) = v
            Return True
        End Function
    End Class

    Private dblLoad As Double = 10
    Private dicUnit As New SortedDictionary(Of Integer, Unit)
    ''' <summary>
    ''' Address selected by the last ADDR command; 0 selects every unit. It belongs to the device,
    ''' like the pacing state, and so outlasts a connection.
    ''' </summary>
    Private intSelAddr As Integer = 1

    Sub Main(ByVal args As String())
        Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Dim intPort As Integer = 50001
        Dim strUnits As String = "1:ZX400L"
        Try
            For i As Integer = 0 To args.Length - 1 Step 2
                Select Case args(i)
                    Case "--port" : intPort = Integer.Parse(args(i + 1))
                    Case "--units" : strUnits = args(i + 1)
                    Case "--load" : dblLoad = Double.Parse(args(i + 1))
                    Case Else : Throw New ArgumentException(args(i))
                End Select
            Next
            For Each strItem As String In strUnits.Split(","c)
                Dim p As String() = strItem.Split(":"c)
                Dim intAddr As Integer = Integer.Parse(p(0))
                If intAddr < 1 OrElse intAddr > 50 OrElse p.Length <> 2 Then Throw New ArgumentException(strItem)
                dicUnit(intAddr) = New Unit(intAddr, p(1).Trim)
            Next
            If dblLoad <= 0 Then Throw New ArgumentException("--load")
        Catch ex As Exception
            Console.Error.WriteLine("usage: mono PowerSupplyStub.exe [--port 50001] [--units 1:ZX400L,2:ZX800M] [--load 10]")
            Environment.Exit(2)
        End Try

        Dim listener As New TcpListener(IPAddress.Loopback, intPort)
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & intPort)
        Console.Out.Flush()
        Do
            ' One connection at a time; the next is accepted when the program reconnects.
            Using client As TcpClient = listener.AcceptTcpClient()
                Serve(client.GetStream())
            End Using
        Loop
    End Sub

    Private Sub Serve(ByVal stream As NetworkStream)
        Dim bytBuff(1023) As Byte
        Dim sbLine As New StringBuilder
        Try
            Do
                Dim intCnt As Integer = stream.Read(bytBuff, 0, bytBuff.Length)
                If intCnt <= 0 Then Exit Do
                For Each ch As Char In Encoding.ASCII.GetChars(bytBuff, 0, intCnt)
                    If ch <> ControlChars.Lf Then
                        sbLine.Append(ch)
                        Continue For
                    End If
                    Dim strReply As String = HandleLine(sbLine.ToString.TrimEnd(ControlChars.Cr))
                    sbLine.Clear()
                    If strReply IsNot Nothing Then
                        Thread.Sleep(REPLY_DELAY_MS)
                        Dim bytReply As Byte() = Encoding.ASCII.GetBytes(strReply & ControlChars.CrLf)
                        stream.Write(bytReply, 0, bytReply.Length)
                    End If
                Next
            Loop
        Catch ex As IOException
            ' The program closed or dropped the link.
        End Try
    End Sub

    ''' <summary>
    ''' Runs one line of commands joined by ";" and returns its one answer line, or Nothing when no
    ''' unit answers. The unit selected at the end of the line answers (with ADDR 0 the lowest
    ''' address): the query values joined by ";", else OK while pacing is on; ERR for a query the
    ''' model lacks, or for any other failed command while pacing is on.
    ''' </summary>
    Private Function HandleLine(ByVal strLine As String) As String
        If strLine.Trim = "" Then Return Nothing
        Dim lstAnswer As New List(Of String)
        Dim blnQueryErr As Boolean = False
        Dim blnCmdErr As Boolean = False
        Dim dicPaceBefore As New Dictionary(Of Integer, Boolean)
        For Each u As Unit In dicUnit.Values
            dicPaceBefore(u.intAddr) = u.blnPace
        Next

        For Each strCmd As String In strLine.Split(";"c)
            strCmd = strCmd.Trim.TrimStart(":"c)
            Dim intSp As Integer = strCmd.IndexOf(" "c)
            Dim strHead As String = If(intSp < 0, strCmd, strCmd.Substring(0, intSp)).ToUpperInvariant
            Dim strArg As String = If(intSp < 0, "", strCmd.Substring(intSp + 1).Trim.ToUpperInvariant)
            Dim lstTarget As List(Of Unit) = Targets()

            If strHead = "ADDR" Then
                Dim intAddr As Integer
                If Integer.TryParse(strArg, intAddr) AndAlso intAddr >= 0 AndAlso intAddr <= 50 Then
                    intSelAddr = intAddr
                Else
                    blnCmdErr = True
                End If
            ElseIf strHead.EndsWith("?") Then
                If lstTarget.Count > 0 Then
                    Dim strValue As String = lstTarget(0).Query(strHead.TrimEnd("?"c))
                    If strValue Is Nothing Then blnQueryErr = True Else lstAnswer.Add(strValue)
                End If
            Else
                For Each u As Unit In lstTarget
                    If Not u.Command(strHead, strArg) Then blnCmdErr = True
                Next
            End If
            For Each u As Unit In dicUnit.Values
                u.CheckProtection()
            Next
        Next

        Dim lst As List(Of Unit) = Targets()
        If lst.Count = 0 Then Return Nothing
        ' Pacing as it stood when the line came in: PACE OFF is still answered, PACE ACK sent while
        ' pacing is off is not.
        Dim blnPaced As Boolean = dicPaceBefore(lst(0).intAddr)
        If blnQueryErr OrElse (blnCmdErr AndAlso blnPaced) Then Return "ERR"
        If lstAnswer.Count > 0 Then Return String.Join(";", lstAnswer)
        If blnPaced Then Return "OK"
        Return Nothing
    End Function

    ''' <summary>
    ''' Units the selected address reaches: all for 0, none for an address without a unit.
    ''' </summary>
    Private Function Targets() As List(Of Unit)
        If intSelAddr = 0 Then Return New List(Of Unit)(dicUnit.Values)
        Dim lst As New List(Of Unit)
        If dicUnit.ContainsKey(intSelAddr) Then lst.Add(dicUnit(intSelAddr))
        Return lst
    End Function

End Module
