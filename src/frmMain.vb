' Main MDI window of a desktop controller for one programmable DC power supply, reached over a
' serial port or a TCP socket; it also holds the whole communication and program-run engine.
' Commands go into qSend through EnqueSend. The DataSend thread writes them one at a time and,
' while the unit acknowledges each line, blocks on receiveDone until DataAnalyze handles the reply
' on the UI thread or Timer_Tick counts the timeout down. InitialSequence identifies the unit once
' per connection, and ControlManager runs the program state machine and the measurement poll every
' 10 ms and hands log samples to the MeasFile thread through fileReady. Reconnect tears these
' threads down and builds them again, while pspPS(intDevAddr), pmPrgManage, seStopEvent and
' intAppStat are shared by the UI thread and every worker thread without locks.
Imports System.Threading
Imports System.Security.Cryptography
Imports System.Text
Imports System.IO.Ports
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.ComponentModel
Imports System.Runtime.InteropServices

Partial Public Class frmMain

#Region " Prot Type Declarations "

    ''' <summary>
    ''' Prefix of the window title; FormRename appends the program file's name to it.
    ''' </summary>
    Public Const APP_NAME As String = "LinkAnyArts-SC2 ZX - "
    ''' <summary>
    ''' AES_IV and AES_KEY are 16 characters each, so their UTF-8 bytes give the 16-byte IV and the
    ''' 128-bit key that Encrypt and Decrypt assign; a key of other than 16, 24 or 32 bytes, or an
    ''' IV of other than 16, is rejected by the provider and sends both methods into their Catch.
    ''' </summary>
    Private Const AES_IV As String = "AES_IV_HERE_16BY"
    Private Const AES_KEY As String = "AES_KEY_HERE_16B"
    ''' <summary>
    ''' Values of ConfigParam.intInterface; InitializeSequence, Reconnect, GetTypeParam and the
    ''' close handler pick the serial or socket path by them.
    ''' </summary>
    Public Const IF_RS232C As Integer = 0
    Public Const IF_TCPIP As Integer = 1
    Public Const PARA_MAX As Integer = 10
    ''' <summary>
    ''' Upper index of pspPS, which therefore has 51 entries (0 to 50); only the entry at intDevAddr
    ''' is ever read or written.
    ''' </summary>
    Public Const DEV_ADDR_MAX As Integer = 50
    ''' <summary>
    ''' Values of ProgramRow.intCtrl: ProgramControl switches the output off, steps straight to the
    ''' row's setpoints, or ramps to them.
    ''' </summary>
    Public Const PRG_OFF As Integer = 0
    Public Const PRG_STEP As Integer = 1
    Public Const PRG_SWEEP As Integer = 2
    ''' <summary>
    ''' PRG_ROW_MAX is the last row index and PRG_ROW_SHOW_MAX the row count: prPrgData holds
    ''' indexes 0 to 1,048,575, and SaveEditFile and OpenEditFile loop over that same range.
    ''' </summary>
    Public Const PRG_ROW_MAX As Integer = 1048575
    Public Const PRG_ROW_SHOW_MAX As Integer = 1048576
    Public Const PRG_LOOP_MAX As Integer = 9999
    Public Const PRG_TIME_MAX As Integer = 9999
    ''' <summary>
    ''' Data rows per log file: MeasFile moves to the next numbered file after this many samples.
    ''' </summary>
    Public Const MEAS_COUNT_MAX As Integer = 65000
    Public Const TIM_MEAS As Integer = 50
    Public Const TIM_TMO_ADDR As Integer = 10
    ''' <summary>
    ''' Reply timeouts counted in Timer_Tick ticks: DataSend loads tmManage.lngTmo with 10 for the
    ''' address command and 100 for any other command, and each tick subtracts one.
    ''' </summary>
    Public Const TIM_TMO As Integer = 100
    Public Const TIM_MEAS_FILE As Long = 1000
    Public Const OUT_OFF As Integer = 0
    Public Const OUT_ON As Integer = 1
    ''' <summary>
    ''' Values of intMode and intOutMode: in CV mode ProgramControl sets voltage before current, in
    ''' CC mode the reverse.
    ''' </summary>
    Public Const MODE_CV As Integer = 0
    Public Const MODE_CC As Integer = 1
    ''' <summary>
    ''' These equal the numbers ProgramControl sends with OUTP:MODE: 0 and 1 for plain CV and CC, 2
    ''' and 3 for the voltage and current slew modes used by hardware sweeps.
    ''' </summary>
    Public Const CV_FAST As Integer = 0
    Public Const CC_FAST As Integer = 1
    Public Const CV_SLEWRATE As Integer = 2
    Public Const CC_SLEWRATE As Integer = 3
    ''' <summary>
    ''' Indexes stored in the ComRate setting; InitializeSequence maps them to 2400 to 38400 baud
    ''' and any other index to 9600.
    ''' </summary>
    Public Const COM_RATE2400 As Integer = 0
    Public Const COM_RATE9600 As Integer = 1
    Public Const COM_RATE19200 As Integer = 2
    Public Const COM_RATE38400 As Integer = 3
    ''' <summary>
    ''' These equal System.IO.Ports.Parity.None, Odd and Even (0, 1, 2), which is why
    ''' SerialPort_Initialize can assign the stored integer straight to SerialPort.Parity.
    ''' </summary>
    Public Const COM_PARITY_NONE As Integer = 0
    Public Const COM_PARITY_ODD As Integer = 1
    Public Const COM_PARITY_EVEN As Integer = 2
    ''' <summary>
    ''' Retries after the first send: a normal command can go out 6 times and the address command 5
    ''' times before DataSend declares the link lost.
    ''' </summary>
    Public Const SEND_RETRY_MAX As Integer = 5
    Public Const SEND_RETRY_MAX_ADDR As Integer = 4
    ''' <summary>
    ''' Tag carried with each queued command; DataAnalyze picks the reply handling by it. Values
    ''' below 100 are settings and queries of the function window, routed by the numeric ranges
    ''' 1–14, 50–54 and 61–76, so a new tag of that kind must fall inside one of them. From
    ''' WAIT_ACK_ADDR on, values count up by one from 100, and REQ_SEQ_RESET restarts the count at
    ''' 120.
    ''' </summary>
    Public Enum SendStateNum
        '装置個別機能
        FW_VER = 0              '外部機能(F/W UpData)
        SYST_SINK = 1
        OUTP_MODE = 2           'OUTP:MODE {0|1|2}                             'COMMON
        VOLT_SLEW_RIS = 3
        VOLT_SLEW_FALL = 4
        CURR_SLEW_RIS = 5
        CURR_SLEW_FALL = 6
        OUTP_DEL_ON = 8
        OUTP_DEL_OFF = 9
        SYST_TRIP_MODE = 10
        OUTP_EXT_MODE = 11
        MEAS_MVAV = 12
        MEAS_CORR_MODE = 13
        SYST_FAN = 14
        '外部機能スイッチ(FUNCTION)
        SYST_PRES_MODE = 50
        OUTP_HOT = 51
        SYST_MON_MODE = 52
        SYST_KEYL_MODE = 53
        MEM_REC_MODE = 54
        '共通
        DEV_ADDR = 60
        SYST_COMM_SER_BAUD = 61
        SYST_COMM_SER_PAR = 62
        SYST_CONT_VOLT_MODE = 70
        SYST_CONT_CURR_MODE = 71
        RES = 72
        SYST_SER = 73
        ALM_CONT_CV = 74
        ALM_CONT_CC = 75
        ALM_CONT_PL = 76
        FUNCTION_END = 80
        'ACKを待っている間の状態
        WAIT_ACK_ADDR = 100
        WAIT_ACK                'WAIT_ACK                                      'COMMON
        REQ_MEAS_VOLT           '"MEAS:VOLT?<LF>"
        REQ_MEAS_CURR           '"MEAS:CURR?<LF>"
        REQ_MEAS_STAT           '"STAT:MEAS:COND?<LF>"
        REQ_IDN                 '"*IDN?<LF>"
        REQ_DELTA_R             '"RES?<LF>"
        REQ_PARA                '"STAT:MEAS:PAR?"
        REQ_VOLT                '"VOLT?<LF>"
        REQ_CURR                '"CURR?<LF>"
        REQ_OVP                 '"VOLT:PROT?<LF>"
        REQ_OCP                 '"CURR:PROT?<LF>"
        REQ_OUT                 '"OUTP?<LF>"
        REQ_MODE                '"OUTP:MODE?<LF>"
        ''' <summary>
        ''' The reply to this tag goes unchanged to frmFreeCmd.RcvFreeCmd.
        ''' </summary>
        REQ_FREE
        NOT_WAIT
        ACK_ON                  '"SYST:COMM:SER:PACE ACK<LF>"
        ACK_OFF                 '"SYST:COMM:SER:PACE OFF<LF>"
        ''' <summary>
        ''' Never sent: in ControlManager's poll this is a slot that queues nothing and passes on to
        ''' REQ_MEAS_VOLT.
        ''' </summary>
        REQ_MEAS_POW
        REQ_SEQ_RESET = 120 'SEQ:STAT:INIT
        REQ_SEQ_STAT_INIT
        REQ_SEQ_STAT 'SEQ:STAT?,COM,SEQ
        REQ_SEQ_MODE 'SEQ:MODE?,COM,SEQ
        REQ_SEQ_OFF 'OUTP OFF,COM,SEQ
        REQ_SEQ_OUTP '"OUTP ", SEQ
        ''' <summary>
        ''' Never written to the unit: DataSend, on dequeuing it, sets respReconnect and ends, and
        ''' ControlManager ends when it sees it in ssnStat outside APP_INIT.
        ''' </summary>
        RECONNECT = 200
    End Enum
    ''' <summary>
    ''' Values of intAppStat. APP_INIT lasts until InitialSequence has queued the handshake, the
    ''' PROGRAM states are moved by ControlManager and CheckStopEvent, and APP_OFFLINE makes
    ''' DataSend, ControlManager and MeasFile leave their loops.
    ''' </summary>
    Public Enum AppStateNum
        APP_INIT = 0
        APP_PROGRAM_STOP
        APP_PROGRAM_RUN
        APP_PROGRAM_PAUSE
        APP_ALARM
        APP_OFFLINE
    End Enum
    ''' <summary>
    ''' One queue entry: the command text without line end (DataSend appends CR LF) and the tag its
    ''' reply is handled under.
    ''' </summary>
    Public Structure SendReq
        Dim Cmd As String
        Dim State As SendStateNum
    End Structure
    ''' <summary>
    ''' lngTmo is the reply countdown in timer ticks, zero while no reply is awaited; lngDebug
    ''' counts ticks between debug-window refreshes.
    ''' </summary>
    Public Structure TimeManager
        Dim lngMeas As Long
        Dim lngTmo As Long
        Dim lngDebug As Long
    End Structure
    ''' <summary>
    ''' State of the unit. The _Digit fields are the decimal places used for every value sent or
    ''' shown (format "F" plus the digit), the _MAX and _min fields are limits GetTypeParam derives
    ''' from the model rating, intOutputOld lets Timer_Tick notice an output change, and intPara
    ''' multiplies the current limits. Being a Structure, it is copied on assignment, so GetPsParam
    ''' hands out a copy.
    ''' </summary>
    Public Structure PowerSupplyProperty
        Dim intAddr As Integer
        Dim dblVolt As Double
        Dim dblCurr As Double
        Dim dblOvp As Double
        Dim dblOcp As Double
        Dim dblDeltaR As Double
        Dim intOutput As Integer
        Dim intOutputOld As Integer
        Dim intOutMode As Integer
        Dim intVolt_Digit As Integer
        Dim intCurr_Digit As Integer
        Dim intOvp_Digit As Integer
        Dim intOcp_Digit As Integer
        Dim intDeltaR_Digit As Integer
        Dim dblVolt_MAX As Double
        Dim dblCurr_MAX As Double
        Dim dblOvp_MAX As Double
        Dim dblOcp_MAX As Double
        Dim dblDeltaR_MAX As Double
        Dim dblVoltSlew_MAX As Double
        Dim dblCurrSlew_MAX As Double
        Dim dblVolt_min As Double
        Dim dblCurr_min As Double
        Dim dblOvp_min As Double
        Dim dblOcp_min As Double
        Dim dblDeltaR_min As Double
        Dim dblVoltSlew_min As Double
        Dim dblCurrSlew_min As Double
        Dim intPara As Integer
        Dim strName As String
        Dim blnDeltaR_Ena As Boolean
        Dim blnSlew_Ena As Boolean
        ''' <summary>
        ''' Latest measured values from the poll; dblMeasPow is recomputed as their product on every
        ''' voltage or current reply.
        ''' </summary>
        Dim dblMeasVolt As Double
        Dim dblMeasCurr As Double
        Dim dblMeasPow As Double
        ''' <summary>
        ''' Bit field from STAT:MEAS:COND?, tested with the STAT_ masks below.
        ''' </summary>
        Dim lngStatus As Long
    End Structure
    ''' <summary>
    ''' One program line: dblTime is in seconds, turned into ticks (× 10^7) for row deadlines and
    ''' into milliseconds for software sweeps; intCtrl holds a PRG_ value.
    ''' </summary>
    Public Structure ProgramRow
        Dim dblVolt As Double
        Dim dblCurr As Double
        Dim intCtrl As Integer
        Dim dblTime As Double
    End Structure
    ''' <summary>
    ''' Requests the UI thread leaves in pmPrgManage.pcProgramCtrl; ControlManager acts on one and
    ''' sets it back to CTRL_NONE.
    ''' </summary>
    Public Enum ProgramCtrlNum
        CTRL_NONE = 0
        CTRL_START = 1
        CTRL_STOP = 2
        CTRL_PAUSE = 3
    End Enum
    ''' <summary>
    ''' intIndex is the running row and intIndexEnd the row count, so the last row run is
    ''' intIndexEnd - 1; lngLoop is the pass number from 1 and lngLoopEnd the number of passes, 0
    ''' meaning run without end.
    ''' </summary>
    Public Structure ProgramManage
        Dim pcProgramCtrl As ProgramCtrlNum
        Dim intMode As Integer
        Dim intIndex As Integer
        Dim intIndexEnd As Integer
        Dim lngLoop As Long
        Dim lngLoopEnd As Long
        Dim lngLap As Long
        Dim dblSlew As Double
        Dim blnSrpgStop As Boolean
    End Structure
    ''' <summary>
    ''' Conditions that end an output-on period, checked by CheckStopEvent on every tick.
    ''' blnStopEvent_Ena is the master switch, while each condition's _Ena stays set across runs.
    ''' lngElapsedTime is in milliseconds, and blnVoltLower_Act records that the voltage has once
    ''' risen above the lower limit.
    ''' </summary>
    Public Structure StopEvent
        Dim blnStopEvent_Ena As Boolean
        Dim dtStartTime As Date
        Dim blnVoltUpper_Ena As Boolean
        Dim dblVoltUpper As Double
        Dim blnVoltLower_Ena As Boolean
        Dim blnVoltLower_Act As Boolean
        Dim dblVoltLower As Double
        Dim blnCurrUpper_Ena As Boolean
        Dim dblCurrUpper As Double
        Dim blnElapsedTime_Ena As Boolean
        Dim tsElapsedTime As TimeSpan
        Dim swElapsedTime As Stopwatch
        Dim lngElapsedTime As Long
    End Structure
    ''' <summary>
    ''' Settings loaded in InitializeSequence; intComRate is derived from intComRateIndex, and
    ''' strFilePath falls back to the Documents folder when the stored folder is missing.
    ''' </summary>
    Public Structure ConfigParam
        Dim intInterface As Integer
        Dim strComName As String
        Dim intComRateIndex As Integer
        Dim intComRate As Integer
        Dim intComParity As Integer
        Dim strHostIp As String
        Dim intHostPort As Integer
        Dim intSampSec As Integer
        Dim strFilePath As String
        Dim blnFileSave As Boolean
        Dim strHddLabel As String
        Dim strLicenseKey As String
        Dim strInstDate As String
    End Structure
    ''' <summary>
    ''' Sample handed from ControlManager to MeasFile: ControlManager fills the values and sets
    ''' fileReady. lngCount and intFileIndex decide when MeasFile opens a new file, and dtStartDate
    ''' both names the files and is the zero of the elapsed-time column.
    ''' </summary>
    Public Structure MeasureFile
        Dim blnMeasFileEna As Boolean
        Dim blnInitDone As Boolean
        Dim intFileIndex As Integer
        Dim lngCount As Long
        Dim dtSamplingDate As Date
        Dim dtStartDate As Date
        Dim dblMeasVolt As Double
        Dim dblMeasCurr As Double
        Dim dblMeasPow As Double
        Dim lngStatus As Long
    End Structure
    ''' <summary>
    ''' Bit masks for lngStatus; of these the code tests STAT_DDON_STS (output text), STAT_CV_STS
    ''' and STAT_CC_STS (log column) and STAT_SYS_ALM (pacing restore in DataSend).
    ''' </summary>
    Public Const STAT_FAN_ALM As Long = &H40000
    Public Const STAT_TRIP_LT_STS As Long = &H20000
    Public Const STAT_TRIP_STS As Long = &H10000
    Public Const STAT_OVP_STS As Long = &H8000
    Public Const STAT_OCP_STS As Long = &H4000
    Public Const STAT_CP_STS As Long = &H2000
    Public Const STAT_EXT_STS As Long = &H1000
    Public Const STAT_SYS_ALM As Long = &H800
    Public Const STAT_DDON_STS As Long = &H400
    Public Const STAT_MS_STS As Long = &H200
    Public Const STAT_PONB_STS As Long = &H100
    Public Const STAT_PONM_STS As Long = &H80
    Public Const STAT_ADOV_ALM As Long = &H40
    Public Const STAT_OHP_ALM As Long = &H20
    Public Const STAT_OCP_ALM As Long = &H10
    Public Const STAT_OVP_ALM As Long = &H8
    Public Const STAT_PL_STS As Long = &H4
    Public Const STAT_CC_STS As Long = &H2
    Public Const STAT_CV_STS As Long = &H1

#End Region

#Region " General "

    ''' <summary>
    ''' True while the output or a program run holds the control panel locked; Timer_Tick,
    ''' CheckStopEvent, ProgramRun and cmbAddr_Access set and clear it.
    ''' </summary>
    Public blnControl_Ena As Boolean = False

#End Region

#Region " FREQ instance "

    ''' <summary>
    ''' Step sizes saved to the VoltStep and CurrStep settings when the window closes; declared
    ''' Decimal despite the prefix.
    ''' </summary>
    Public dblVoltStep As Decimal
    Public dblCurrStep As Decimal

#End Region

    ''' <summary>
    ''' Read from the chkProgStop setting when the form is built and changed through
    ''' chkProgStop_CheckedChanged; ProgramEndTofrmControl switches the output off at program end
    ''' only while it is True.
    ''' </summary>
    Public blnProgOutp As Boolean = CType(My.Settings("chkProgStop"), Boolean)

#Region " TCP/IP Client instance "

    ''' <summary>
    ''' Socket path: epHost and sockClient are replaced on each TcpClient_Initialize, and
    ''' soClientRcv.bytBuff receives every read.
    ''' </summary>
    Private epHost As IPEndPoint
    Private sockClient As Socket
    Private soClientRcv As New StateObject
    Private soClientSnd As New StateObject

#End Region

#Region " Communication Receive "

    ''' <summary>
    ''' Receive buffer shared by the serial and socket handlers: SetData takes new text and hands
    ''' back one piece at a time for DataAnalyze; Reconnect clears it.
    ''' </summary>
    Private sbRcvData As New MyStringBuilder

#End Region

#Region " Communication Send "

    ''' <summary>
    ''' Commands waiting for DataSend, filled from the UI thread, ControlManager and
    ''' InitialSequence; the concurrent queue lets them enqueue without a lock.
    ''' </summary>
    Private qSend As New Concurrent.ConcurrentQueue(Of SendReq)
    ''' <summary>
    ''' Tags of the queries sent while ACK pacing is off, in order: DataSend does not wait for their
    ''' replies, so DataAnalyze takes each reply's tag from here.
    ''' </summary>
    Private qRcvState As New Concurrent.ConcurrentQueue(Of SendStateNum)
    ''' <summary>
    ''' Tag of the command DataSend sent last; paced replies are handled under it, and
    ''' ControlManager ends when it reads RECONNECT here.
    ''' </summary>
    Private ssnStat As SendStateNum
    ''' <summary>
    ''' Next slot of ControlManager's measurement poll rotation.
    ''' </summary>
    Private ssnMeas As SendStateNum = SendStateNum.REQ_MEAS_VOLT
    ''' <summary>
    ''' Retries left for the command DataSend has in flight.
    ''' </summary>
    Private intRetry As Integer = 0
    ''' <summary>
    ''' Set by Timer_Tick when lngTmo reaches zero and cleared by DataSend before each wait;
    ''' InitialSequence also reads it to tell a failed address command.
    ''' </summary>
    Private blnRcvTimeOut As Boolean = False
    ''' <summary>
    ''' receiveDone wakes DataSend from its reply wait (set by DataAnalyze, Timer_Tick or shutdown);
    ''' respDevice wakes InitialSequence, fileReady wakes MeasFile and respReconnect wakes
    ''' Reconnect.
    ''' </summary>
    Private receiveDone As New ManualResetEvent(False)
    Private sendReady As New ManualResetEvent(False)
    Private respDevice As New ManualResetEvent(False)
    Private fileReady As New ManualResetEvent(False)
    Private respReconnect As New ManualResetEvent(False)

#End Region

#Region " Thread Instance "

    ''' <summary>
    ''' Threads created with the form; Reconnect replaces the first three, and MeasFile when it has
    ''' ended, with new instances, since a Thread object cannot be started twice.
    ''' </summary>
    Private thDataSend As New Thread(AddressOf DataSend)
    Private thCtrlMan As New Thread(AddressOf ControlManager)
    Private thInitSeq As New Thread(AddressOf InitialSequence)
    Private thMeasFile As New Thread(AddressOf MeasFile)
    Public thReconnect As New Thread(AddressOf Reconnect)

#End Region

#Region " Power Supply Property "

    ''' <summary>
    ''' Only pspPS(intDevAddr) is used; InitPsParam resets intDevAddr to 1 and SetDevAddr changes
    ''' it.
    ''' </summary>
    Private pspPS(DEV_ADDR_MAX) As PowerSupplyProperty
    ''' <summary>
    ''' Output text written by the status case of DataAnalyze and copied into each log line by
    ''' MeasFile.
    ''' </summary>
    Private sbPsStatus As New System.Text.StringBuilder(64)
    Private intDevAddr As Integer = 1

#End Region

#Region " Program Manage "

    ''' <summary>
    ''' Program rows as ProgramRun reads them; SetProgramParam overwrites only the first intIndexEnd
    ''' of them.
    ''' </summary>
    Private prPrgData(PRG_ROW_SHOW_MAX - 1) As ProgramRow
    Private pmPrgManage As ProgramManage

#End Region

#Region "Time Management"

    Private tmManage As TimeManager

#End Region

    ''' <summary>
    ''' Read and written from the UI thread and every worker thread without a lock.
    ''' </summary>
    Public intAppStat As AppStateNum = AppStateNum.APP_INIT
    Private cpConfig As New ConfigParam
    Public mfLogData As New MeasureFile
    ''' <summary>
    ''' swElapsedTime is created in InitializeSequence and again in Reconnect; Timer_Tick and
    ''' CheckStopEvent call into it, so it must exist before the timer runs.
    ''' </summary>
    Private seStopEvent As New StopEvent
    ''' <summary>
    ''' Extra voltage and current bounds loaded from settings in InitializeSequence;
    ''' ToolStripStatusLabel1_change shows them in brackets when enabled.
    ''' </summary>
    Public Structure SoftwareLimit
        Dim blnSoftVoltLim As Boolean 'SV
        Dim dblSoftVoltMAX As Double  'SV
        Dim dblSoftVoltmin As Double 'SV
        Dim blnSoftCurrLim As Boolean 'SV
        Dim dblSoftCurrMAX As Double  'SV
        Dim dblSoftCurrmin As Double  'SV
    End Structure

    Public SWLimit As New SoftwareLimit 'SV

#Region " F/Wアップデート "
    ''' <summary>
    ''' State shared with the function window: intFunction_Addr is the address when it opened,
    ''' blnFOption_Ena whether resistance is supported, bln400NFnc_Ena whether the handshake's fan
    ''' query got ON or OFF, and strDevice_Info the full identity reply.
    ''' </summary>
    Public Function_Num As SendStateNum = SendStateNum.FW_VER
    Public intFunction_Addr As Integer
    Public strSlewVolt_Max As String = "0"
    Public strSlewCurr_Max As String = "0"
    Public strRes_Max As String = "0"
    Public blnFOption_Ena As Boolean = False
    Public blnIOption_Ena As Boolean = False
    Public bln400NFnc_Ena As Boolean = False
    Public strDevice_Info As String = ""

#End Region

    Delegate Sub FreeCmdDelegate(ByVal str As String)
    ''' <summary>
    ''' Lets the receive handlers post DataAnalyze to the UI thread with BeginInvoke, so replies are
    ''' handled there in the order they arrived.
    ''' </summary>
    Private Delegate Sub DataAnalyzeDelegate(ByVal str As String)

#Region " Tool Strip Status Label1 Change (電圧・電流・OVP・OCPの表示を変更する)"

    ''' <summary>
    ''' Startup checks. Only when the stored license key passes frmLicenseKey.KeyCheck and the
    ''' stored label equals frmLicenseKey.GetHddLabel() does it call InitializeSequence. With no key
    ''' it shows the license form and returns with the menus still disabled, and with a rejected key
    ''' or label it marks the app offline without starting any thread.
    ''' </summary>
    Private Sub Form1_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'タイトル名の表示
        Me.Text = "LinkAnyArts-SC2 ZX - (新規作成)"
        ' The thread name is set only when the runtime has not already named the thread.
        If System.Threading.Thread.CurrentThread.Name Is Nothing Then
            System.Threading.Thread.CurrentThread.Name = "MainThread"
        End If

        cpConfig.strLicenseKey = My.Settings.LicenseKey
        cpConfig.strHddLabel = My.Settings.Label
        cpConfig.strInstDate = My.Settings.Build
        '---メニューの無効化---
        tsmiFile.Enabled = False
        tsmiOption.Enabled = False
        tsmiHelp.Enabled = False
        tsmiAbout.Enabled = False
        tsmiWindow.Enabled = False

        Dim framWork As String = ""

        ' .NETバージョンの取得 
        framWork = System.Reflection.Assembly.GetExecutingAssembly().ImageRuntimeVersion

        ' ImageRuntimeVersion is the runtime version string the assembly was built against; when
        ' it lacks "v4" the message is shown and the menus stay disabled.
        If framWork.IndexOf("v4") = -1 Then
            Dim str As String = "本ソフトウェアの動作には、.NET Framework 4 以上が必要です。" & vbCrLf & _
            "お手数ですがCD-ROMから、.NET Framework をインストールして下さい。"
            ' 表示して終了 
            MessageBox.Show(str, Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return
        End If

        '---ライセンスキーの読み込み確認---
        If cpConfig.strLicenseKey = "" Then
            'ライセンスキーがない
            frmLicenseKey.StartPosition = FormStartPosition.CenterScreen
            frmLicenseKey.MdiParent = Me
            frmLicenseKey.Show()
            Exit Sub
        Else
            'ライセンスキーあり
            If frmLicenseKey.KeyCheck(cpConfig.strLicenseKey) Then
                'キーが正しい
                If frmLicenseKey.GetHddLabel() = cpConfig.strHddLabel Then
                    'ライセンス取得済
                    InitializeSequence()
                    Exit Sub
                Else
                    '不正コピーの検知
                    MessageBox.Show("ソフトウェアの不正コピーを検知しました。" & vbCrLf & "誤検知の恐れがある場合は、お手数ですが弊社までご連絡ください。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    intAppStat = AppStateNum.APP_OFFLINE
                    Exit Sub
                End If
            Else
                MessageBox.Show("ライセンスキーが正しく認識できませんでした。" & vbCrLf & "誤認識の恐れがある場合は、お手数ですが弊社までご連絡ください。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                intAppStat = AppStateNum.APP_OFFLINE
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' AES-128 in CBC mode with PKCS7 padding over the UTF-16 bytes of text, returned as Base64. A
    ''' 5-character text is 10 bytes, padded to one 16-byte block, which gives 24 Base64 characters.
    ''' Any exception returns the fixed Base64 string in the Catch instead.
    ''' </summary>
    Private Function Encrypt(ByVal text As String) As String
        Try
            Dim aes As New AesCryptoServiceProvider
            aes.BlockSize = 128
            aes.KeySize = 128
            aes.IV = Encoding.UTF8.GetBytes(AES_IV)
            aes.Key = Encoding.UTF8.GetBytes(AES_KEY)
            aes.Mode = CipherMode.CBC
            aes.Padding = PaddingMode.PKCS7

            ' Encoding.Unicode here must match Decrypt's Encoding.Unicode, or the decrypted text
            ' comes back garbled.
            Dim src As Byte() = Encoding.Unicode.GetBytes(text)

            Using transform As ICryptoTransform = aes.CreateEncryptor()
                Dim dest As Byte() = transform.TransformFinalBlock(src, 0, src.Length)

                'バイト配列を文字列に変換
                Return Convert.ToBase64String(dest)
            End Using
        Catch ex As Exception
            Return "7PaBJvddd2h7LtKCEE8GCQ=="
        End Try
    End Function

    ''' <summary>
    ''' Reverses Encrypt: Base64 to bytes, AES-CBC with the same key and IV, then UTF-16 bytes to
    ''' text. Bad Base64, a length that is not a whole number of blocks, or bad padding lands in the
    ''' Catch and yields "0".
    ''' </summary>
    Private Function Decrypt(ByVal text As String) As String
        Try
            Dim aes As New AesCryptoServiceProvider
            aes.BlockSize = 128
            aes.KeySize = 128
            aes.IV = Encoding.UTF8.GetBytes(AES_IV)
            aes.Key = Encoding.UTF8.GetBytes(AES_KEY)
            aes.Mode = CipherMode.CBC
            aes.Padding = PaddingMode.PKCS7

            '文字列をバイト配列に戻す 
            Dim src As Byte() = Convert.FromBase64String(text)

            Using transform As ICryptoTransform = aes.CreateDecryptor()
                Dim dest As Byte() = transform.TransformFinalBlock(src, 0, src.Length)
                Return Encoding.Unicode.GetString(dest)
            End Using
        Catch ex As Exception
            Return "0"
        End Try
    End Function

    ''' <summary>
    ''' Enables the menus, loads the configuration, opens the link and starts the worker threads;
    ''' Form1_Load calls it once, while Reconnect repeats the link and thread part itself. The
    ''' threads start before Timer is enabled, so the first reply wait of InitialSequence only
    ''' begins counting down once Timer runs.
    ''' </summary>
    Public Sub InitializeSequence()
        '---メニューの有効化---
        tsmiFile.Enabled = True
        tsmiOption.Enabled = True
        tsmiHelp.Enabled = True
        tsmiAbout.Enabled = True
        tsmiWindow.Enabled = True
        '---コンフィグレーションのロード---
        cpConfig.intInterface = My.Settings.UseIF
        cpConfig.strComName = My.Settings.ComName
        cpConfig.intComRateIndex = My.Settings.ComRate
        cpConfig.intComParity = My.Settings.ComParity
        cpConfig.strHostIp = My.Settings.HostIp
        cpConfig.intHostPort = My.Settings.HostPort
        cpConfig.strFilePath = My.Settings.FilePath
        cpConfig.blnFileSave = My.Settings.FileSave
        cpConfig.intSampSec = My.Settings.SampSec

        '---------『SV』プログラミングモードのソフトウェアリミット変更---------
        '---------LOAD from Registry-----------
        If cpConfig.strComName = "" Then
            cpConfig.strComName = "COM1"
        End If

        SWLimit.blnSoftVoltLim = CType(My.Settings("chkSoftVoltLim"), Boolean)
        SWLimit.dblSoftVoltMAX = CType(My.Settings("SoftVoltMAX"), Double)
        SWLimit.dblSoftVoltmin = CType(My.Settings("SoftVoltmin"), Double)
        SWLimit.blnSoftCurrLim = CType(My.Settings("chkSoftCurrLim"), Boolean)
        SWLimit.dblSoftCurrMAX = CType(My.Settings("SoftCurrMAX"), Double)
        SWLimit.dblSoftCurrmin = CType(My.Settings("SoftCurrmin"), Double)
        '-------------------------------------------------------------------------


        Select Case cpConfig.intComRateIndex
            Case COM_RATE2400
                cpConfig.intComRate = 2400
            Case COM_RATE9600
                cpConfig.intComRate = 9600
            Case COM_RATE19200
                cpConfig.intComRate = 19200
            Case COM_RATE38400
                cpConfig.intComRate = 38400
            Case Else
                cpConfig.intComRate = 9600
        End Select
        ' A log folder that no longer exists is replaced by the user's Documents folder, which
        ' MeasFile and the file dialogs then use.
        If System.IO.Directory.Exists(cpConfig.strFilePath) = False Then '指定されたFilePathの確認
            cpConfig.strFilePath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal) 'My Document Pathを取得
        End If

        '---通信フレームワークの構築---
        Select Case cpConfig.intInterface
            Case IF_RS232C
                SerialPort_Initialize(cpConfig.strComName, cpConfig.intComRate, cpConfig.intComParity)
            Case IF_TCPIP
                TcpClient_Initialize(cpConfig.strHostIp, cpConfig.intHostPort)
        End Select
        '---系内部データの初期化---
        InitPsParam()

        '---コントロールウィンドウの初期化---
        frmControl.frmControlInitialize(pspPS(intDevAddr))

        ' The monitor starts with one data branch; GetTypeParam changes it to intPara once the
        ' unit is identified.
        frmMonitor.Para_Dev_Set(1)

        '---系Procの開始---
        thCtrlMan.Priority = ThreadPriority.AboveNormal
        ' ControlManager gets above-normal priority and DataSend the highest, so the sender is
        ' first to run when a command is waiting.
        thCtrlMan.Name = "thCtrlMan"
        thCtrlMan.Start()
        thDataSend.Priority = ThreadPriority.Highest
        thDataSend.Name = "thDataSend"
        thDataSend.Start()
        thInitSeq.Name = "thInitSeq"
        thInitSeq.Start()
        thMeasFile.Name = "thMeasFile"
        thMeasFile.Start()

        '---系定周期の開始---
        Timer.Enabled = True

        '-----各系内部変数の初期化---
        tmManage.lngMeas = 0
        mfLogData.blnInitDone = False
        pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
        seStopEvent.blnStopEvent_Ena = False
        seStopEvent.blnVoltLower_Ena = False
        seStopEvent.blnVoltUpper_Ena = False
        seStopEvent.blnVoltLower_Act = False
        seStopEvent.swElapsedTime = New Stopwatch


        frmMonitor.MdiParent = Me
        frmMonitor.Show()

        frmControl.MdiParent = Me
        frmControl.Show()

        '---プログラムデータビューアの初期化---
        chkProgview.Checked = My.Settings.chkProgWindow
        ' intProgEnd = -1 before the program viewer opens; OpenEditFile treats -1 as no program to
        ' plot.
        If chkProgview.Checked = True Then
            frmControl.intProgEnd = -1
            frmProgView.MdiParent = Me
            frmProgView.Show()
        End If

        '---リアルタイムビューアの初期化---
        chkRealview.Checked = My.Settings.chkRealWindow
        If chkRealview.Checked = True Then
            frmRealTimeViewer.MdiParent = Me
            frmRealTimeViewer.Show()
        End If
    End Sub

#End Region

#Region " Form Title Rename "

    ''' <summary>
    ''' Shows the text after the last backslash: "C:\data\run1.csv" gives APP_NAME plus "run1.csv",
    ''' and tsmiNew's " \(...)" (backslash at index 1) gives the bracketed text. A backslash at
    ''' index 0, or none at all, gives "( )".
    ''' </summary>
    Private Sub FormRename(ByVal str As String)
        Dim intCnt As Integer = str.LastIndexOf("\")
        If (intCnt) > 0 Then
            Me.Text = APP_NAME & str.Remove(0, intCnt + 1)
        Else
            Me.Text = APP_NAME & "( )"
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the range suffix after the model name: everything from one character before the
    ''' first "/" is dropped (that removes the space before it), then " / min～maxV" and " min～maxA"
    ''' are appended with the model's decimals, plus the software limits in brackets when enabled.
    ''' With 2 decimals: "MODEL / 0.00～84.00V, 0.00～42.00A". Nothing changes while offline.
    ''' </summary>
    Public Sub ToolStripStatusLabel1_change()
        If intAppStat <> AppStateNum.APP_OFFLINE Then
            If ToolStripStatusLabel1.Text.Contains("/") Then
                ToolStripStatusLabel1.Text = ToolStripStatusLabel1.Text.Substring(0, ToolStripStatusLabel1.Text.IndexOf("/") - 1)
            End If
            ToolStripStatusLabel1.Text &= " / " & pspPS(intDevAddr).dblVolt_min.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString) & "～" & pspPS(intDevAddr).dblVolt_MAX.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString) & "V"

            If SWLimit.blnSoftVoltLim = True Then 'SV start
                ToolStripStatusLabel1.Text &= "(" & SWLimit.dblSoftVoltmin.ToString("F3") & "～" & SWLimit.dblSoftVoltMAX.ToString("F3") & "V), "
            Else
                ToolStripStatusLabel1.Text &= ", "
            End If
            ToolStripStatusLabel1.Text &= pspPS(intDevAddr).dblCurr_min.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString) & "～" & pspPS(intDevAddr).dblCurr_MAX.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString) & "A"

            If SWLimit.blnSoftCurrLim = True Then
                ToolStripStatusLabel1.Text &= "(" & SWLimit.dblSoftCurrmin.ToString("F3") & "～" & SWLimit.dblSoftCurrMAX.ToString("F3") & "A)"
            End If
        End If
    End Sub

#End Region

#Region " Form1_Close "

    ''' <summary>
    ''' Reached through cmbAddr_Access after the link is lost, so the updater menu is offered again.
    ''' </summary>
    Public Sub FWUpdata_Enabled_True()
        tsmFwverUpdata.Enabled = True
    End Sub


    ''' <summary>
    ''' Vetoes closing during the handshake (when a license key exists) and during a program run,
    ''' and asks for confirmation while the output is on. The settings block below is reached, and
    ''' saved, on every path except the program-run one, including when e.Cancel has just been set.
    ''' </summary>
    Private Sub Form1_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing


        '---初期化処理時のソフトウェアの閉鎖を許可しない---
        If intAppStat = AppStateNum.APP_INIT And cpConfig.strLicenseKey <> "" Then
            e.Cancel = True
        End If

        '---プログラム制御中のソフトウェアの閉鎖を許可しない---
        If intAppStat = AppStateNum.APP_PROGRAM_RUN Then
            If MessageBox.Show("現在、アプリケーションが『プログラム制御中』です。" & vbCrLf & _
                               "『プログラム制御中』はアプリケーションを終了できません。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Warning) = DialogResult.OK Then
                e.Cancel = True
            End If
            Exit Sub
        End If

        '---OUTPUT中のソフトウェアの閉鎖を確認する---
        If pspPS(intDevAddr).intOutputOld = OUT_ON Then
            If MessageBox.Show("制御対象の電源装置が『OUT ON』中です。" & vbCrLf & _
                                 "『OUT ON』継続で、アプリケーションを終了しますか？" & vbCrLf & vbCrLf & _
                                 "[OK]    :『OUT ON』を継続し、アプリケーションを終了する。" & vbCrLf & _
                                 "[ｷｬﾝｾﾙ]：アプリケーションの終了をキャンセルする。", Me.[GetType]().[Assembly].GetName().Name, _
                                MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> DialogResult.OK Then
                e.Cancel = True
            End If
        End If
        '---設定の保存---
        My.Settings("VoltStep") = dblVoltStep
        My.Settings("CurrStep") = dblCurrStep
        My.Settings("chkProgStop") = frmControl.chkProgStop.Checked
        My.Settings("chkGrobalOutp") = frmControl.CheckBox1.Checked
        My.Settings("chkProgWindow") = chkProgview.Checked
        My.Settings("chkRealWindow") = chkRealview.Checked
        ' A minimized child's Location is where its minimized bar sits, so the location is saved
        ' only when not minimized.
        If frmControl.WindowState <> FormWindowState.Minimized Then
            My.Settings("frmControlLocation") = frmControl.Location
        End If
        If frmMonitor.WindowState <> FormWindowState.Minimized Then
            My.Settings("frmMonitorLocation") = frmMonitor.Location
        End If
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Shuts the engine down. The state goes offline first so each thread leaves its loop when
    ''' woken, then the port is closed, receiveDone and fileReady are set to wake DataSend and
    ''' MeasFile from their waits, and each started thread is joined. thReconnect is joined only
    ''' when it has stopped and is aborted otherwise.
    ''' </summary>
    Private Sub Form1_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles MyBase.FormClosed

        If intAppStat <> AppStateNum.APP_OFFLINE Then
            intAppStat = AppStateNum.APP_OFFLINE
            Try
                Select Case cpConfig.intInterface
                    Case IF_RS232C
                        SerialPort.Close()
                    Case IF_TCPIP
                        sockClient.Close()
                End Select
            Catch ex As Exception
            End Try
        End If
        receiveDone.Set()
        If thDataSend.ThreadState <> ThreadState.Unstarted Then
            thDataSend.Join()
        End If
        If thInitSeq.ThreadState <> ThreadState.Unstarted Then
            thInitSeq.Join()
        End If
        fileReady.Set()
        If thMeasFile.ThreadState <> ThreadState.Unstarted Then
            thMeasFile.Join()
        End If
        If thCtrlMan.ThreadState <> ThreadState.Unstarted Then
            thCtrlMan.Join()
        End If
        If thReconnect.ThreadState <> ThreadState.Unstarted Then
            If thReconnect.ThreadState = ThreadState.Stopped Then
                thReconnect.Join()
            Else
                thReconnect.Abort()
            End If
        End If
    End Sub

#End Region

#Region " Program Form Initialize "

    ''' <summary>
    ''' Resets the entry for address 1: limits of 9999.999 and 3 decimals hold until GetTypeParam
    ''' fills in the model's values, and blnAckOff is cleared so DataSend waits for every reply
    ''' during the handshake.
    ''' </summary>
    Public Sub InitPsParam()
        'ParamSetコマンドで気になるパラメータ初期化
        intDevAddr = 1
        pspPS(intDevAddr).dblVolt = 0
        pspPS(intDevAddr).dblCurr = 0
        pspPS(intDevAddr).dblOvp = 0
        pspPS(intDevAddr).dblOcp = 0
        pspPS(intDevAddr).dblDeltaR = 0
        pspPS(intDevAddr).intOutput = OUT_OFF
        pspPS(intDevAddr).intOutputOld = OUT_OFF
        pspPS(intDevAddr).intOutMode = MODE_CV
        pspPS(intDevAddr).intVolt_Digit = 3
        pspPS(intDevAddr).intCurr_Digit = 3
        pspPS(intDevAddr).intOvp_Digit = 3
        pspPS(intDevAddr).intOcp_Digit = 3
        pspPS(intDevAddr).intDeltaR_Digit = 3
        pspPS(intDevAddr).dblVolt_MAX = 9999.999
        pspPS(intDevAddr).dblCurr_MAX = 9999.999
        pspPS(intDevAddr).dblOvp_MAX = 9999.999
        pspPS(intDevAddr).dblOcp_MAX = 9999.999
        pspPS(intDevAddr).dblDeltaR_MAX = 9999.999
        pspPS(intDevAddr).dblVoltSlew_MAX = 9999.999
        pspPS(intDevAddr).dblCurrSlew_MAX = 9999.999
        pspPS(intDevAddr).dblVolt_min = 0
        pspPS(intDevAddr).dblCurr_min = 0
        pspPS(intDevAddr).dblOvp_min = 0
        pspPS(intDevAddr).dblOcp_min = 0
        pspPS(intDevAddr).dblDeltaR_min = 0
        pspPS(intDevAddr).dblVoltSlew_min = 0
        pspPS(intDevAddr).dblCurrSlew_min = 0
        pspPS(intDevAddr).intPara = 1
        pspPS(intDevAddr).strName = "NON"
        pspPS(intDevAddr).blnDeltaR_Ena = False
        pspPS(intDevAddr).blnSlew_Ena = False
        blnAckOff = False

    End Sub

#End Region

#Region " Property Power Supply Param "

    ''' <summary>
    ''' Whole-structure copies in and out of the current address's entry; a caller must pass its
    ''' edited copy back through SetPsParam for the change to take effect.
    ''' </summary>
    Public Sub SetPsParam(ByVal obj As PowerSupplyProperty)
        pspPS(intDevAddr) = obj
    End Sub

    Public Sub GetPsParam(ByRef obj As PowerSupplyProperty)
        obj = pspPS(intDevAddr)
    End Sub

#End Region

#Region " Property Config Param "

    ''' <summary>
    ''' Replaces the configuration without reopening the link, so interface or port changes act only
    ''' when InitializeSequence or Reconnect next opens it.
    ''' </summary>
    Public Sub SetConfig(ByVal obj As ConfigParam)
        cpConfig = obj
    End Sub

    Public Sub GetConfig(ByRef obj As ConfigParam)
        obj = cpConfig
    End Sub

#End Region

#Region " Property Stop Event "

    ''' <summary>
    ''' Copies only the limits and their enable flags; blnStopEvent_Ena, blnVoltLower_Act,
    ''' dtStartTime and the stopwatch keep their values, so a running elapsed-time measurement is
    ''' not restarted.
    ''' </summary>
    Public Sub SetStopEvent(ByVal obj As StopEvent)
        seStopEvent.blnVoltUpper_Ena = obj.blnVoltUpper_Ena
        seStopEvent.dblVoltUpper = obj.dblVoltUpper
        seStopEvent.blnVoltLower_Ena = obj.blnVoltLower_Ena
        seStopEvent.dblVoltLower = obj.dblVoltLower
        seStopEvent.blnCurrUpper_Ena = obj.blnCurrUpper_Ena
        seStopEvent.dblCurrUpper = obj.dblCurrUpper
        seStopEvent.blnElapsedTime_Ena = obj.blnElapsedTime_Ena
        seStopEvent.tsElapsedTime = obj.tsElapsedTime
        seStopEvent.lngElapsedTime = obj.lngElapsedTime
    End Sub

    Public Sub GetStopEvent(ByRef obj As StopEvent)
        obj = seStopEvent
    End Sub

#End Region

#Region " Renewal Monitor Window (Timer制御からの呼び出し) "

    ''' <summary>
    ''' Called from the status case of DataAnalyze, so the monitor refreshes once per status poll.
    ''' </summary>
    Public Sub MonitorRenewal()
        frmMonitor.MonitorRenewal(intAppStat, pspPS(intDevAddr), pmPrgManage, seStopEvent.swElapsedTime)
    End Sub

#End Region

#Region " Property AppStat "

    Public Function GetAppStat() As AppStateNum
        Return intAppStat
    End Function

#End Region

#Region " SerialPort1 Initialize "

    ''' <summary>
    ''' Opens the port with 8 data bits, 1 stop bit and no handshake, with pari cast straight to
    ''' Parity. ReceivedBytesThreshold 1 raises DataReceived as soon as any byte arrives. A failed
    ''' open only shows a message and sets the label to the not-connected text, which the label's
    ''' Click handler needs before it will start Reconnect.
    ''' </summary>
    Private Sub SerialPort_Initialize(ByVal portname As String, ByVal rate As Integer, ByVal pari As Integer)
        SerialPort.PortName = portname
        SerialPort.BaudRate = rate
        SerialPort.Parity = pari
        SerialPort.DataBits = 8
        SerialPort.StopBits = StopBits.One
        SerialPort.Handshake = Handshake.None
        SerialPort.RtsEnable = Me.Enabled
        SerialPort.ReceivedBytesThreshold = 1
        SerialPort.ReadBufferSize = 1024

        Try
            SerialPort.Open()
            ToolStripStatusLabel1.Text = "(接続処理...)"
        Catch ex As Exception
            MessageBox.Show(ex.Message & " " & portname & "のオープンに失敗しました", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ToolStripStatusLabel1.Text = "(未接続)"
        End Try
    End Sub

#End Region

#Region " SerialPort1 Receive Method "

    ''' <summary>
    ''' Runs on the port's event thread. Each piece SetData returns is posted to DataAnalyze on the
    ''' UI thread with BeginInvoke, in arrival order. At most 11 pieces go per event (intCnt 0 to
    ''' 10); a NullChar, a bare CR, LF or CR LF ends the batch without being posted. Exceptions show
    ''' a message box from this thread.
    ''' </summary>
    Private Sub SerialPort_DataReceived(ByVal sender As Object, ByVal e As SerialDataReceivedEventArgs) Handles SerialPort.DataReceived
        Try
            Dim mAnalyze As New DataAnalyzeDelegate(AddressOf DataAnalyze)
            Dim intCnt As Integer = 0
            Dim str As String = sbRcvData.SetData(SerialPort.ReadExisting())
            ' A NullChar result posts nothing at all.
            If str = ControlChars.NullChar Then
                Exit Sub
            End If
            ' When the buffer is empty after the first piece, that piece is posted alone.
            If 0 < sbRcvData.Length() Then
                Do
                    Me.BeginInvoke(mAnalyze, New Object() {str})
                    '受信バッファに次の処理があるか確認する
                    If intCnt >= 10 Then
                        Exit Do
                    End If
                    str = sbRcvData.SetData("")
                    If str = ControlChars.NullChar Then
                        Exit Do
                    End If
                    If str = ControlChars.Lf Then
                        Exit Do
                    End If
                    If str = ControlChars.Cr Then
                        Exit Do
                    End If
                    If str = ControlChars.CrLf Then
                        Exit Do
                    End If
                    intCnt = intCnt + 1
                Loop

            Else
                Me.BeginInvoke(mAnalyze, New Object() {str})
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " SerialPort_DataReceived", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Parses host as a literal IP address, with no name lookup, and connects asynchronously;
    ''' ConnectCallback then starts receiving. A bad address shows a message and leaves sockClient
    ''' as it was.
    ''' </summary>
    Private Sub TcpClient_Initialize(ByVal host As String, ByVal port As Integer)
        Try
            epHost = New IPEndPoint(IPAddress.Parse(host), port)
            sockClient = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
            sockClient.BeginConnect(epHost, AddressOf ConnectCallback, sockClient)
            ToolStripStatusLabel1.Text = "(接続処理...)"
        Catch ex As Exception
            MessageBox.Show(ex.Message & " TcpClient_Initialize", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Only a connected socket starts receiving. After a failed connect no reply ever arrives,
    ''' DataSend's send errors are swallowed, and the paced waits time out until the link goes
    ''' offline.
    ''' </summary>
    Private Sub ConnectCallback(ByVal ar As IAsyncResult)
        If sockClient.Connected Then
            sockClient.BeginReceive(soClientRcv.bytBuff, 0, StateObject.buffsize, SocketFlags.None, AddressOf ReceiveCallback, sockClient)
        End If
    End Sub

    ''' <summary>
    ''' Same split as SerialPort_DataReceived, on the socket's callback thread. The next receive is
    ''' posted on every path that returns normally, unless the unit has closed the link.
    ''' </summary>
    Private Sub ReceiveCallback(ByVal ar As IAsyncResult)
        Try
            ' Ended on the socket it was started on: after a reconnect, a receive still pending on the
            ' closed socket must not end on the new one.
            Dim intCnt As Integer = CType(ar.AsyncState, Socket).EndReceive(ar)
            ' Zero bytes: the unit closed the link, so no further receive is posted.
            If intCnt = 0 Then Exit Sub
            Dim mAnalyze As New DataAnalyzeDelegate(AddressOf DataAnalyze)
            Dim intCount As Integer = 0
            ' Exactly the intCnt bytes read are decoded as ASCII; bytBuff is reused by every read,
            ' so it is decoded before the next BeginReceive is posted.
            Dim str As String = sbRcvData.SetData(Encoding.ASCII.GetString(soClientRcv.bytBuff, 0, intCnt))
            If str = ControlChars.NullChar Then
                sockClient.BeginReceive(soClientRcv.bytBuff, 0, StateObject.buffsize, SocketFlags.None, AddressOf ReceiveCallback, sockClient)
                Exit Sub
            End If
            If 0 < sbRcvData.Length() Then
                Do
                    Me.BeginInvoke(mAnalyze, New Object() {str})
                    '受信バッファに次の処理があるか確認する
                    If intCount >= 10 Then
                        Exit Do
                    End If
                    str = sbRcvData.SetData("")
                    If str = ControlChars.NullChar Then
                        Exit Do
                    End If
                    If str = ControlChars.Lf Then
                        Exit Do
                    End If
                    If str = ControlChars.Cr Then
                        Exit Do
                    End If
                    If str = ControlChars.CrLf Then
                        Exit Do
                    End If
                    intCount = intCount + 1
                Loop
                ' soClientRcv.sb is emptied each time; the received text itself lives in
                ' sbRcvData.
                soClientRcv.sb.Length = 0
                sockClient.BeginReceive(soClientRcv.bytBuff, 0, StateObject.buffsize, SocketFlags.None, AddressOf ReceiveCallback, sockClient)
            Else
                soClientRcv.sb.Length = 0
                sockClient.BeginReceive(soClientRcv.bytBuff, 0, StateObject.buffsize, SocketFlags.None, AddressOf ReceiveCallback, sockClient)
                ' In this branch the next receive is posted before the single piece is dispatched.
                Me.BeginInvoke(mAnalyze, New Object() {str})
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SendCallback(ByVal ar As IAsyncResult)
        Try
        Catch ex As Exception
            MessageBox.Show(ex.Message & " SendCallback", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


#End Region

#Region " Data Analyze "

    ''' <summary>
    ''' Handles one reply line on the UI thread, by the tag of the command it answers, then ends
    ''' DataSend's wait so the next command can go. A reply to a query sent with pacing off ends
    ''' no wait, since none was begun for it.
    ''' </summary>
    Private Sub DataAnalyze(ByVal str As String)
        Dim ssn As SendStateNum
        ' A tag in qRcvState means the reply belongs to an unpaced query, taken in send order;
        ' when that queue is empty the reply answers the command DataSend is waiting on, whose tag
        ' is ssnStat.
        Dim blnPaced As Boolean = Not qRcvState.TryDequeue(ssn)
        If blnPaced Then
            ssn = ssnStat
        End If
        Try
            Select Case ssn
                Case SendStateNum.WAIT_ACK_ADDR
                    respDevice.Set()
                Case SendStateNum.ACK_OFF
                    blnAckOff = True
                Case SendStateNum.REQ_IDN
                    pspPS(intDevAddr).strName = str
                    ' InitialSequence queues the rest of the handshake and ends first: a reply
                    ' outside the series makes GetTypeParam take the link offline and join it.
                    respDevice.Set()
                    thInitSeq.Join()
                    Dim strIdn() As String = str.Split(","c)
                    ' Shows the second comma field of the identity; a reply without commas is
                    ' shown whole, since Math.Min then picks index 0.
                    ToolStripStatusLabel1.Text = strIdn(Math.Min(1, strIdn.Length - 1))
                    GetTypeParam(pspPS(intDevAddr))
                ' A conversion error in any numeric case lands in the empty Catch below, so the
                ' field keeps its old value and the paced wait is still released.
                Case SendStateNum.REQ_PARA
                    pspPS(intDevAddr).intPara = CInt(str)
                Case SendStateNum.REQ_VOLT
                    pspPS(intDevAddr).dblVolt = CDbl(str)
                Case SendStateNum.REQ_CURR
                    pspPS(intDevAddr).dblCurr = CDbl(str)
                Case SendStateNum.REQ_OVP
                    pspPS(intDevAddr).dblOvp = CDbl(str)
                Case SendStateNum.REQ_OCP
                    pspPS(intDevAddr).dblOcp = CDbl(str)
                Case SendStateNum.REQ_DELTA_R
                    ' A model without the resistance option answers ERR.
                    If IsNumeric(str) Then
                        pspPS(intDevAddr).dblDeltaR = CDbl(str)
                        pspPS(intDevAddr).blnDeltaR_Ena = True
                    End If
                Case SendStateNum.REQ_MODE
                    ' The last reply of the handshake: the control panel takes the identified
                    ' ranges and the device's setpoints.
                    If IsNumeric(str) Then
                        pspPS(intDevAddr).intOutMode = CInt(str)
                        pspPS(intDevAddr).blnSlew_Ena = True
                    End If
                    frmControl.frmControlInitialize(pspPS(intDevAddr))
                ' REQ_SEQ_RESET replies are read the same way. An answer other than ON or OFF
                ' keeps intOutput; intOutputOld is made equal so Timer_Tick sees no change and the
                ' output-on actions (stopwatch, logging, panel lock) do not fire for a state read
                ' back from the unit.
                Case SendStateNum.REQ_OUT, SendStateNum.REQ_SEQ_RESET
                    If str = "ON" Then
                        pspPS(intDevAddr).intOutput = OUT_ON
                    ElseIf str = "OFF" Then
                        pspPS(intDevAddr).intOutput = OUT_OFF
                    End If
                    pspPS(intDevAddr).intOutputOld = pspPS(intDevAddr).intOutput
                ' Only an exact "1" sets blnSeqMode; ControlManager then adds SEQ:STAT? to its
                ' poll rotation.
                Case SendStateNum.REQ_SEQ_MODE
                    blnSeqMode = (str = "1")
                Case SendStateNum.REQ_SEQ_STAT
                    blnSeqRun = (str = "1")
                ' Power is the newest voltage times the stored current, so it mixes one new and
                ' one older reading: 12.0 with a stored 2.5 gives 30.0.
                Case SendStateNum.REQ_MEAS_VOLT
                    pspPS(intDevAddr).dblMeasVolt = CDbl(str)
                    pspPS(intDevAddr).dblMeasPow = pspPS(intDevAddr).dblMeasVolt * pspPS(intDevAddr).dblMeasCurr
                Case SendStateNum.REQ_MEAS_CURR
                    pspPS(intDevAddr).dblMeasCurr = CDbl(str)
                    pspPS(intDevAddr).dblMeasPow = pspPS(intDevAddr).dblMeasVolt * pspPS(intDevAddr).dblMeasCurr
                    ' One sample for the real-time viewer; every fifth wakes its redraw thread.
                    If chkRealview.Checked Then
                        With frmRealTimeViewer
                            .dblVoltProt(.intArraySetCnt) = pspPS(intDevAddr).dblMeasVolt
                            .dblCurrProt(.intArraySetCnt) = pspPS(intDevAddr).dblMeasCurr
                            .intArraySetCnt += 1
                            If .intArraySetCnt > 4 Then
                                .intArraySetCnt = 0
                                ' The five samples are copied so the viewer's thread reads a
                                ' finished set while the next five overwrite dblVoltProt and
                                ' dblCurrProt.
                                System.Array.Copy(.dblVoltProt, .dblVoltProtCopy, 5)
                                System.Array.Copy(.dblCurrProt, .dblCurrProtCopy, 5)
                                .SetMeasData(CLng(Int(tspnElapsedTime.TotalSeconds)))
                                .viewerReady.Set()
                            End If
                        End With
                    End If
                Case SendStateNum.REQ_MEAS_STAT
                    ' The DDON bit (&H400) decides the output text that MeasFile copies into each
                    ' log line.
                    pspPS(intDevAddr).lngStatus = CLng(str)
                    sbPsStatus.Clear()
                    If (pspPS(intDevAddr).lngStatus And STAT_DDON_STS) > 0 Then
                        sbPsStatus.Append("OUT ON")
                    Else
                        sbPsStatus.Append("OUT OFF")
                    End If
                    MonitorRenewal()
                Case SendStateNum.REQ_FREE
                    Dim mFreeCmd As New FreeCmdDelegate(AddressOf frmFreeCmd.RcvFreeCmd)
                    mFreeCmd(str)
                ' FW_VER, DEV_ADDR and FUNCTION_END fall outside these ranges, so their replies
                ' are only used to end the wait.
                Case SendStateNum.SYST_SINK To SendStateNum.SYST_FAN, SendStateNum.SYST_PRES_MODE To SendStateNum.MEM_REC_MODE, _
                     SendStateNum.SYST_COMM_SER_BAUD To SendStateNum.ALM_CONT_PL
                    ' OK, the answer to a setting, only ends the wait.
                    If str = "OK" Then
                        Exit Select
                    End If
                    If ssn = SendStateNum.SYST_FAN AndAlso Not frmFunction.Visible Then
                        ' The handshake's SYST:FAN? opens the fan row of frmFunction.
                        bln400NFnc_Ena = (str = "ON" OrElse str = "OFF")
                    ElseIf frmFunction.Visible Then
                        FunctionAnalyze(ssn, str)
                    End If
            End Select
        Catch ex As Exception
        End Try
        If Not blnPaced Then
            Exit Sub
        End If
        ' A reply has come, so no reply is awaited any more.
        tmManage.lngTmo = 0
        receiveDone.Set()
    End Sub

    ''' <summary>
    ''' Hands a FUNCTION query's answer to frmFunction's receive handler for its tag.
    ''' </summary>
    Private Sub FunctionAnalyze(ByVal ssn As SendStateNum, ByVal str As String)
        Select Case ssn
            Case SendStateNum.SYST_SINK : frmFunction.Syst_Sink(str)
            Case SendStateNum.OUTP_MODE : frmFunction.Rcv_Outp_Mode(str)
            Case SendStateNum.VOLT_SLEW_RIS : frmFunction.Rcv_Volt_Slew_Ris(str)
            Case SendStateNum.VOLT_SLEW_FALL : frmFunction.Rcv_Volt_Slew_Fall(str)
            Case SendStateNum.CURR_SLEW_RIS : frmFunction.Rcv_Curr_Slew_Ris(str)
            Case SendStateNum.CURR_SLEW_FALL : frmFunction.Rcv_Curr_Slew_Fall(str)
            Case SendStateNum.OUTP_DEL_ON : frmFunction.Outp_Del_On(str)
            Case SendStateNum.OUTP_DEL_OFF : frmFunction.Outp_Del_Off(str)
            Case SendStateNum.SYST_TRIP_MODE : frmFunction.Syst_Trip_Mode(str)
            Case SendStateNum.OUTP_EXT_MODE : frmFunction.Outp_Ext_Mode(str)
            Case SendStateNum.MEAS_MVAV : frmFunction.Meas_Mvav(str)
            Case SendStateNum.MEAS_CORR_MODE : frmFunction.Meas_Corr_Mode(str)
            Case SendStateNum.SYST_FAN : frmFunction.Syst_Fan(str)
            Case SendStateNum.SYST_PRES_MODE : frmFunction.Syst_Pres_Mode(str)
            Case SendStateNum.OUTP_HOT : frmFunction.Outp_Hot(str)
            Case SendStateNum.SYST_MON_MODE : frmFunction.Syst_Mon_Mode(str)
            Case SendStateNum.SYST_KEYL_MODE : frmFunction.Syst_Keyl_Mode(str)
            Case SendStateNum.MEM_REC_MODE : frmFunction.Mem_Rec_Mode(str)
            Case SendStateNum.SYST_COMM_SER_BAUD : frmFunction.Syst_Comm_Ser_Baud(str)
            Case SendStateNum.SYST_COMM_SER_PAR : frmFunction.Syst_Comm_Ser_Par(str)
            Case SendStateNum.SYST_CONT_VOLT_MODE : frmFunction.Syst_Cont_Volt_Mode(str)
            Case SendStateNum.SYST_CONT_CURR_MODE : frmFunction.Syst_Cont_Curr_Mode(str)
            Case SendStateNum.RES : frmFunction.Res(str)
            Case SendStateNum.SYST_SER : frmFunction.Syst_Ser(str)
            Case SendStateNum.ALM_CONT_CV : frmFunction.Alm_Cont_Cv(str)
            Case SendStateNum.ALM_CONT_CC : frmFunction.Alm_Cont_Cc(str)
            Case SendStateNum.ALM_CONT_PL : frmFunction.Alm_Cont_Pl(str)
        End Select
    End Sub

#End Region

#Region " Communication Send Command "

    ''' <summary>
    ''' Only appends to qSend; sending, retries and timeouts belong to DataSend. WAIT_ACK means the
    ''' reply is awaited but not otherwise used.
    ''' </summary>
    Public Sub EnqueSend(ByVal data As String, ByVal id As SendStateNum)
        Dim req As SendReq
        req.Cmd = data
        req.State = id
        qSend.Enqueue(req)
    End Sub

#End Region

#Region " Measure File Write Thread "

    ''' <summary>
    ''' Log-writer thread. Each fileReady wake writes one CSV line built from mfLogData; the file is
    ''' opened for appending, closed again after every line and then marked read-only, so between
    ''' samples it is closed and protected. It leaves on APP_OFFLINE; an exception during a write is
    ''' swallowed and the wait resumes, and the Finally clears the read-only flag of the last file
    ''' when the thread ends.
    ''' </summary>
    Private Sub MeasFile()

        Dim fa As IO.FileAttributes
        Dim strNewFileName As New Text.StringBuilder(1024)
        Dim strNewPath As New Text.StringBuilder(1024)
        Dim strHeader As String = "時刻,経過時間,アドレス,計測電圧,計測電流,計測電力,CVCC,状態,"
        Dim strCV_CC As New Text.StringBuilder(32)
        Dim blnHeaderEna As Boolean
        Dim strComma As String = ","
        Dim ts As TimeSpan
        Dim sbLogData As New Text.StringBuilder(1024)
        Dim sw As System.IO.StreamWriter = Nothing

        blnHeaderEna = True
        ' strNewPath and strfilepath become one StringBuilder object here, so clearing and
        ' refilling strNewPath also updates the form's field.
        strNewPath = strfilepath
        Try
            Do
                Try
                    Do
                        ' Reset then wait: a Set made while the previous line was being written is
                        ' cleared by this Reset, so at most one line is written per wait.
                        fileReady.Reset()
                        fileReady.WaitOne()

                        If intAppStat = AppStateNum.APP_OFFLINE Then
                            Exit Sub
                        End If

                        ' While the link is being set up the wake is consumed but nothing is
                        ' written.
                        If intAppStat = AppStateNum.APP_INIT Then

                        Else
                            'ファイル名の更新
                            If mfLogData.lngCount = 0 Then
                                blnHeaderEna = True 'ストップ後のスタートでCSVファイルに表題を書き込むスイッチを追加
                            End If
                            ' Each file holds MEAS_COUNT_MAX data rows: the count runs 1 to
                            ' 65,000, and the next sample moves to the next file index with count
                            ' 1 and a new header. After index 9999 the index restarts at 1 with a
                            ' new dtStartDate, so the new names differ from the old ones.
                            If mfLogData.lngCount < MEAS_COUNT_MAX Then
                                mfLogData.lngCount += 1
                            Else
                                blnHeaderEna = True 'ファイル書き込み満杯後のリスタート時CSVファイルに表題を書き込むスイッチを追加
                                mfLogData.lngCount = 1
                                If mfLogData.intFileIndex < 9999 Then
                                    mfLogData.intFileIndex += 1
                                Else
                                    mfLogData.intFileIndex = 1
                                    mfLogData.dtStartDate = DateTime.Now
                                End If
                            End If

                            'ログファイルパスの生成
                            If blnHeaderEna Then
                                If IO.File.Exists(strNewPath.ToString) Then
                                    fa = IO.File.GetAttributes(strNewPath.ToString)
                                    fa = fa And Not IO.FileAttributes.ReadOnly
                                    IO.File.SetAttributes(strNewPath.ToString, fa)
                                End If
                                strNewFileName.Clear()
                                strNewFileName.Append(mfLogData.dtStartDate.ToString("yyyyMMdd_HHmmss_"))
                                strNewFileName.Append(mfLogData.intFileIndex.ToString("0000"))
                                strNewFileName.Append(".csv")
                                strNewPath.Clear()
                                strNewPath.Append(cpConfig.strFilePath)

                                strNewPath.Append("\")
                                strNewPath.Append(strNewFileName.ToString)
                                strfilepath = strNewPath
                            End If

                            'CV/CC
                            strCV_CC.Clear()
                            ' Both bits set writes "CVCC"; neither writes "--".
                            If (mfLogData.lngStatus And STAT_CV_STS) > 0 Then
                                strCV_CC.Append("CV")
                            End If
                            If (mfLogData.lngStatus And STAT_CC_STS) > 0 Then
                                strCV_CC.Append("CC")
                            End If
                            If strCV_CC.Length = 0 Then
                                strCV_CC.Append("--")
                            End If

                            'Time Span
                            ts = mfLogData.dtSamplingDate.Subtract(mfLogData.dtStartDate)

                            sbLogData.Clear()
                            sbLogData.Append(mfLogData.dtSamplingDate.ToString("yyyy/MM/dd HH:mm:ss"))
                            sbLogData.Append(strComma)
                            sbLogData.Append((ts.Hours + (24 * ts.Days)).ToString)
                            sbLogData.Append(":")
                            sbLogData.Append(ts.Minutes.ToString("00"))
                            sbLogData.Append(":")
                            sbLogData.Append(ts.Seconds.ToString("00"))
                            sbLogData.Append(strComma)
                            sbLogData.Append(intDevAddr)
                            sbLogData.Append(strComma)
                            sbLogData.Append(mfLogData.dblMeasVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString))
                            sbLogData.Append(strComma)
                            sbLogData.Append(mfLogData.dblMeasCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString))
                            sbLogData.Append(strComma)
                            ' Power is formatted with the voltage's decimal places.
                            sbLogData.Append(mfLogData.dblMeasPow.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString))
                            sbLogData.Append(strComma)
                            sbLogData.Append(strCV_CC.ToString)
                            sbLogData.Append(strComma)
                            sbLogData.Append(sbPsStatus.ToString)

                            'Bug fix ファイルに読み込み専用属性がある状態でストリームをオープンすると、.Net内部でExceptionが発生する #0000001
                            If IO.File.Exists(strNewPath.ToString) Then
                                fa = IO.File.GetAttributes(strNewPath.ToString)
                                fa = fa And Not IO.FileAttributes.ReadOnly
                                IO.File.SetAttributes(strNewPath.ToString, fa)
                            End If
                            sw = New System.IO.StreamWriter(strNewPath.ToString, True, System.Text.Encoding.UTF8)
                            If blnHeaderEna Then
                                sw.WriteLine(strHeader)
                            End If
                            sw.WriteLine(sbLogData.ToString)
                            sw.Close()
                            sw.Dispose()

                            fa = fa Or IO.FileAttributes.ReadOnly
                            IO.File.SetAttributes(strNewPath.ToString, fa)
                            blnHeaderEna = False
                        End If
                    Loop
                Catch ex As Exception
                End Try
            Loop
        Finally
            If IO.File.Exists(strNewPath.ToString) Then
                fa = IO.File.GetAttributes(strNewPath.ToString)
                fa = fa And Not IO.FileAttributes.ReadOnly
                IO.File.SetAttributes(strNewPath.ToString, fa)
            End If
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Sub

#End Region

#Region " Save Progdata File "

    ''' <summary>
    ''' Writes the program in the tab-separated layout OpenEditFile reads: a header line with VER1
    ''' as second field and the model name, eight lines of control-panel fields in a fixed order,
    ''' then one line per grid row. Any existing file is deleted first. Rows stop at the first one
    ''' whose four cells are all empty (the line is just three tabs); Exit Sub still runs the
    ''' Finally that closes the writer.
    ''' </summary>
    Private Sub SaveEditFile(ByVal filename As String)
        Dim i As Integer
        Dim tabchar As String = vbTab
        Dim sbLine As New Text.StringBuilder(1024)
        Dim sw As System.IO.StreamWriter = Nothing
        Try
            If IO.File.Exists(filename) = True Then
                IO.File.Delete(filename)
            End If
            sw = New System.IO.StreamWriter(filename, True, System.Text.Encoding.UTF8)
            '一行目
            sbLine.Clear()
            sbLine.Append("プログラムデータファイル")
            sbLine.Append(tabchar)
            sbLine.Append("VER1")
            sbLine.Append(tabchar)
            sbLine.Append("SC2")
            sbLine.Append(tabchar)
            sbLine.Append(pspPS(intDevAddr).strName.ToString)

            sw.WriteLine(sbLine.ToString)
            '二行目以降
            sw.WriteLine(frmControl.txtOvp.Text)
            sw.WriteLine(frmControl.txtOcp.Text)
            sw.WriteLine(frmControl.txtPrgLoop.Text)
            sw.WriteLine(frmControl.cmbPrgMode.SelectedIndex.ToString)
            sw.WriteLine(frmControl.txtElapsedTime.Text)
            sw.WriteLine(frmControl.txtVoltUp.Text)
            sw.WriteLine(frmControl.txtVoltLo.Text)
            sw.WriteLine(frmControl.txtCurrUp.Text)

            ' Up to PRG_ROW_MAX + 1 rows, indexes 0 to 1,048,575.
            For i = 0 To PRG_ROW_MAX '10万件＞3分20秒

                sbLine.Clear()
                sbLine.Append(frmControl.DataGridCol0(i))
                sbLine.Append(tabchar)
                sbLine.Append(frmControl.DataGridCol1(i))
                sbLine.Append(tabchar)
                sbLine.Append(frmControl.DataGridCol2(i))
                sbLine.Append(tabchar)
                sbLine.Append(frmControl.DataGridCol3(i))

                If sbLine.ToString = tabchar + tabchar + tabchar Then
                    Exit Sub
                Else
                    sw.WriteLine(sbLine.ToString)
                End If

            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message & " SaveEditFile:Exception", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If sw IsNot Nothing Then
                sw.Close()
            End If
        End Try
    End Sub

#End Region

#Region " Form Update Pause "

    ''' <summary>
    ''' Win32 message that turns a window's redrawing off (wParam 0) and back on (wParam 1);
    ''' BeginControlUpdate and EndControlUpdate bracket bulk grid edits with it, and
    ''' EndControlUpdate invalidates so the grid repaints once.
    ''' </summary>
    Public Const WM_SETREDRAW As Integer = 11
    <DllImport("user32.dll", CharSet:=CharSet.Auto)> _
    Public Shared Function SendMessage(ByVal hWnd As HandleRef, ByVal msg As Integer, ByVal wParam As IntPtr, ByVal lParam As IntPtr) As IntPtr
    End Function
    Public Shared Sub BeginControlUpdate(ByVal control As Control)
        Dim hWnd As New HandleRef(control, control.Handle)
        SendMessage(hWnd, WM_SETREDRAW, IntPtr.Zero, IntPtr.Zero)
    End Sub

    Public Shared Sub EndControlUpdate(ByVal control As Control)
        Dim hWnd As New HandleRef(control, control.Handle)
        SendMessage(hWnd, WM_SETREDRAW, New IntPtr(1), IntPtr.Zero)
        control.Invalidate()
    End Sub

#End Region

#Region " Open Progdata File "

    ''' <summary>
    ''' Loads a file written by SaveEditFile into frmControl with the grid's redraw and cell checks
    ''' off. Returns False when the first line lacks VER1 after its first character or when reading
    ''' throws; a file that ends early returns True with the fields read so far. The Finally closes
    ''' the reader, and the checks, redraw and program viewer are restored on every path.
    ''' </summary>
    Private Function OpenEditFile(ByVal filename As String) As Boolean
        Dim i As Integer
        Dim iCol, jCol As Integer
        Dim tabchar As String = vbTab

        Dim blnVerCheck As Boolean = True
        Dim sbLine As New Text.StringBuilder(1024)
        Dim strPrgmode As New Text.StringBuilder(1024)
        Dim sr As System.IO.StreamReader = Nothing
        jCol = 0
        iCol = 0

        frmControl.blnCheckCell = False

        BeginControlUpdate(frmControl.DataGridView1)
        frmControl.ProgramEditNew()
        Try
            sr = New System.IO.StreamReader(filename, System.Text.Encoding.UTF8)
            If sr.Peek >= 0 Then
                'バージョンの確認
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                ' IndexOf must be above 0: VER1 is expected as the second tab field, so a line
                ' that starts with VER1 also fails.
                If sbLine.ToString.IndexOf("VER1") <= 0 Then
                    blnVerCheck = False
                    Exit Try
                End If

            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtOvp.Text = sbLine.ToString
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtOcp.Text = sbLine.ToString
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtPrgLoop.Text = sbLine.ToString
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                ' CType to Integer throws on a non-number, and the Catch turns that into a False
                ' result.
                frmControl.cmbPrgMode.SelectedIndex = CType(sbLine.ToString, Integer)
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtElapsedTime.Text = sbLine.ToString
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtVoltUp.Text = sbLine.ToString
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtVoltLo.Text = sbLine.ToString
            Else
                Exit Try
            End If

            If sr.Peek >= 0 Then
                sbLine.Clear()
                sbLine.Append(sr.ReadLine())
                frmControl.txtCurrUp.Text = sbLine.ToString
            Else
                Exit Try
            End If

            ' Each row line is split at tabs into three checked cells and a mode text. A cell goes
            ' through CellDataCheck only when a tab follows it; an empty first cell (tab at
            ' position 0) is skipped, leaving the grid's blank cell.
            For i = 0 To PRG_ROW_MAX

                If sr.Peek >= 0 Then
                    sbLine.Clear()
                    sbLine.Append(sr.ReadLine())
                    jCol = 0
                    iCol = sbLine.ToString.IndexOf(tabchar)
                    If 0 < iCol Then
                        frmControl.intCol = 0
                        frmControl.intRow = i
                        frmControl.CellDataCheck(sbLine.ToString.Substring(jCol, iCol - jCol))
                    End If
                    jCol = iCol + 1

                    iCol = sbLine.ToString.IndexOfAny(tabchar.ToCharArray, jCol)
                    If 0 < iCol Then
                        frmControl.intCol = 1
                        frmControl.intRow = i
                        frmControl.CellDataCheck(sbLine.ToString.Substring(jCol, iCol - jCol))
                    End If
                    jCol = iCol + 1

                    iCol = sbLine.ToString.IndexOfAny(tabchar.ToCharArray, jCol)
                    If 0 < iCol Then
                        frmControl.intCol = 2
                        frmControl.intRow = i
                        frmControl.CellDataCheck(sbLine.ToString.Substring(jCol, iCol - jCol))
                    End If
                    jCol = iCol + 1

                    ' The mode cell is recognised by contained text (step, sweep or OUT OFF);
                    ' anything else clears the cell.
                    iCol = sbLine.ToString.Length
                    If 0 < iCol Then
                        strPrgmode.Clear()
                        strPrgmode.Append(sbLine.ToString.Substring(jCol, iCol - jCol))
                        If 0 <= strPrgmode.ToString.IndexOf("ステップ") Then
                            frmControl.DataGridCol3(i) = "ステップ"
                        ElseIf 0 <= strPrgmode.ToString.IndexOf("スイープ") Then
                            frmControl.DataGridCol3(i) = "スイープ"
                        ElseIf 0 <= strPrgmode.ToString.IndexOf("OUT OFF") Then
                            frmControl.DataGridCol3(i) = "OUT OFF"
                        Else
                            frmControl.DataGridCol3(i) = Nothing
                        End If
                    End If
                Else
                    Exit Try
                End If
            Next
        Catch ex As Exception
            blnVerCheck = False
        Finally
            If sr IsNot Nothing Then
                sr.Close()
            End If
        End Try
        frmControl.TextBoxDataCheck() 'プログラムファイル読み込み後の値反映
        frmControl.blnCheckCell = True
        EndControlUpdate(frmControl.DataGridView1)
        If frmProgView.Visible = True Then
            frmControl.Check_Prog()
            If frmControl.intProgEnd = -1 Then
                frmProgView.Clear_All_Plot()
                frmProgView.NothingProg()
            End If

        End If

        Return blnVerCheck
    End Function

    ''' <summary>
    ''' Sets the unit's ranges from its identity reply. Each model code of the supported family
    ''' gives a voltage and current rating, display decimals and protection minimums, and the limits
    ''' are then derived from the ratings and intPara. A reply outside the family takes the link
    ''' offline and stops the worker threads. It runs on the UI thread from DataAnalyze and uses
    ''' whatever intPara holds then, since the parallel-count query is queued only after the
    ''' identity reply.
    ''' </summary>
    Private Sub GetTypeParam(ByRef psp As PowerSupplyProperty)
        Dim blnModelMatch As Boolean
        Dim dblMlt As Double = 0
        Dim dblVolt As Double = 0
        Dim dblCurr As Double = 0
        Dim intIndexNum As Integer = 0
        Dim intindexend As Integer = 0

        blnModelMatch = False
        'LAシリーズの設定に統合する
        If psp.strName.Contains("TORTENO,ZX") = True Then
            ' Each block sets the rating in dblVolt and dblCurr; the first, for example, gives 80
            ' and 40.
            If psp.strName.Contains("TORTENO,ZX400L") = True OrElse psp.strName.Contains("TORTENO,ZX-S-400L") = True Then
                dblVolt = 80
                dblCurr = 40
                psp.intVolt_Digit = 2
                psp.intCurr_Digit = 2
                psp.intOvp_Digit = 1
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 1
                psp.dblOcp_min = 0.5
                blnModelMatch = True
            End If
            If psp.strName.Contains("TORTENO,ZX800L") = True OrElse psp.strName.Contains("TORTENO,ZX-S-800L") = True Then
                dblVolt = 80
                dblCurr = 80
                psp.intVolt_Digit = 2
                psp.intCurr_Digit = 2
                psp.intOvp_Digit = 1
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 1
                psp.dblOcp_min = 1
                blnModelMatch = True
            End If
            If psp.strName.Contains("TORTENO,ZX1600L") = True OrElse psp.strName.Contains("TORTENO,ZX-S-1600L") = True Then
                dblVolt = 80
                dblCurr = 160
                psp.intVolt_Digit = 2
                psp.intCurr_Digit = 1
                psp.intOvp_Digit = 1
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 1
                psp.dblOcp_min = 2
                blnModelMatch = True
            End If

            If psp.strName.Contains("TORTENO,ZX400M") = True OrElse psp.strName.Contains("TORTENO,ZX-S-400M") = True Then
                dblVolt = 320
                dblCurr = 5
                psp.intVolt_Digit = 1
                psp.intCurr_Digit = 3
                psp.intOvp_Digit = 0
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 10
                psp.dblOcp_min = 0.1
                blnModelMatch = True
            End If
            If psp.strName.Contains("TORTENO,ZX800M") OrElse psp.strName.Contains("TORTENO,ZX-S-800M") = True Then
                dblVolt = 320
                dblCurr = 10
                psp.intVolt_Digit = 1
                psp.intCurr_Digit = 2
                psp.intOvp_Digit = 0
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 10
                psp.dblOcp_min = 0.2
                blnModelMatch = True
            End If

            If psp.strName.Contains("TORTENO,ZX1600M") OrElse psp.strName.Contains("TORTENO,ZX-S-1600M") = True Then
                dblVolt = 320
                dblCurr = 20
                psp.intVolt_Digit = 1
                psp.intCurr_Digit = 2
                psp.intOvp_Digit = 0
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 10
                psp.dblOcp_min = 0.4
                blnModelMatch = True
            End If

            If psp.strName.Contains("TORTENO,ZX400H") OrElse psp.strName.Contains("TORTENO,ZX-S-400H") = True Then
                dblVolt = 640
                dblCurr = 5
                psp.intVolt_Digit = 1
                psp.intCurr_Digit = 3
                psp.intOvp_Digit = 0
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 10
                psp.dblOcp_min = 0.1
                blnModelMatch = True
            End If

            If psp.strName.Contains("TORTENO,ZX800H") OrElse psp.strName.Contains("TORTENO,ZX-S-800H") = True Then
                dblVolt = 640
                dblCurr = 10
                psp.intVolt_Digit = 1
                psp.intCurr_Digit = 2
                psp.intOvp_Digit = 0
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 10
                psp.dblOcp_min = 0.2
                blnModelMatch = True
            End If

            If psp.strName.Contains("TORTENO,ZX1600H") OrElse psp.strName.Contains("TORTENO,ZX-S-1600H") = True Then
                dblVolt = 640

                dblCurr = 20
                psp.intVolt_Digit = 1
                psp.intCurr_Digit = 2
                psp.intOvp_Digit = 0
                psp.intOcp_Digit = 1
                psp.dblOvp_min = 10
                psp.dblOcp_min = 0.4
                blnModelMatch = True
            End If

            ' strDevice_Info keeps the whole reply before strName is cut down to its model field.
            strDevice_Info = psp.strName

            ' A model code that matches none of the blocks above has no rating. It goes on to the
            ' handling of a unit outside the series below.
            If blnModelMatch = True Then
                ' strName becomes the text between the first and second comma: "A,B400,C,D" gives
                ' "B400".
                intIndexNum = psp.strName.IndexOf(",")
                intindexend = psp.strName.IndexOf(",", intIndexNum + 1)
                psp.strName = psp.strName.Substring(intIndexNum + 1, intindexend - intIndexNum - 1)


            '----装置パラメータ---      
            psp.dblVolt_min = 0
            psp.dblCurr_min = 0
            psp.dblDeltaR_min = 0
            ' For an 80 and 40 rating with intPara 1: slew maximums 160 and 80, Volt_MAX 84,
            ' Curr_MAX 42, Ovp_MAX 88, Ocp_MAX 44 and DeltaR_MAX 80/40 = 2. With intPara 2 the
            ' current limits double and DeltaR_MAX halves to 1.
            psp.dblVoltSlew_MAX = dblVolt * 2
            psp.dblCurrSlew_MAX = dblCurr * 2 * psp.intPara
            psp.dblVolt_MAX = dblVolt * 1.05
            psp.dblCurr_MAX = dblCurr * 1.05 * psp.intPara
            psp.dblOvp_MAX = dblVolt * 1.1
            psp.dblOcp_MAX = dblCurr * 1.1 * psp.intPara
            psp.dblDeltaR_MAX = (dblVolt / dblCurr) / psp.intPara

            '現在のスルーレート分解能を求める
            dblMlt = Int(Math.Log10(psp.dblDeltaR_MAX)) + 2 - 4
            If 0 < dblMlt Then
                dblMlt = 0
            Else
                dblMlt = Math.Abs(dblMlt)
            End If
            '最大数値を求め、分解能を求める
            psp.intDeltaR_Digit = CInt(dblMlt)

            '電圧スルーレート設定範囲
            dblMlt = Int(Math.Log10(dblVolt * 2)) + 1 - 4
            If 0 < dblMlt Then
                psp.dblVoltSlew_min = 1
            Else
                psp.dblVoltSlew_min = 10 ^ dblMlt
            End If
            '電流スルーレート設定範囲
            dblMlt = Int(Math.Log10(dblCurr * 2 * psp.intPara)) + 1 - 4
            If 0 < dblMlt Then
                psp.dblCurrSlew_min = 1
            Else
                psp.dblCurrSlew_min = 10 ^ dblMlt
            End If


            ' Once a unit of the family is identified, cmbAddr is enabled again and the updater
            ' menu disabled.
            frmControl.cmbAddr.Enabled = True
            ToolStripStatusLabel1_change() '電圧、電流、OVP、OCPの値と単位表示を更新
            tsmFwverUpdata.Enabled = False 'FW UpData Disable
            frmMonitor.Para_Dev_Set(psp.intPara) 'データの枝番を変更
            Exit Sub
            End If
        End If

        '---非該当時(ZX以外)の処理---
        If blnModelMatch = False Then
            ' The order matters: the state goes offline first, then the port is closed, then
            ' receiveDone is set so DataSend wakes, sees APP_OFFLINE and returns before the joins.
            ' MeasFile may be blocked on fileReady, which nothing sets here, so it is aborted
            ' rather than joined.
            intAppStat = AppStateNum.APP_OFFLINE
            Select Case cpConfig.intInterface
                Case IF_RS232C
                    If SerialPort.IsOpen = True Then
                        SerialPort.Close()
                    End If
                Case IF_TCPIP
                    Try
                        sockClient.Close()
                    Catch ex As Exception
                    End Try
            End Select
            receiveDone.Set()
            ' thInitSeq has already ended, since DataAnalyze joined it before calling here.
            thDataSend.Join()
            thCtrlMan.Join()
            thInitSeq.Join()
            thMeasFile.Abort()
            MessageBox.Show("本ソフトウェアはZXシリーズ専用です。" & vbCrLf & "現在接続中の電源装置ではご使用になれません。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            ToolStripStatusLabel1.Text = "(未接続)"

            frmControl.cmbAddr.Enabled = True
            Exit Sub
        End If
        'LAシリーズの設定に統合
        psp.dblVolt_min = 0
        psp.dblCurr_min = 0
        psp.dblDeltaR_min = 0
        psp.dblVolt_MAX = dblVolt * 1.05
        psp.dblCurr_MAX = dblCurr * 1.05 * psp.intPara
        psp.dblOvp_MAX = dblVolt * 1.1
        psp.dblOcp_MAX = dblCurr * 1.1 * psp.intPara
        psp.dblDeltaR_MAX = (dblVolt / dblCurr) / psp.intPara

        ' Protection minimums here are 1% of the rating: 80 gives 0.8.
        psp.dblOvp_min = dblVolt / 100
        psp.dblOcp_min = (dblCurr / 100) * psp.intPara


        psp.dblVoltSlew_MAX = dblVolt * 2
        psp.dblCurrSlew_MAX = dblCurr * 2 * psp.intPara

        '現在電圧分解能を求める
        dblMlt = Int(Math.Log10(psp.dblVolt_MAX)) + 1 - 4
        If 0 < dblMlt Then
            dblMlt = 0
        Else
            dblMlt = Math.Abs(dblMlt)
        End If
        '最大数値から分解能を求める
        psp.intVolt_Digit = CInt(dblMlt)
        psp.intOvp_Digit = CInt(dblMlt)

        '現在電流分解能を求める
        dblMlt = Int(Math.Log10(psp.dblCurr_MAX)) + 1 - 4
        If 0 < dblMlt Then
            dblMlt = 0
        Else
            dblMlt = Math.Abs(dblMlt)
        End If
        '最大数値から分解能を求める
        psp.intCurr_Digit = CInt(dblMlt)
        psp.intOcp_Digit = CInt(dblMlt)

        '現在のスルーレート分解能を求める
        dblMlt = Int(Math.Log10(psp.dblDeltaR_MAX)) + 2 - 4
        If 0 < dblMlt Then
            dblMlt = 0
        Else
            dblMlt = Math.Abs(dblMlt)
        End If
        '最大数値を求め、分解能を求める
        psp.intDeltaR_Digit = CInt(dblMlt)

        '電圧スルーレート設定範囲
        dblMlt = Int(Math.Log10(dblVolt * 2)) + 1 - 4
        If 0 < dblMlt Then
            psp.dblVoltSlew_min = 1
        Else
            psp.dblVoltSlew_min = 10 ^ dblMlt
        End If
        '電流スルーレート設定範囲
        dblMlt = Int(Math.Log10(dblCurr * 2 * psp.intPara)) + 1 - 4
        If 0 < dblMlt Then
            psp.dblCurrSlew_min = 1
        Else
            psp.dblCurrSlew_min = 10 ^ dblMlt
        End If

        frmControl.cmbAddr.Enabled = True
        ToolStripStatusLabel1_change() '電圧、電流、OVP、OCPの値と単位表示を更新
        tsmFwverUpdata.Enabled = False 'FW UpData Disable
    End Sub
#End Region

#Region "DataSend Device"

    ''' <summary>
    ''' Sender thread. It dequeues one command, appends CR LF, records its tag in ssnStat and writes
    ''' it to the open port or socket. With pacing on (blnAckOff False) it arms the tick countdown
    ''' and blocks on receiveDone until DataAnalyze or Timer_Tick sets it, resending on timeout;
    ''' with pacing off it sends without waiting and jumps back to Line_800. It sleeps 10 ms when
    ''' the queue is empty and ends on APP_OFFLINE, on a RECONNECT entry, or when the last retry
    ''' fails.
    ''' </summary>
    Private Sub DataSend()

        Dim SendData As New SendReq
        Dim SendStr As String = ""
        Dim str As String

        Try
Line_800:
            Do
                If intAppStat = AppStateNum.APP_OFFLINE Then
                    Exit Sub
                End If
                If 0 < qSend.Count Then
                    qSend.TryDequeue(SendData)
                    str = SendData.Cmd & ControlChars.CrLf
                    ssnStat = SendData.State
                    ' RECONNECT is consumed here and never sent; respReconnect releases Reconnect,
                    ' which then waits for this thread to end.
                    If ssnStat = SendStateNum.RECONNECT Then
                        respReconnect.Set()
                        Exit Sub
                    End If

                    ' Address command: 4 retries, 5 sends in all; any other command: 5 retries, 6
                    ' sends.
                    If ssnStat = SendStateNum.WAIT_ACK_ADDR Then
                        intRetry = SEND_RETRY_MAX_ADDR
                    Else
                        intRetry = SEND_RETRY_MAX
                    End If
                    ' Only a query (text ending in ?) sent with pacing off draws a reply that
                    ' nobody waits for, so only its tag goes on qRcvState, and replies then take
                    ' their tags in send order.
                    If blnAckOff AndAlso SendData.Cmd.EndsWith("?") Then
                        qRcvState.Enqueue(ssnStat)
                    End If
                    Do
                        Select Case cpConfig.intInterface
                            Case IF_RS232C
                                Try
                                    If SerialPort.IsOpen = True Then
                                        SerialPort.Write(str)
                                    End If
                                Catch ex As Exception

                                End Try
                            Case IF_TCPIP
                                Try
                                    ' ASCII gives one byte per character, so str.Length is the
                                    ' byte count. A send failure is swallowed; with pacing on, the
                                    ' missing reply then times out.
                                    sockClient.BeginSend(Encoding.ASCII.GetBytes(str), 0, str.Length, SocketFlags.None, AddressOf SendCallback, sockClient)
                                Catch ex As Exception
                                End Try
                        End Select

                        'ACK OFF中
                        If blnAckOff = True Then
                            ' Pacing comes back on through an ACK_ON command: blnAckOff is cleared
                            ' only when the last measured status lacks STAT_SYS_ALM, so pacing
                            ' stays off while that alarm bit is set. The ACK_ON command itself is
                            ' still sent without a wait.
                            If ssnStat = SendStateNum.ACK_ON Then
                                If (pspPS(intDevAddr).lngStatus And STAT_SYS_ALM) > 0 Then
                                    'ACtrip中はここの処理を抜ける
                                    blnAckOff = True
                                Else
                                    'ACtrip回復後の処理
                                    blnAckOff = False
                                End If
                            End If

                            ' If blnRcvTimeOut is still True here from an earlier timeout, the
                            ' link is treated as lost exactly as after the last retry.
                            If blnRcvTimeOut = True Then
                                respDevice.Set()
                                intAppStat = AppStateNum.APP_OFFLINE

                                respReconnect.Set()
                                Me.BeginInvoke(New frmControlcmbAddrDelegate(AddressOf cmbAddr_Access))

                                blnAckOff = False '復帰後ackoffが残っていてはまずい

                                Exit Sub
                            Else
                                GoTo Line_800
                            End If
                        End If

                        ' The countdown is armed just before the wait; Timer_Tick decrements it
                        ' once per tick and at zero sets blnRcvTimeOut and receiveDone.
                        If ssnStat = SendStateNum.WAIT_ACK_ADDR Then
                            blnRcvTimeOut = False
                            tmManage.lngTmo = TIM_TMO_ADDR
                        Else
                            blnRcvTimeOut = False
                            tmManage.lngTmo = TIM_TMO
                        End If

                        ' receiveDone is a ManualResetEvent, so it is reset before each wait to
                        ' drop the Set left by the previous reply.
                        receiveDone.Reset()
                        receiveDone.WaitOne()

                        ' After the last retry the link is declared lost: respDevice frees
                        ' InitialSequence, respReconnect frees a waiting Reconnect, and
                        ' cmbAddr_Access is posted to the UI thread to unlock the panel.
                        If blnRcvTimeOut = True Then
                            'タイムアウト
                            If intRetry <= 0 Then
                                respDevice.Set()
                                intAppStat = AppStateNum.APP_OFFLINE

                                respReconnect.Set()
                                Me.BeginInvoke(New frmControlcmbAddrDelegate(AddressOf cmbAddr_Access))
                                Exit Sub
                            Else
                                intRetry = intRetry - 1

                                ' For the address command the first retry sends the pacing-on
                                ' command in its place and keeps the address text in SendStr, and
                                ' later retries send the address again: ADDR, PACE ACK, ADDR,
                                ' ADDR, ADDR. A reply to any of them, the pacing command included,
                                ' ends the loop as an answer to the address.
                                If ssnStat = SendStateNum.WAIT_ACK_ADDR Then
                                    If intRetry = 3 Then
                                        SendStr = str
                                        str = "SYST:COMM:SER:PACE ACK" & ControlChars.CrLf
                                    Else
                                        str = SendStr
                                    End If
                                End If

                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                Else
                    Thread.Sleep(10)
                End If
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DataSend", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Posted to the UI thread when DataSend gives up on the link: records the output as off, stops
    ''' the stop-event checks and logging, and offers address selection and firmware update again.
    ''' </summary>
    Private Sub cmbAddr_Access()
        pspPS(intDevAddr).intOutput = OUT_OFF
        blnControl_Ena = True
        seStopEvent.blnStopEvent_Ena = False
        mfLogData.blnMeasFileEna = False
        frmControl.cmbAddr_Enab_True()
        FWUpdata_Enabled_True()
    End Sub
#End Region

    Private Delegate Sub frmControlcmbAddrDelegate() 'Reconnectでのデリゲートに，frmControlへのアクセス手続きを追加

#Region " Initial Sequence "

    ''' <summary>
    ''' Handshake thread, run once per connection while the state is APP_INIT. It selects the
    ''' address and waits on respDevice, then clears alarms, sends the unit command and *IDN?, and
    ''' waits again until DataAnalyze's identity case releases it. It then queues the remaining
    ''' queries, whose replies DataAnalyze stores in pspPS, and moves the state on; OUTP:MODE? comes
    ''' last because its reply case initialises the control panel with everything read before it.
    ''' </summary>
    Private Sub InitialSequence()
        '---初期化シーケンス---
        If intAppStat = AppStateNum.APP_INIT Then
            respDevice.Reset()
            If intAppStat = AppStateNum.APP_OFFLINE Then
                Exit Sub
            End If
            EnqueSend("ADDR " & intDevAddr.ToString, SendStateNum.WAIT_ACK_ADDR)
            respDevice.WaitOne()
            ' blnRcvTimeOut True here means DataSend used up the address retries and set
            ' respDevice itself, with the state already offline; the handshake stops.
            If blnRcvTimeOut = False Then
                EnqueSend("ALM:CLE", SendStateNum.WAIT_ACK)
                EnqueSend("SYST:COMM:SER:UNIT 1", SendStateNum.WAIT_ACK)
                EnqueSend("*IDN?", SendStateNum.REQ_IDN)

                ' respDevice is reset only after *IDN? is queued; with pacing on, the identity
                ' reply cannot come before the two commands ahead of it have been answered.
                respDevice.Reset()
                respDevice.WaitOne()

                EnqueSend("STAT:MEAS:PAR?", SendStateNum.REQ_PARA)
                EnqueSend("VOLT?", SendStateNum.REQ_VOLT)
                EnqueSend("CURR?", SendStateNum.REQ_CURR)
                EnqueSend("VOLT:PROT?", SendStateNum.REQ_OVP)
                EnqueSend("CURR:PROT?", SendStateNum.REQ_OCP)
                EnqueSend("RES?", SendStateNum.REQ_DELTA_R)
                EnqueSend("SYST:FAN?", SendStateNum.SYST_FAN)
                EnqueSend("OUTP?", SendStateNum.REQ_OUT)
                ' SEQ:MODE? goes only to models whose identity contains "-S-"; for others
                ' blnSeqMode keeps its value.
                If pspPS(intDevAddr).strName.Contains("-S-") Then
                    EnqueSend("SEQ:MODE?", SendStateNum.REQ_SEQ_MODE)
                End If
                EnqueSend("OUTP:MODE?", SendStateNum.REQ_MODE)
                ' The state changes before the queued replies arrive, which lets ControlManager
                ' start polling; its polls queue behind the handshake queries.
                intAppStat = AppStateNum.APP_PROGRAM_STOP

            End If

        End If

    End Sub

#End Region

#Region " Reconnect Thread "

    ''' <summary>
    ''' Rebuilds the link on its own thread. With the link up it drains qSend, queues RECONNECT for
    ''' DataSend to end itself on, and waits up to 10 s for respReconnect; with the link already
    ''' offline it goes straight on. It then joins the old threads, closes the port, returns to
    ''' APP_INIT, creates new Thread objects, reopens the link, clears queued commands, the receive
    ''' buffer and pending reply tags, and restarts the threads and timer as InitializeSequence
    ''' does.
    ''' </summary>
    Public Sub Reconnect()

        Dim SendData As SendReq
        SendData = New SendReq

        ' Nothing is done while the first handshake is still running.
        If intAppStat = AppStateNum.APP_INIT Then
            Exit Sub
        End If

        If intAppStat <> AppStateNum.APP_OFFLINE Then
            Do
                ' Loop While qSend.Count treats any non-zero count as True, so every entry is
                ' removed; the body runs once even on an empty queue.
                qSend.TryDequeue(SendData)
            Loop While qSend.Count
            EnqueSend("RECONNECT", SendStateNum.RECONNECT)
            respReconnect.Reset()
            'respReconnect 復帰待機
            If respReconnect.WaitOne(10000) Then
                If intAppStat = AppStateNum.APP_OFFLINE Then
                    Exit Sub
                End If
            Else
                Exit Sub
            End If
        End If

        '通信スレッドの終了を待つ
        thCtrlMan.Join()
        thDataSend.Join()
        thInitSeq.Join()

        Select Case cpConfig.intInterface
            Case IF_RS232C
                Try
                    'COMポートは開いているか？
                    If SerialPort.IsOpen = True Then
                        SerialPort.Close()
                    End If
                Catch ex As Exception
                End Try
            Case IF_TCPIP
                Try
                    sockClient.Close()
                Catch ex As Exception
                End Try
        End Select


        ' ssnStat still reads RECONNECT: ControlManager ignores it during APP_INIT, and DataSend
        ' replaces it with the address command's tag before InitialSequence leaves APP_INIT.
        intAppStat = AppStateNum.APP_INIT

        'スレッドの再生成
        thCtrlMan = New Thread(AddressOf ControlManager)
        thDataSend = New Thread(AddressOf DataSend)
        thInitSeq = New Thread(AddressOf InitialSequence)

        'file IO 要否判定
        If thMeasFile.IsAlive = False Then
            thMeasFile = New Thread(AddressOf MeasFile)
        End If

        '通信ポートを再度開く
        Select Case cpConfig.intInterface
            Case IF_RS232C
                SerialPort_Initialize(cpConfig.strComName, cpConfig.intComRate, cpConfig.intComParity)
            Case IF_TCPIP
                TcpClient_Initialize(cpConfig.strHostIp, cpConfig.intHostPort)
        End Select

        '送信キューと受信バッファのクリア
        Do
            qSend.TryDequeue(SendData)
        Loop While qSend.Count
        sbRcvData.Clear()
        ' A new queue drops tags of unpaced queries whose replies never came, so replies on the
        ' new link are not handled under stale tags.
        qRcvState = New Concurrent.ConcurrentQueue(Of SendStateNum)

        thCtrlMan.Priority = ThreadPriority.AboveNormal
        thCtrlMan.Name = "thCtrlMan"
        thCtrlMan.Start()
        thDataSend.Priority = ThreadPriority.Highest
        thDataSend.Name = "thDataSend"
        thDataSend.Start()
        '初期化Thread Runable
        thInitSeq.Name = "thInitSeq"
        thInitSeq.Start()

        'ファイル書き込み スレッド生成
        If thMeasFile.IsAlive = False Then
            thMeasFile.Name = "thMeasFile"
            thMeasFile.Start()

            ' blnInitDone False makes ControlManager restart file numbering at index 1, count 0,
            ' for the new MeasFile thread.
            mfLogData.blnInitDone = False
        End If

        'タイマー ReStart
        Timer.Enabled = True

        '系管理変数の更新
        tmManage.lngMeas = 0
        pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
        seStopEvent.blnStopEvent_Ena = False
        seStopEvent.blnVoltLower_Ena = False
        seStopEvent.blnVoltUpper_Ena = False
        seStopEvent.blnVoltLower_Act = False
        seStopEvent.swElapsedTime = New Stopwatch

    End Sub

#End Region

#Region " Set Device Address  "

    ''' <summary>
    ''' Changes only which pspPS entry is used; no ADDR command is sent here.
    ''' </summary>
    Public Sub SetDevAddr(ByVal addr As Integer)
        intDevAddr = addr
    End Sub

#End Region

#Region " Set Control Value "

    ''' <summary>
    ''' Records the setpoint, then queues it with the model's decimals: 12.3456 with 2 decimals
    ''' sends "VOLT 12.35". SetCc, SetOvp, SetOcp and SetDeltaR follow the same pattern with their
    ''' own digit fields.
    ''' </summary>
    Public Sub SetCv(ByVal volt As Double)
        pspPS(intDevAddr).dblVolt = volt
        EnqueSend("VOLT " & volt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
    End Sub

    Public Sub SetCc(ByVal curr As Double)
        pspPS(intDevAddr).dblCurr = curr
        EnqueSend("CURR " & curr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
    End Sub

    Public Sub SetOvp(ByVal ovp As Double)
        pspPS(intDevAddr).dblOvp = ovp
        EnqueSend("VOLT:PROT " & ovp.ToString("F" & pspPS(intDevAddr).intOvp_Digit.ToString), SendStateNum.WAIT_ACK)
    End Sub

    Public Sub SetOcp(ByVal ocp As Double)
        pspPS(intDevAddr).dblOcp = ocp
        EnqueSend("CURR:PROT " & ocp.ToString("F" & pspPS(intDevAddr).intOcp_Digit.ToString), SendStateNum.WAIT_ACK)
    End Sub

    ''' <summary>
    ''' With the global option on, one line selects address 0, switches the output and selects this
    ''' unit's address again. intOutput changes at once and Timer_Tick reacts on its next tick;
    ''' switching on also stamps seStopEvent.dtStartTime.
    ''' </summary>
    Public Sub SetOutput(ByVal out As Integer)
        pspPS(intDevAddr).intOutput = out

        If out = OUT_OFF Then
            'Output Off
            If frmControl.blnGlobalOutp = True Then
                EnqueSend("ADDR 0;" & ":OUTP OFF;" & ":ADDR " & intDevAddr.ToString, SendStateNum.WAIT_ACK)
            Else
                EnqueSend("OUTP OFF", SendStateNum.WAIT_ACK)
            End If
        Else
            'Output On
            If frmControl.blnGlobalOutp = True Then
                EnqueSend("ADDR 0;" & ":OUTP ON;" & ":ADDR " & intDevAddr.ToString, SendStateNum.WAIT_ACK)
            Else
                EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
            End If
            seStopEvent.dtStartTime = DateTime.Now

        End If
    End Sub

    Public Sub SetDeltaR(ByVal r As Double)
        pspPS(intDevAddr).dblDeltaR = r
        EnqueSend("RES " & r.ToString("F" & pspPS(intDevAddr).intDeltaR_Digit.ToString), SendStateNum.WAIT_ACK)
    End Sub

    ''' <summary>
    ''' The ACK_ON tag lets DataSend restore pacing once the last status shows no system alarm.
    ''' </summary>
    Public Sub SetAlmCle()
        EnqueSend("ALM:CLE", SendStateNum.WAIT_ACK)
        EnqueSend("SYST:COMM:SER:PACE ACK", SendStateNum.ACK_ON)
    End Sub

#End Region

#Region " Reset Control Value "

    ''' <summary>
    ''' Return the setpoints last recorded in pspPS by the Set methods, a program row or a handshake
    ''' reply.
    ''' </summary>
    Public Function ResetCv() As Double
        Return pspPS(intDevAddr).dblVolt
    End Function

    Public Function ResetCc() As Double
        Return pspPS(intDevAddr).dblCurr
    End Function

    Public Function ResetDr() As Double
        Return pspPS(intDevAddr).dblDeltaR
    End Function

#End Region

#Region " Set Free Command "

    ''' <summary>
    ''' The reply is passed to frmFreeCmd; as for any command, only a query sent with pacing off
    ''' gets its tag queued.
    ''' </summary>
    Public Sub SetFreeCmd(ByVal cmd As String)
        EnqueSend(cmd, SendStateNum.REQ_FREE)
    End Sub

#End Region

#Region " Set Program Data "

    ''' <summary>
    ''' Rows from intIndexEnd on keep whatever an earlier program left, and ProgramRun never reads
    ''' past intIndexEnd - 1. pr must hold at least intIndexEnd rows.
    ''' </summary>
    Public Sub SetProgramParam(ByVal pm As ProgramManage, ByVal pr As ProgramRow())
        Dim i As Integer
        pmPrgManage = pm
        For i = 0 To pm.intIndexEnd - 1
            prPrgData(i) = pr(i)
        Next
    End Sub

#End Region

#Region " Control Stop Event "

    ''' <summary>
    ''' Called every tick. While the master switch is on, each enabled condition that is met ends
    ''' the run: the master switch is cleared, a running program falls to APP_PROGRAM_STOP, the
    ''' output goes off for this unit alone (the global flag is held and restored around SetOutput),
    ''' the panel is unlocked, the reason is logged and logging stops. Each condition's own flag is
    ''' set True again after its check, so it stays armed for the next run.
    ''' </summary>
    Public Sub CheckStopEvent()
        If seStopEvent.blnStopEvent_Ena Then
            '経過時間
            If seStopEvent.blnElapsedTime_Ena Then
                ' lngElapsedTime, in milliseconds, is compared with tspnElapsedTime.
                If seStopEvent.lngElapsedTime <= tspnElapsedTime.TotalMilliseconds Then
                    '停止条件の成立
                    seStopEvent.blnElapsedTime_Ena = False
                    seStopEvent.blnStopEvent_Ena = False

                    '状態遷移（CV、CC値声遷移）
                    If intAppStat = AppStateNum.APP_PROGRAM_RUN Then
                        intAppStat = AppStateNum.APP_PROGRAM_STOP
                    End If

                    'GlobalOutpを解除すると、他の状態遷移に関連する変数が更新できないバグ　Flag保存の後、アクセス後値を戻す処理を追加
                    Dim blnGThold As Boolean = frmControl.blnGlobalOutp
                    frmControl.blnGlobalOutp = False
                    SetOutput(OUT_OFF)
                    frmControl.blnGlobalOutp = blnGThold

                    '制御のCBを有効にする
                    frmControl.Control_Enable_True()
                    '制御のCBの状態を変更
                    frmControl.Get_PrgStop()

                    frmMonitor.AddLog("最大実行時間", Drawing.Color.Black)
                    mfLogData.blnMeasFileEna = False
                End If
                seStopEvent.blnElapsedTime_Ena = True
            End If
            '電圧上限
            If seStopEvent.blnVoltUpper_Ena Then
                If seStopEvent.dblVoltUpper < pspPS(intDevAddr).dblMeasVolt Then
                    '停止条件の成立
                    seStopEvent.blnVoltUpper_Ena = False
                    seStopEvent.blnStopEvent_Ena = False

                    If intAppStat = AppStateNum.APP_PROGRAM_RUN Then
                        intAppStat = AppStateNum.APP_PROGRAM_STOP
                    End If

                    'GlobalOutpを解除すると、他の状態遷移に関連する変数が更新できないバグ　Flag保存の後、アクセス後値を戻す処理を追加
                    Dim blnGThold As Boolean = frmControl.blnGlobalOutp
                    frmControl.blnGlobalOutp = False
                    SetOutput(OUT_OFF)
                    frmControl.blnGlobalOutp = blnGThold

                    '制御のCBを有効にする
                    frmControl.Control_Enable_True()
                    '制御のCBの状態を変更
                    frmControl.Get_PrgStop()
                    blnControl_Ena = False

                    frmMonitor.AddLog("電圧上限", Drawing.Color.Black)
                    mfLogData.blnMeasFileEna = False
                End If
                seStopEvent.blnVoltUpper_Ena = True
            End If
            '電圧下限
            If seStopEvent.blnVoltLower_Ena Then
                If Not seStopEvent.blnVoltLower_Act Then ' VoltLower_ActはFalseでTrue化の必要がある
                    ' Two steps keep a run that starts at 0 from stopping at once: with a lower
                    ' limit of 5, readings of 0 then 6 arm the check and a later 4.9 triggers it.
                    If seStopEvent.dblVoltLower < pspPS(intDevAddr).dblMeasVolt Then
                        seStopEvent.blnVoltLower_Act = True
                    End If
                Else
                    If pspPS(intDevAddr).dblMeasVolt < seStopEvent.dblVoltLower Then
                        '停止条件の成立
                        seStopEvent.blnVoltLower_Act = False
                        seStopEvent.blnVoltLower_Ena = False
                        seStopEvent.blnStopEvent_Ena = False

                        If intAppStat = AppStateNum.APP_PROGRAM_RUN Then
                            intAppStat = AppStateNum.APP_PROGRAM_STOP
                        End If

                        'GlobalOutpを解除すると、他の状態遷移に関連する変数が更新できないバグ　Flag保存の後、アクセス後値を戻す処理を追加
                        Dim blnGThold As Boolean = frmControl.blnGlobalOutp
                        frmControl.blnGlobalOutp = False
                        SetOutput(OUT_OFF)
                        frmControl.blnGlobalOutp = blnGThold

                        '制御のCBを有効にする
                        frmControl.Control_Enable_True()
                        '制御のCBの状態を変更
                        frmControl.Get_PrgStop()

                        frmMonitor.AddLog("電圧下限", Drawing.Color.Black)
                        mfLogData.blnMeasFileEna = False
                    End If
                End If
                seStopEvent.blnVoltLower_Ena = True
            End If
            '電流上限
            If seStopEvent.blnCurrUpper_Ena Then
                If seStopEvent.dblCurrUpper < pspPS(intDevAddr).dblMeasCurr Then
                    '停止条件の成立
                    seStopEvent.blnCurrUpper_Ena = False
                    seStopEvent.blnStopEvent_Ena = False

                    If intAppStat = AppStateNum.APP_PROGRAM_RUN Then
                        intAppStat = AppStateNum.APP_PROGRAM_STOP
                    End If

                    'GlobalOutpを解除すると、他の状態遷移に関連する変数が更新できないバグ　Flag保存の後、アクセス後値を戻す処理を追加
                    Dim blnGThold As Boolean = frmControl.blnGlobalOutp
                    frmControl.blnGlobalOutp = False
                    SetOutput(OUT_OFF)
                    frmControl.blnGlobalOutp = blnGThold

                    '制御のCBを有効にする
                    frmControl.Control_Enable_True()
                    '制御のCBの状態を変更
                    frmControl.Get_PrgStop()

                    frmMonitor.AddLog("電流上限", Drawing.Color.Black)
                    mfLogData.blnMeasFileEna = False
                End If
                seStopEvent.blnCurrUpper_Ena = True
            End If
        End If
    End Sub

#End Region

#Region " Program Control "

    ''' <summary>
    ''' Leaves a request that ControlManager carries out. Resuming from pause adds the paused ticks
    ''' to lngPauseElapsedTime and moves the row deadline lngpreDateTime later by the same amount: a
    ''' 3 s pause shifts it by 30,000,000 ticks, so the row keeps its remaining time.
    ''' </summary>
    Public Sub ProgramStart()

        Select Case intAppStat
            Case AppStateNum.APP_INIT
                'Do Nothing
            Case AppStateNum.APP_PROGRAM_STOP
                pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_START
            Case AppStateNum.APP_PROGRAM_RUN
                'Do Nothing
            Case AppStateNum.APP_PROGRAM_PAUSE
                pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_START

                lngPauseElapsedTime += (System.DateTime.Now.Ticks - lngPauseDateTime)
                lngpreDateTime += (System.DateTime.Now.Ticks - lngPauseDateTime)
                lngPauseDateTime = 0
            Case AppStateNum.APP_ALARM
                'Do Nothing
        End Select
    End Sub

    ''' <summary>
    ''' A pause time still pending is added to lngPauseElapsedTime before lngPauseDateTime returns
    ''' to 0, the value that means not paused.
    ''' </summary>
    Public Sub ProgramStop()
        Select Case intAppStat
            Case AppStateNum.APP_INIT
                'Do Nothing
            Case AppStateNum.APP_PROGRAM_STOP
                'Do Nothing
            Case AppStateNum.APP_PROGRAM_RUN
                pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_STOP

                If lngPauseDateTime <> 0 Then
                    lngPauseElapsedTime += (System.DateTime.Now.Ticks - lngPauseDateTime)
                    lngPauseDateTime = 0 '『スタート』後に『停止』ボタン押下時
                End If
            Case AppStateNum.APP_PROGRAM_PAUSE
                pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_STOP
                If lngPauseDateTime <> 0 Then
                    lngPauseElapsedTime += (System.DateTime.Now.Ticks - lngPauseDateTime)
                    lngPauseDateTime = 0 '『一時停止』後に『停止』ボタン押下時
                End If
            Case AppStateNum.APP_ALARM
                'Do Nothing
        End Select
    End Sub

    ''' <summary>
    ''' lngPauseDateTime records the pause moment in ticks for ProgramStart and ProgramStop to
    ''' measure the pause.
    ''' </summary>
    Public Sub ProgramPause()
        Select Case intAppStat
            Case AppStateNum.APP_INIT
                'Do Nothing
            Case AppStateNum.APP_PROGRAM_STOP
                'Do Nothing
            Case AppStateNum.APP_PROGRAM_RUN
                pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_PAUSE
                lngPauseDateTime = System.DateTime.Now.Ticks
            Case AppStateNum.APP_PROGRAM_PAUSE
                'Do Nothing
            Case AppStateNum.APP_ALARM
                'Do Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Applies one program row by queuing commands; pspPS holds the new setpoints before any reply.
    ''' PRG_OFF switches off before writing setpoints, and PRG_STEP writes the controlled quantity
    ''' first (voltage in CV, current in CC) then switches on, sending OUTP:MODE 0 or 1 only on
    ''' units with slew support. PRG_SWEEP ramps in the unit's slew mode when supported, otherwise
    ''' holds the present value and leaves the ramp to ProgramControlSweep.
    ''' </summary>
    Public Sub ProgramControl(ByVal row As ProgramRow)
        Select Case row.intCtrl
            Case PRG_OFF
                pspPS(intDevAddr).dblVolt = row.dblVolt
                pspPS(intDevAddr).dblCurr = row.dblCurr
                pspPS(intDevAddr).intOutput = OUT_OFF
                EnqueSend("OUTP OFF", SendStateNum.WAIT_ACK)
                EnqueSend("VOLT " & row.dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                EnqueSend("CURR " & row.dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
            Case PRG_STEP
                pspPS(intDevAddr).dblVolt = row.dblVolt
                pspPS(intDevAddr).dblCurr = row.dblCurr
                pspPS(intDevAddr).intOutput = OUT_ON

                If pmPrgManage.intMode = MODE_CV Then
                    If pspPS(intDevAddr).blnSlew_Ena Then
                        EnqueSend("OUTP:MODE 0", SendStateNum.WAIT_ACK)
                    End If
                    EnqueSend("VOLT " & row.dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                    EnqueSend("CURR " & row.dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                    EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
                Else
                    If pspPS(intDevAddr).blnSlew_Ena Then
                        EnqueSend("OUTP:MODE 1", SendStateNum.WAIT_ACK)
                    End If
                    EnqueSend("CURR " & row.dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                    EnqueSend("VOLT " & row.dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                    EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
                End If
            Case PRG_SWEEP
                If pspPS(intDevAddr).blnSlew_Ena Then
                    If pmPrgManage.intMode = MODE_CV Then
                        ' Slew is the change over the row time, clamped to the unit's range: 0 to
                        ' 10 over 5 s gives 2 per second, and a time of 0 gives 0, raised to
                        ' dblVoltSlew_min. Rise and fall are both set, so the sign of the change
                        ' does not matter.
                        If 0 = row.dblTime Then ' Slew計算 
                            pmPrgManage.dblSlew = 0
                        Else
                            pmPrgManage.dblSlew = Math.Abs((pspPS(intDevAddr).dblVolt - row.dblVolt) / row.dblTime)
                        End If

                        If pspPS(intDevAddr).dblVoltSlew_MAX < pmPrgManage.dblSlew Then
                            pmPrgManage.dblSlew = pspPS(intDevAddr).dblVoltSlew_MAX
                        End If
                        If pmPrgManage.dblSlew < pspPS(intDevAddr).dblVoltSlew_min Then
                            pmPrgManage.dblSlew = pspPS(intDevAddr).dblVoltSlew_min
                        End If
                        EnqueSend("OUTP:MODE 2", SendStateNum.WAIT_ACK)
                        EnqueSend("VOLT:SLEW:RIS " & pmPrgManage.dblSlew.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("VOLT:SLEW:FALL " & pmPrgManage.dblSlew.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("VOLT " & row.dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("CURR " & row.dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
                        pspPS(intDevAddr).dblVolt = row.dblVolt
                        pspPS(intDevAddr).dblCurr = row.dblCurr
                        pspPS(intDevAddr).intOutput = OUT_ON
                    Else
                        If 0 = row.dblTime Then ' Slew計算 
                            pmPrgManage.dblSlew = 0
                        Else
                            pmPrgManage.dblSlew = Math.Abs((pspPS(intDevAddr).dblCurr - row.dblCurr) / row.dblTime)
                        End If

                        If pspPS(intDevAddr).dblCurrSlew_MAX < pmPrgManage.dblSlew Then
                            pmPrgManage.dblSlew = pspPS(intDevAddr).dblCurrSlew_MAX
                        End If
                        If pmPrgManage.dblSlew < pspPS(intDevAddr).dblCurrSlew_min Then
                            pmPrgManage.dblSlew = pspPS(intDevAddr).dblCurrSlew_min
                        End If
                        EnqueSend("OUTP:MODE 3", SendStateNum.WAIT_ACK)
                        EnqueSend("CURR:SLEW:RIS " & pmPrgManage.dblSlew.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("CURR:SLEW:FALL " & pmPrgManage.dblSlew.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("CURR " & row.dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("VOLT " & row.dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
                        pspPS(intDevAddr).dblVolt = row.dblVolt
                        pspPS(intDevAddr).dblCurr = row.dblCurr
                        pspPS(intDevAddr).intOutput = OUT_ON
                    End If
                Else
                    ' Without slew support the swept setpoint is not changed here: the present
                    ' value is resent, and ProgramRun then calls ProgramControlSweep about every
                    ' 100 ms. dblSlew here is per millisecond and keeps the sign of the change.
                    If pmPrgManage.intMode = MODE_CV Then
                        If 0 = row.dblTime * 1000 Then '単位ms
                            pmPrgManage.dblSlew = 0
                        Else
                            pmPrgManage.dblSlew = (row.dblVolt - pspPS(intDevAddr).dblVolt) / (row.dblTime * 1000) '単位ms ⊿電圧 / ⊿時間
                        End If
                        pspPS(intDevAddr).dblCurr = row.dblCurr
                        pspPS(intDevAddr).intOutput = OUT_ON
                        EnqueSend("OUTP:MODE 0", SendStateNum.WAIT_ACK)
                        EnqueSend("VOLT " & pspPS(intDevAddr).dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("CURR " & row.dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
                    Else
                        If 0 = row.dblTime * 1000 Then
                            pmPrgManage.dblSlew = 0
                        Else
                            pmPrgManage.dblSlew = (row.dblCurr - pspPS(intDevAddr).dblCurr) / (row.dblTime * 1000)
                        End If
                        pspPS(intDevAddr).dblVolt = row.dblVolt
                        pspPS(intDevAddr).intOutput = OUT_ON
                        EnqueSend("OUTP:MODE 1", SendStateNum.WAIT_ACK)
                        EnqueSend("CURR " & pspPS(intDevAddr).dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("VOLT " & row.dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("OUTP ON", SendStateNum.WAIT_ACK)
                    End If
                End If
        End Select
    End Sub

    ''' <summary>
    ''' One software ramp step toward the row target. r, the time left in 100 ms units, is (dblTime
    ''' × 1000 − elapsed ms) / 100, and the step is (target − setpoint) / r: 0 to 10 over 5 s at 100
    ''' ms elapsed gives r = 49 and a step of about 0.204. Once r is 0 or less the target is set
    ''' directly; a rising step is clamped at the target, a falling one only at 0.
    ''' </summary>
    Private Sub ProgramControlSweep(ByVal row As ProgramRow) 'PRG_SWEEP
        Dim dblSlewFine As Double

        If pmPrgManage.intMode = MODE_CV Then
            If (row.dblTime * 1000 - swProgram.ElapsedMilliseconds) / 100 = 0 Or (row.dblTime * 1000 - swProgram.ElapsedMilliseconds) / 100 <= 0 Then
                pspPS(intDevAddr).dblVolt = row.dblVolt
            Else
                dblSlewFine = (row.dblVolt - pspPS(intDevAddr).dblVolt) / ((row.dblTime * 1000 - swProgram.ElapsedMilliseconds) / 100)

                If pspPS(intDevAddr).dblVolt <= row.dblVolt Then
                    pspPS(intDevAddr).dblVolt += dblSlewFine
                    If row.dblVolt < pspPS(intDevAddr).dblVolt Then
                        pspPS(intDevAddr).dblVolt = row.dblVolt
                    End If
                Else
                    pspPS(intDevAddr).dblVolt += dblSlewFine
                    If pspPS(intDevAddr).dblVolt < 0 Then
                        pspPS(intDevAddr).dblVolt = 0
                    End If
                End If
            End If

            EnqueSend("VOLT " & pspPS(intDevAddr).dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
        Else
            If (row.dblTime * 1000 - swProgram.ElapsedMilliseconds) / 100 = 0 Or (row.dblTime * 1000 - swProgram.ElapsedMilliseconds) / 100 <= 0 Then
                pspPS(intDevAddr).dblCurr = row.dblCurr
            Else
                dblSlewFine = (row.dblCurr - pspPS(intDevAddr).dblCurr) / ((row.dblTime * 1000 - swProgram.ElapsedMilliseconds) / 100)

                If pspPS(intDevAddr).dblCurr <= row.dblCurr Then
                    pspPS(intDevAddr).dblCurr += dblSlewFine
                    If row.dblCurr < pspPS(intDevAddr).dblCurr Then
                        pspPS(intDevAddr).dblCurr = row.dblCurr
                    End If
                Else
                    pspPS(intDevAddr).dblCurr += dblSlewFine
                    If pspPS(intDevAddr).dblCurr < 0 Then
                        pspPS(intDevAddr).dblCurr = 0
                    End If
                End If
            End If

            EnqueSend("CURR " & pspPS(intDevAddr).dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
        End If
    End Sub
    ''' <summary>
    ''' Stops the row clock; during a hardware sweep the setpoint is set to the measured value so
    ''' the ramp halts where the output is.
    ''' </summary>
    Private Sub ProgramRunToPause()
        swProgram.Stop()
        If prPrgData(pmPrgManage.intIndex).intCtrl = PRG_SWEEP Then
            If pspPS(intDevAddr).blnSlew_Ena Then
                If pmPrgManage.intMode = MODE_CV Then
                    EnqueSend("VOLT " & pspPS(intDevAddr).dblMeasVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                    pspPS(intDevAddr).dblVolt = pspPS(intDevAddr).dblMeasVolt
                Else
                    EnqueSend("CURR " & pspPS(intDevAddr).dblMeasCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                    pspPS(intDevAddr).dblCurr = pspPS(intDevAddr).dblMeasCurr
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the row clock; a hardware sweep returns to plain CV or CC mode holding the measured
    ''' value.
    ''' </summary>
    Private Sub ProgramRunToStop()
        swProgram.Reset()
        If prPrgData(pmPrgManage.intIndex).intCtrl = PRG_SWEEP Then
            If pspPS(intDevAddr).blnSlew_Ena Then
                If pmPrgManage.intMode = MODE_CV Then
                    EnqueSend("OUTP:MODE 0", SendStateNum.WAIT_ACK)
                    EnqueSend("VOLT " & pspPS(intDevAddr).dblMeasVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                    pspPS(intDevAddr).dblVolt = pspPS(intDevAddr).dblMeasVolt
                Else
                    EnqueSend("OUTP:MODE 1", SendStateNum.WAIT_ACK)
                    EnqueSend("CURR " & pspPS(intDevAddr).dblMeasCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                    pspPS(intDevAddr).dblCurr = pspPS(intDevAddr).dblMeasCurr
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Starts a run at row 0, pass 1. lngpreDateTime is the tick count at which the current row
    ''' ends, with dblTime seconds turned into ticks by × 10^7 (2.5 s adds 25,000,000); the row used
    ''' is prPrgData(intIndex) as it stands before intIndex is reset below. When tspnElapsedTime is
    ''' zero, the log's dtStartDate is also set to now.
    ''' </summary>
    Private Sub ProgramRunOnce()
        If tspnElapsedTime = Nothing Then '開始
            mfLogData.dtStartDate = System.DateTime.Now
            lngpreDateTime = mfLogData.dtStartDate.Ticks + CLng(prPrgData(pmPrgManage.intIndex).dblTime * 10 ^ 7)

        Else
            lngpreDateTime = System.DateTime.Now.Ticks + CLng(prPrgData(pmPrgManage.intIndex).dblTime * (10 ^ 7))
        End If

        '経過時間・総ループ回数・電圧電流値再設定
        pmPrgManage.intIndex = 0
        pmPrgManage.lngLoop = 1
        swProgram.Reset()
        swProgram.Start() '開始なら経過時間を実行
        pmPrgManage.lngLap = swProgram.ElapsedMilliseconds
        ProgramControl(prPrgData(pmPrgManage.intIndex))
    End Sub

    ''' <summary>
    ''' Called on each ControlManager pass while running. When the row deadline passes it advances,
    ''' wrapping to row 0 and counting a pass after row intIndexEnd - 1, and applies the new row;
    ''' the next deadline is added to the old one rather than to now, so lateness does not build up.
    ''' With intIndexEnd 3 and lngLoopEnd 2, rows run 0,1,2,0,1,2 and the run ends when row 2's
    ''' deadline passes in pass 2.
    ''' </summary>
    Private Sub ProgramRun()
        If lngpreDateTime <= DateTime.Now.Ticks Then
            If pmPrgManage.intIndex = pmPrgManage.intIndexEnd - 1 Then
                If 0 < pmPrgManage.lngLoopEnd Then
                    If pmPrgManage.lngLoop = pmPrgManage.lngLoopEnd Then
                        'プログラム終了
                        intAppStat = AppStateNum.APP_PROGRAM_STOP
                        pspPS(intDevAddr).dblVolt = prPrgData(pmPrgManage.intIndex).dblVolt
                        pspPS(intDevAddr).dblCurr = prPrgData(pmPrgManage.intIndex).dblCurr
                        EnqueSend("VOLT " & pspPS(intDevAddr).dblVolt.ToString("F" & pspPS(intDevAddr).intVolt_Digit.ToString), SendStateNum.WAIT_ACK)
                        EnqueSend("CURR " & pspPS(intDevAddr).dblCurr.ToString("F" & pspPS(intDevAddr).intCurr_Digit.ToString), SendStateNum.WAIT_ACK)
                        blnControl_Ena = False
                        Me.BeginInvoke(New ProgramEndDelegate(AddressOf ProgramEndTofrmControl))
                        Exit Sub
                    Else
                        pmPrgManage.lngLoop += 1
                    End If
                Else
                    ' With lngLoopEnd 0 the pass counter only stops growing at Long.MaxValue.
                    If pmPrgManage.lngLoop < &H7FFFFFFFFFFFFFFF Then
                        pmPrgManage.lngLoop += 1
                    End If
                End If
                pmPrgManage.intIndex = 0
            Else
                ' pspPS takes the setpoints of the row being left before intIndex advances.
                pspPS(intDevAddr).dblVolt = prPrgData(pmPrgManage.intIndex).dblVolt
                pspPS(intDevAddr).dblCurr = prPrgData(pmPrgManage.intIndex).dblCurr
                pmPrgManage.intIndex += 1
            End If
            lngpreDateTime += CLng(prPrgData(pmPrgManage.intIndex).dblTime * (10 ^ 7))

            swProgram.Reset()
            swProgram.Start()
            pmPrgManage.lngLap = swProgram.ElapsedMilliseconds
            ProgramControl(prPrgData(pmPrgManage.intIndex))
        Else
            ' Between deadlines, a software sweep gets one step once more than 95 ms have passed
            ' since the last.
            If pspPS(intDevAddr).blnSlew_Ena = False And prPrgData(pmPrgManage.intIndex).intCtrl = PRG_SWEEP Then
                If swProgram.ElapsedMilliseconds - pmPrgManage.lngLap > 95 Then
                    ProgramControlSweep(prPrgData(pmPrgManage.intIndex))
                    pmPrgManage.lngLap = swProgram.ElapsedMilliseconds
                End If
            End If
        End If
    End Sub

    Private Delegate Sub ProgramEndDelegate()

    Private Sub ProgramEndTofrmControl()
        frmControl.Control_Enable_True()
        If blnProgOutp = True Then '「プログラム実行完了時OUT OFF」において、プログラム作成中に変わる為、常時CheckBox1（「プログラム実行完了時OUT OFF」）を監視しない
            SetOutput(OUT_OFF)
        End If
        frmControl.Get_PrgStop()

    End Sub

    Public Sub chkProgStop_CheckedChanged(ByVal bln As Boolean)
        blnProgOutp = bln
    End Sub

    Private Sub ProgramPauseToRun()
        swProgram.Start()
    End Sub

    ''' <summary>
    ''' The setpoint was already frozen when pausing, so only the mode returns to CV or CC.
    ''' </summary>
    Private Sub ProgramPauseToStop()
        swProgram.Reset()
        If prPrgData(pmPrgManage.intIndex).intCtrl = PRG_SWEEP Then
            If pspPS(intDevAddr).blnSlew_Ena Then
                If pmPrgManage.intMode = MODE_CV Then
                    EnqueSend("OUTP:MODE 0", SendStateNum.WAIT_ACK)
                Else
                    EnqueSend("OUTP:MODE 1", SendStateNum.WAIT_ACK)
                End If
            End If
        End If
    End Sub

#End Region

#Region " Timer Controled "

    ''' <summary>
    ''' Periodic housekeeping: counts down the reply timeout, checks stop events, turns output
    ''' changes into panel locking, stop-event arming and logging, keeps the program-edit controls
    ''' in step with the run state, and refreshes the debug window. The tick's own duration is kept
    ''' for TimerTickTime.
    ''' </summary>
    Private Sub Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Timer.Tick
        swMainTimer.Reset()
        swMainTimer.Start()

        'タイムアウトの管理
        If 0 < tmManage.lngTmo Then
            tmManage.lngTmo -= 1
            If tmManage.lngTmo <= 0 Then
                blnRcvTimeOut = True
                receiveDone.Set()
            End If
        End If

        CheckStopEvent() '経過時間を常時コール

        '出力状態の変化を監視
        If pspPS(intDevAddr).intOutput = OUT_ON Then
            frmControl.Get_OutOn()
            If pspPS(intDevAddr).intOutputOld <> pspPS(intDevAddr).intOutput Then
                pspPS(intDevAddr).intOutputOld = OUT_ON
                mfLogData.blnMeasFileEna = True
                ' A manual output-on (no lock yet) restarts the elapsed-time stopwatch and arms
                ' the stop events and the two-step lower-voltage check.
                If blnControl_Ena = False Then
                    seStopEvent.swElapsedTime.Reset()
                    seStopEvent.swElapsedTime.Start()
                    seStopEvent.blnStopEvent_Ena = True
                    seStopEvent.blnVoltLower_Act = False
                    '制御のCBを無効にする
                    frmControl.Control_Enable_False()
                End If
                'seq中のon
                If intAppStat = AppStateNum.APP_PROGRAM_RUN Then
                    '制御のCBを無効にする
                    If blnControl_Ena = False Then

                        frmControl.Control_Enable_False()
                        blnControl_Ena = True

                        'ProgList、DataGrid禁止
                        ProgCont_Enable_False()
                    End If
                End If
            End If
        Else
            frmControl.Get_OutOff()
            If pspPS(intDevAddr).intOutputOld <> pspPS(intDevAddr).intOutput Then
                pspPS(intDevAddr).intOutputOld = OUT_OFF

                ' The two halves differ only in blnControl_Ena being True or False, so this holds
                ' whenever the state is APP_PROGRAM_STOP.
                If intAppStat = AppStateNum.APP_PROGRAM_STOP And blnControl_Ena = True OrElse intAppStat = AppStateNum.APP_PROGRAM_STOP And blnControl_Ena = False Then
                    'リセット
                    frmControl.Control_Enable_True()
                    blnControl_Ena = False
                    seStopEvent.swElapsedTime.Stop()
                    seStopEvent.blnStopEvent_Ena = False
                    seStopEvent.blnVoltLower_Act = False
                    frmControl.Get_OutOff()
                    frmControl.Get_PrgStop()
                    mfLogData.blnMeasFileEna = False
                End If
            End If
        End If

        '状態遷移（CV、CC値声遷移）
        If intAppStat = AppStateNum.APP_PROGRAM_RUN AndAlso Not blnControl_Ena Then
            ' A program whose first row is PRG_OFF never turns the output on, so the stop events
            ' are armed here, restarting the stopwatch when the output is off.
            If frmControl.prCtrl(0).intCtrl = PRG_OFF Then
                If pspPS(intDevAddr).intOutputOld = OUT_OFF Then
                    seStopEvent.swElapsedTime.Reset()
                    seStopEvent.swElapsedTime.Start()
                End If
                seStopEvent.blnStopEvent_Ena = True
                seStopEvent.blnVoltLower_Act = False
                '制御のCBを無効にする
                frmControl.Control_Enable_False()
                'Progのtextbox disable button
                blnControl_Ena = True

            End If
            'OUTP ON
            If seStopEvent.blnStopEvent_Ena = True Then
                '制御のCBを無効にする
                frmControl.Control_Enable_False()
                'Progのtextbox disable button
                blnControl_Ena = True
            End If
            'Progのtextbox disable button
            ProgCont_Enable_False()
        End If

        'Progのtextbox Enable button
        If blnControl_Ena AndAlso intAppStat = AppStateNum.APP_PROGRAM_STOP Then 'Trueのうちは
            ' After a run stops with the output still on, the program controls are unlocked.
            If seStopEvent.blnStopEvent_Ena = True Then
                If pspPS(intDevAddr).intOutputOld = OUT_ON Then
                    ProgCont_Enable_True()
                    blnControl_Ena = False
                End If
            End If
        End If

        '状態遷移
        If seStopEvent.blnStopEvent_Ena = True AndAlso intAppStat = AppStateNum.APP_PROGRAM_STOP Then
            ' A stopped state with the output off disarms the stop events, stops the stopwatch and
            ' logging, and unlocks the panel.
            If pspPS(intDevAddr).intOutputOld = OUT_OFF Then
                '制御のCBを有効にする
                frmControl.Control_Enable_True()

                seStopEvent.swElapsedTime.Stop()
                seStopEvent.blnStopEvent_Ena = False
                seStopEvent.blnVoltLower_Act = False
                mfLogData.blnMeasFileEna = False
                If blnControl_Ena = True Then
                    blnControl_Ena = False
                End If

            End If
        End If

        ' lngDebug counts from 0 to 51, so the debug window refreshes on every 52nd tick.
        If 50 < tmManage.lngDebug Then 'ディバック時に出力時間をかせぐ為
            tmManage.lngDebug = 0
            frmDebug.RenewalTextBox()
        Else
            tmManage.lngDebug += 1
        End If

        ' Duration of this tick, read back by TimerTickTime.
        sbMainTimer.Clear()
        sbMainTimer.Append(swMainTimer.ElapsedMilliseconds.ToString)
    End Sub

#End Region

#Region " Control Manager  "

    ''' <summary>
    ''' Control thread looping every 10 ms. It applies pcProgramCtrl requests to intAppStat with the
    ''' matching transition method and the pacing change (off when a run starts, back on when it
    ''' stops), runs ProgramRun while running, queues one measurement query about every 50 ms, and
    ''' hands a log sample to MeasFile every intSampSec seconds. It ends on APP_OFFLINE, or on
    ''' ssnStat = RECONNECT outside APP_INIT.
    ''' </summary>
    Private Sub ControlManager()
        Dim intSeqWaitTime As Integer
        Dim swSendGap As Stopwatch
        Try
            swSendGap = Stopwatch.StartNew
            Do
                '終了チェック
                If intAppStat = AppStateNum.APP_OFFLINE Then
                    Exit Sub
                Else
                    '通信が切断している状態と判断
                    If intAppStat <> AppStateNum.APP_INIT Then
                        If ssnStat = SendStateNum.RECONNECT Then
                            Exit Sub
                        End If
                    End If
                End If

                Select Case intAppStat

                    Case AppStateNum.APP_INIT
                        'Do Nothing

                    Case AppStateNum.APP_ALARM
                        'Do Nothing

                    Case AppStateNum.APP_PROGRAM_STOP

                        ' Starting a run switches pacing off, so DataSend sends row commands
                        ' without waiting for replies.
                        If pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_START Then
                            intAppStat = AppStateNum.APP_PROGRAM_RUN
                            EnqueSend("SYST:COMM:SER:PACE OFF", SendStateNum.ACK_OFF)
                        ElseIf blnAckOff = True Then
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                            intAppStat = AppStateNum.APP_PROGRAM_STOP
                            ProgramRunToStop()
                            EnqueSend("SYST:COMM:SER:PACE ACK", SendStateNum.ACK_ON)
                        Else
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                        End If

                    Case AppStateNum.APP_PROGRAM_RUN

                        If pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_PAUSE Then
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                            intAppStat = AppStateNum.APP_PROGRAM_PAUSE
                            ProgramRunToPause()
                        End If

                        If pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_STOP Then
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                            intAppStat = AppStateNum.APP_PROGRAM_STOP
                            ProgramRunToStop()
                            EnqueSend("SYST:COMM:SER:PACE ACK", SendStateNum.ACK_ON)
                        End If

                        ' This comes after the pause and stop checks of the same pass, so on a
                        ' pass that pauses or stops, pcProgramCtrl is already CTRL_NONE here and
                        ' ProgramRun runs once more.
                        If pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_START Then
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                            ProgramRunOnce()
                        Else
                            ProgramRun()
                        End If
                    Case AppStateNum.APP_PROGRAM_PAUSE
                        If pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_START Then
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                            intAppStat = AppStateNum.APP_PROGRAM_RUN
                            ProgramPauseToRun()
                        End If

                        If pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_STOP Then
                            pmPrgManage.pcProgramCtrl = ProgramCtrlNum.CTRL_NONE
                            intAppStat = AppStateNum.APP_PROGRAM_STOP
                            ProgramPauseToStop()
                            EnqueSend("SYST:COMM:SER:PACE ACK", SendStateNum.ACK_ON)
                        End If
                End Select
                '状態がInitのときは読み込みしない
                If intAppStat <> AppStateNum.APP_INIT Then
                    ' Polls are spaced about 50 ms apart with drift correction: the threshold is
                    ' 50 − intSeqWaitTime − 1 ms, and intSeqWaitTime becomes how late the last
                    ' poll was. A poll at 53 ms sets it to 3, so the next fires from 46 ms; the
                    ' first threshold is 49.
                    If 50 - intSeqWaitTime - 1 <= CInt(swSendGap.ElapsedMilliseconds) Then '他の値取得抑止、通信安定の為、通信速度優先
                        intSeqWaitTime = CInt(swSendGap.ElapsedMilliseconds) - 50
                        swSendGap.Reset()
                        swSendGap.Start()
                        ' Rotation: voltage, current, status, then SEQ:STAT? when blnSeqMode is
                        ' set or the empty REQ_MEAS_POW slot otherwise, and back to voltage, so a
                        ' round is four slots.
                        Select Case ssnMeas
                            Case SendStateNum.REQ_MEAS_VOLT
                                EnqueSend("MEAS:VOLT?", SendStateNum.REQ_MEAS_VOLT)
                                ssnMeas = SendStateNum.REQ_MEAS_CURR
                                Exit Select

                            Case SendStateNum.REQ_MEAS_CURR
                                EnqueSend("MEAS:CURR?", SendStateNum.REQ_MEAS_CURR)
                                ssnMeas = SendStateNum.REQ_MEAS_STAT
                                Exit Select

                            Case SendStateNum.REQ_MEAS_POW
                                ssnMeas = SendStateNum.REQ_MEAS_VOLT
                                Exit Select

                            Case SendStateNum.REQ_MEAS_STAT
                                EnqueSend("STAT:MEAS:COND?", SendStateNum.REQ_MEAS_STAT)
                                If blnSeqMode = True Then
                                    ssnMeas = SendStateNum.REQ_SEQ_STAT
                                Else
                                    ssnMeas = SendStateNum.REQ_MEAS_POW
                                End If
                                Exit Select

                            Case SendStateNum.REQ_SEQ_STAT
                                EnqueSend("SEQ:STAT?", SendStateNum.REQ_SEQ_STAT)
                                ssnMeas = SendStateNum.REQ_MEAS_VOLT

                        End Select
                    End If

                End If

                ' Logging runs while both the runtime switch and the FileSave setting are on; the
                ' first pass of a logging period restarts numbering at index 1 with count 0.
                If mfLogData.blnMeasFileEna = True AndAlso cpConfig.blnFileSave = True Then
                    If mfLogData.blnInitDone = False Then
                        mfLogData.blnInitDone = True
                        mfLogData.intFileIndex = 1
                        mfLogData.lngCount = 0
                    End If

                    ' lngsaveDateTime is the tick count of the next sample and advances by
                    ' intSampSec × 10^7 from its previous value, not from now: with intSampSec 2
                    ' each sample is due 20,000,000 ticks after the last due time.
                    If lngsaveDateTime <= DateTime.Now.Ticks Then
                        mfLogData.dtSamplingDate = DateTime.Now
                        lngsaveDateTime += 10000000L * cpConfig.intSampSec

                        mfLogData.dblMeasVolt = pspPS(intDevAddr).dblMeasVolt
                        mfLogData.dblMeasCurr = pspPS(intDevAddr).dblMeasCurr
                        mfLogData.dblMeasPow = pspPS(intDevAddr).dblMeasPow
                        mfLogData.lngStatus = pspPS(intDevAddr).lngStatus

                        fileReady.Set()
                    End If
                Else
                    ' While not logging, the first sample is kept due 1,000,000 ticks (0.1 s)
                    ' ahead, so logging starts about 0.1 s after it is enabled, and a pending
                    ' fileReady is cleared.
                    lngsaveDateTime = DateTime.Now.Ticks + 1000000
                    mfLogData.blnInitDone = False '値：False
                    fileReady.Reset()
                End If

                Thread.Sleep(10)
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CtrlMan", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
#End Region

#Region " Form Instance "

    Private Sub tsmiAbout_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiAbout.Click
        frmAbout.StartPosition = FormStartPosition.CenterScreen
        frmAbout.MdiParent = Me
        frmAbout.Show()
    End Sub

    Private Sub tsmiConfig_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiConfig.Click
        frmConfig.StartPosition = FormStartPosition.CenterScreen
        frmConfig.Show()
    End Sub

    ''' <summary>
    ''' blnFOption_Ena and intFunction_Addr are set before frmFunction shows, for it to read.
    ''' </summary>
    Private Sub tsmiFunction_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiFunction.Click
        If pspPS(intDevAddr).blnDeltaR_Ena = True Then
            blnFOption_Ena = True
        Else
            blnFOption_Ena = False
        End If
        intFunction_Addr = intDevAddr
        frmFunction.StartPosition = FormStartPosition.CenterScreen
        frmFunction.Show()

    End Sub

#Region " Temp Program "

    ''' <summary>
    ''' Loads a fixed four-row program with slew support off, so sweeps run in software. intIndexEnd
    ''' is 3, so rows 0 to 2 run and row 3 is never reached, and lngLoopEnd 0 repeats without end.
    ''' </summary>
    Public Sub SetTempProgram()

        pspPS(intDevAddr).blnSlew_Ena = False

        pspPS(intDevAddr).dblVolt = 0
        pspPS(intDevAddr).dblCurr = 42
        pspPS(intDevAddr).dblVoltSlew_MAX = 160
        pspPS(intDevAddr).dblVoltSlew_min = 0
        pspPS(intDevAddr).dblCurrSlew_MAX = 80
        pspPS(intDevAddr).dblCurrSlew_min = 0

        prPrgData(0).dblVolt = 10
        prPrgData(0).dblCurr = 42
        prPrgData(0).intCtrl = PRG_SWEEP
        prPrgData(0).dblTime = 5
        prPrgData(1).dblVolt = 0
        prPrgData(1).dblCurr = 42
        prPrgData(1).intCtrl = PRG_STEP
        prPrgData(1).dblTime = 5
        prPrgData(2).dblVolt = 10
        prPrgData(2).dblCurr = 42
        prPrgData(2).intCtrl = PRG_SWEEP
        prPrgData(2).dblTime = 5
        prPrgData(3).dblVolt = 0
        prPrgData(3).dblCurr = 42
        prPrgData(3).intCtrl = PRG_STEP
        prPrgData(3).dblTime = 5

        pmPrgManage.intIndex = 0
        pmPrgManage.intIndexEnd = 3
        pmPrgManage.lngLoop = 1
        pmPrgManage.lngLoopEnd = 0
        pmPrgManage.intMode = MODE_CV
        pmPrgManage.lngLap = 0
    End Sub

    Public Sub ToggleMeasFile() 'ログの書き込みを切り替える
        If mfLogData.blnMeasFileEna = False Then
            mfLogData.blnMeasFileEna = True
        Else
            mfLogData.blnMeasFileEna = False
        End If
    End Sub

    ''' <summary>
    ''' Duration in milliseconds of the last Timer_Tick, as text.
    ''' </summary>
    Public Function TimerTickTime() As String
        Return sbMainTimer.ToString
    End Function
#End Region

#End Region

#Region " Progdata File Open / Save As "

    ''' <summary>
    ''' Ignored during the handshake. The save prompt appears only when the program was edited and
    ''' frmFunction is not shown, and only then is the edit flag cleared.
    ''' </summary>
    Private Sub tsmiNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiNew.Click

        If intAppStat = AppStateNum.APP_INIT Then
            Exit Sub
        End If
        Dim bt As DialogResult
        '編集済み時のプログラムデータファイル新規作成時の処理-保存の有無を確認する。
        If frmControl.mblnEdit = True Then
            If Not frmFunction.Visible = True Then
                bt = MessageBox.Show("編集されたプログラムデータを保存しますか？", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If bt = DialogResult.Yes Then
                    tsmiSave_Click(sender, e)
                End If
                frmControl.mblnEdit = False
            End If
        End If

        frmControl.ProgramEditNew()
        FormRename(" \(新規作成)")

    End Sub

    ''' <summary>
    ''' On a good read the window title and sbProgramFileName take the file's name; on a failed read
    ''' the grid keeps what OpenEditFile loaded before failing. The edit flag is cleared even when
    ''' the dialog is cancelled.
    ''' </summary>
    Private Sub tsmiOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiOpen.Click

        If intAppStat = AppStateNum.APP_INIT Then
            Exit Sub
        End If
        Dim ofd As New OpenFileDialog
        Dim bt As DialogResult
        '編集済み時のプログラムデータファイルのオープン時の処理-保存の有無を確認する

        If frmControl.mblnEdit Then
            bt = MessageBox.Show("編集されたプログラムデータを保存しますか？", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If bt = DialogResult.Yes Then
                tsmiSave_Click(sender, e)
            End If
        End If

        Try
            ofd.FileName = ""
            ofd.InitialDirectory = cpConfig.strFilePath
            ofd.Filter = "プログラムデータ(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            ofd.FilterIndex = 1
            ofd.Title = "プログラムデータを開く"
            ofd.RestoreDirectory = True
            ofd.CheckFileExists = True
            ofd.CheckPathExists = True

            If ofd.ShowDialog() = DialogResult.OK Then
                'ファイル内容の確認
                If OpenEditFile(ofd.FileName) = True Then
                    'プログラムデータファイルのオープン処理終了時
                    sbProgramFileName.Clear()
                    sbProgramFileName.Append(ofd.FileName)
                    FormRename(sbProgramFileName.ToString)

                Else
                    MessageBox.Show("プログラムデータの読み込みに失敗しました。" & vbCrLf & _
                                    "プログラムデータの内容が不正です。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            frmControl.mblnEdit = False
        Catch ex As Exception
            MessageBox.Show(ex.Message & " OpenFile:Exception", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' The suggested name carries the current time as yyyyMMdd_HHmmss; SaveEditFile deletes any
    ''' existing file of the chosen name first.
    ''' </summary>
    Private Sub tsmiSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiSave.Click

        If intAppStat = AppStateNum.APP_INIT Then
            Exit Sub
        End If
        Dim svd As New SaveFileDialog

        Try
            svd.FileName = "プログラムデータ" & DateTime.Now.ToString("yyyyMMdd_HHmmss") & ".csv"
            svd.InitialDirectory = cpConfig.strFilePath
            svd.Filter = "プログラムデータ(*.csv)|*.csv|すべてのファイル(*.*)|*.*"
            svd.FilterIndex = 1
            svd.Title = "プログラムデータを名前を付けて保存"
            svd.RestoreDirectory = True
            svd.OverwritePrompt = True
            svd.CheckPathExists = True

            If svd.ShowDialog() = DialogResult.OK Then
                'ファイル保存
                SaveEditFile(svd.FileName)
                sbProgramFileName.Clear()
                sbProgramFileName.Append(svd.FileName)
                FormRename(sbProgramFileName.ToString)

                frmControl.mblnEdit = False
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & " SaveFile:Exception", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

#Region " Progdata Access Control On/Off "

    ''' <summary>
    ''' Unlock and lock everything that edits the program or changes the address; Timer_Tick locks
    ''' it while a run holds the panel.
    ''' </summary>
    Public Sub ProgCont_Enable_True()

        frmControl.txtPrgLoop.Enabled = True
        frmControl.DataGridView1.ReadOnly = False
        frmControl.cmbPrgMode.Enabled = True
        frmControl.cmbAddr.Enabled = True
        tsmiNew.Enabled = True
        tsmiOpen.Enabled = True
        tsmiSave.Enabled = True
        tsmiImport.Enabled = True
    End Sub

    Public Sub ProgCont_Enable_False()

        frmControl.txtPrgLoop.Enabled = False
        frmControl.DataGridView1.ReadOnly = True
        frmControl.cmbPrgMode.Enabled = False
        frmControl.cmbAddr.Enabled = False
        tsmiNew.Enabled = False
        tsmiOpen.Enabled = False
        tsmiSave.Enabled = False
        tsmiImport.Enabled = False
    End Sub
#End Region

#Region " Child Forms "

    Private Sub chkRealview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkRealview.Click

        If chkRealview.CheckState = CheckState.Checked Then
            chkRealview.Checked = True
            frmRealTimeViewer.MdiParent = Me
            frmRealTimeViewer.Show()
        Else
            chkRealview.Checked = False
            frmRealTimeViewer.Close()
        End If

    End Sub

    Private Sub chkProgview_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkProgview.Click
        If chkProgview.CheckState = CheckState.Checked Then
            chkProgview.Checked = True
            frmControl.Check_Prog()

        Else
            chkProgview.Checked = False
            frmProgView.Close()
        End If

    End Sub

    ''' <summary>
    ''' Hiding saves the monitor's location unless it is minimized; showing restores the saved
    ''' location.
    ''' </summary>
    Private Sub chkMontor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkMontor.Click
        If chkMontor.CheckState = CheckState.Checked Then
            'On
            chkMontor.Checked = True
            frmMonitor.MdiParent = Me
            frmMonitor.Show()
            frmMonitor.Location = My.Settings.frmMonitorLocation
        Else
            'Off
            chkMontor.Checked = False
            If frmMonitor.WindowState <> FormWindowState.Minimized Then
                My.Settings("frmMonitorLocation") = frmMonitor.Location
                My.Settings.Save()
            End If

            frmMonitor.Hide()
        End If
    End Sub

    Private Sub chkControl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles chkControl.Click
        If chkControl.CheckState = CheckState.Checked Then
            'On
            chkControl.Checked = True
            frmControl.MdiParent = Me
            frmControl.Show()
            frmControl.Location = My.Settings.frmControlLocation
        Else
            'Off
            chkControl.Checked = False
            If frmControl.WindowState <> FormWindowState.Minimized Then
                My.Settings("frmControlLocation") = frmControl.Location
                My.Settings.Save()
            End If

            frmControl.Hide()

        End If
    End Sub

#End Region

    ''' <summary>
    ''' Opens Manual.pdf through ProcessStartInfo after checking that one of two App Paths registry
    ''' entries for a PDF reader exists; the keys are only probed and closed. When neither exists it
    ''' shows a message and returns.
    ''' </summary>
    Private Sub tsmiManual_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiManual.Click

        Dim ST_Manual As New ProcessStartInfo()
        Dim PS_Manual As New Process()
        Dim curDir As String = System.IO.Directory.GetCurrentDirectory()
        ' The path depends on the process's current directory, not on the executable's folder.
        Dim strManualFilePath As String = curDir & "\Manual.pdf"
        Dim key32 As Microsoft.Win32.RegistryKey
        Dim key64 As Microsoft.Win32.RegistryKey

        key32 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\AcroRd32.exe")
        key64 = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\App Paths\Acrobat.exe")
        If key32 IsNot Nothing Then key32.Close()
        If key64 IsNot Nothing Then key64.Close()

        If key32 Is Nothing And key64 Is Nothing Then
            MessageBox.Show("Adobe Readerがインストールされていません。" & vbCrLf & _
                            "マニュアルはPDF形式のため、Adobe Readerのインストールが必要です。" & vbCrLf & vbCrLf & _
                            "Adobe、Acrobat、Adobe Reader、Acrobat Reader、Adobe ロゴは、Adobe Systems Incorporatedの米国ならびに他の国における商標または登録商標です。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Try
            With ST_Manual
                .FileName = strManualFilePath
                .CreateNoWindow = False
                .WindowStyle = ProcessWindowStyle.Normal
            End With

            PS_Manual.StartInfo = ST_Manual

            Try
                PS_Manual.Start()
            Catch ex As Exception
                MessageBox.Show("マニュアルのオープンに失敗しました。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As InvalidOperationException
            MessageBox.Show(ex.Message, Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#Region " Firmware UpData Boot Method "

    ''' <summary>
    ''' Each updater menu item starts its own model's updater program from the current directory.
    ''' </summary>
    Private Sub tsmZX400LUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX400LUpdater.Click
        FW_Updataer_Boot("\Zx4l_v0155.exe")
    End Sub
    Private Sub tsmZX400MUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX400MUpdater.Click
        FW_Updataer_Boot("\Zx4m_v0155.exe")
    End Sub
    Private Sub tsmZX400HUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX400HUpdater.Click
        FW_Updataer_Boot("\Zx4h_v0121.exe")
    End Sub
    Private Sub tsmZX800LUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX800LUpdater.Click
        FW_Updataer_Boot("\Zx8l_v0155.exe")
    End Sub
    Private Sub tsmZX800MUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX800MUpdater.Click
        FW_Updataer_Boot("\Zx8m_v0155.exe")
    End Sub
    Private Sub tsmZX800HUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX800HUpdater.Click
        FW_Updataer_Boot("\Zx8h_v0121.exe")
    End Sub
    Private Sub tsmZX1600LUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX1600LUpdater.Click
        FW_Updataer_Boot("\Zx16l_v0155.exe")
    End Sub
    Private Sub tsmZX1600MUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX1600MUpdater.Click
        FW_Updataer_Boot("\Zx16m_v0155.exe")
    End Sub
    Private Sub tsmZX1600HUpdater_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmZX1600HUpdater.Click
        FW_Updataer_Boot("\Zx16h_v0121.exe")
    End Sub


    ''' <summary>
    ''' Starts the updater and returns without waiting for it. The serial port is closed first only
    ''' when the link is already offline; with TCP/IP nothing is closed. A failed start shows a
    ''' message.
    ''' </summary>
    Private Sub FW_Updataer_Boot(ByVal FilePass As String)
        Dim ST_UpData As New ProcessStartInfo()
        Dim PS_UpData As New Process()
        Dim curDir As String = System.IO.Directory.GetCurrentDirectory()
        Dim strPath As String = curDir & FilePass
        Try

            If intAppStat = AppStateNum.APP_OFFLINE Then
                Select Case cpConfig.intInterface
                    Case IF_RS232C
                        SerialPort.Close()
                    Case IF_TCPIP
                End Select
            End If

            With ST_UpData
                .FileName = strPath
                .CreateNoWindow = False
                .WindowStyle = ProcessWindowStyle.Normal
            End With

            PS_UpData.StartInfo = ST_UpData

            Try
                PS_UpData.Start()

            Catch ex As Exception
                MessageBox.Show("アップデータの起動に失敗しました。", Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        Catch ex As InvalidOperationException
            MessageBox.Show(ex.Message, Me.[GetType]().[Assembly].GetName().Name, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' Visible viewers are sized to half the client width and the height left by the status and
    ''' menu strips, then closed; frmControl and frmMonitor place themselves.
    ''' </summary>
    Private Sub DefaultLocation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles DefaultLocation.Click
        frmControl.DefaultLocation()
        frmMonitor.DefaultLocation()
        If frmProgView.Visible = True Then
            frmProgView.Size = New Size(CInt(ClientRectangle.Width / 2) - 2, Me.ClientRectangle.Height - StatusStrip.Height - MenuStrip.Height - 4)
            frmProgView.Location = New Point(0, 0)
            frmProgView.Close()
        End If
        If frmRealTimeViewer.Visible = True Then
            frmRealTimeViewer.Size = New Size(CInt(ClientRectangle.Width / 2) - 2, Me.ClientRectangle.Height - StatusStrip.Height - MenuStrip.Height - 4)
            frmRealTimeViewer.Location = New Point(CInt(ClientRectangle.Width / 2) - 2, 0)
            frmRealTimeViewer.Close()
        End If
    End Sub

    Private Sub tsmiQuit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmiQuit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripMenuItem1.Click

        frmFreeCmd.MdiParent = Me
        frmFreeCmd.Show()
    End Sub

    Private Sub DGB_IntervalDump()
        swDebugTimer.Reset()
        swDebugTimer.Start()
    End Sub

    ''' <summary>
    ''' The reconnect thread starts only while the label shows the not-connected text that
    ''' SerialPort_Initialize and GetTypeParam set; a new Thread object is needed for every attempt.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripStatusLabel1.Click
        If ToolStripStatusLabel1.Text.Contains("(未接続)") Then

            frmControl.cmbAddr.Enabled = False

            thReconnect = New Thread(AddressOf Reconnect)
            thReconnect.Name = "thReconnect"
            thReconnect.Priority = ThreadPriority.Lowest
            thReconnect.Start()
        End If
    End Sub

    ''' <summary>
    ''' Current log file path; MeasFile makes its own strNewPath refer to this same builder.
    ''' </summary>
    Dim strfilepath As New Text.StringBuilder(1024)

    ''' <summary>
    ''' Clock of the current program row: reset and started at each row, stopped while paused, read
    ''' in milliseconds by ProgramRun and ProgramControlSweep.
    ''' </summary>
    Dim swProgram As Stopwatch = Stopwatch.StartNew
    Dim swMainTimer As Stopwatch = Stopwatch.StartNew
    Dim sbMainTimer As New Text.StringBuilder(256)
    Private sbProgramFileName As New Text.StringBuilder(1024)
    ''' <summary>
    ''' True while pacing is off and DataSend sends without waiting; set by the ACK_OFF reply in
    ''' DataAnalyze, cleared by DataSend on ACK_ON or link loss and by InitPsParam, and shared by
    ''' several threads without a lock.
    ''' </summary>
    Dim blnAckOff As Boolean = False
    Dim swDebugTimer As Stopwatch = Stopwatch.StartNew

    Public strTrialInst As String
    ''' <summary>
    ''' Its zero value makes ProgramRunOnce set the log's dtStartDate; CheckStopEvent and the
    ''' real-time viewer read it.
    ''' </summary>
    Public tspnElapsedTime As TimeSpan
    ''' <summary>
    ''' Tick count at which ControlManager takes the next log sample.
    ''' </summary>
    Public lngsaveDateTime As Long
    ''' <summary>
    ''' Tick count at which the current program row ends.
    ''' </summary>
    Dim lngpreDateTime As Long
    ''' <summary>
    ''' Tick count when the run was paused, 0 while not paused.
    ''' </summary>
    Public lngPauseDateTime As Long
    ''' <summary>
    ''' Total paused ticks of the run.
    ''' </summary>
    Public lngPauseElapsedTime As Long

#Region " ＜シーケンス機能＞ "

    ''' <summary>
    ''' blnSeqMode is True after SEQ:MODE? answered "1" and adds SEQ:STAT? to the poll; blnSeqRun
    ''' holds whether the last SEQ:STAT? answer was "1".
    ''' </summary>
    Public blnSeqMode As Boolean
    Public blnSeqRun As Boolean
    Public blnSeqStopOff As Boolean

#End Region
    ''' <summary>
    ''' Opens a measurement file in a new frmImport each time, shown modally over this window.
    ''' </summary>
    Private Sub tsmiImport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles tsmiImport.Click

        Dim ofd As New OpenFileDialog
        With ofd
            .FileName = ""
            .InitialDirectory = cpConfig.strFilePath
            .Filter = "CSV ファイル(*.csv)|*.csv|テキストファイル(*.txt)|*.txt|すべてのファイル(*.*)|*.*"
            .FilterIndex = 1
            .Title = "測定データを開く"
            .RestoreDirectory = True

            If ofd.ShowDialog() = DialogResult.OK Then
                Dim impObj As New frmImport '開く時だけインスタンス生成

                impObj.FilePath = ofd.FileName
                impObj.ShowDialog(Me)

            End If
        End With
    End Sub

End Class
