' Partial Windows Forms class that reads a device's function settings and sends them back. It
' declares the form's labels, combo boxes, buttons and file-name box, and tracks whether the
' current exchange reads or sends through CommandType. It also holds a 77-slot integer buffer for
' each direction, plus per-quantity digit counts and min/max limits. Construction builds the
' controls, and Dispose releases the component container before the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFunction
    Inherits System.Windows.Forms.Form

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents btnFncSave As System.Windows.Forms.Button
    Friend WithEvents btnFncSnd As System.Windows.Forms.Button
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents LblFwVer As System.Windows.Forms.Label
    Friend WithEvents LblCmdType As System.Windows.Forms.Label
    Friend WithEvents LblDevAddr As System.Windows.Forms.Label
    Friend WithEvents LblSystCommSerPar As System.Windows.Forms.Label
    Friend WithEvents LblSystCommSerBaud As System.Windows.Forms.Label
    Friend WithEvents LblSystTripMode As System.Windows.Forms.Label
    Friend WithEvents LblOutpMode As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents CmbSystContCurrIsol As System.Windows.Forms.ComboBox
    Friend WithEvents CmbSystContVoltIsol As System.Windows.Forms.ComboBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents LblSystContCurrIsol As System.Windows.Forms.Label
    Friend WithEvents LblSystContVoltIsol As System.Windows.Forms.Label
    Friend WithEvents LblSystSer As System.Windows.Forms.Label
    Friend WithEvents txtFncFileName As System.Windows.Forms.TextBox
    Friend WithEvents CmbSystFan As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label

    ''' <summary>
    ''' QUERY_CMD and PARAM_SET_CMD use the same values, 0 and 1, as StateRcv and StateSnd, so
    ''' either can be compared with CommandType.
    ''' </summary>
    Private Const QUERY_CMD As Integer = 0
    Private Const PARAM_SET_CMD As Integer = 1
    Private Const YLOCATION_MARGE As Integer = 30

    Dim strFilePath As String
    Dim strRead_Device As String
    Dim blnFncRcvEnd As Boolean = False
    ''' <summary>
    ''' Plain Integer rather than CommandTypeMode, so it can be compared with both the constants and
    ''' the enum members.
    ''' </summary>
    Dim CommandType As Integer
    ''' <summary>
    ''' Values of CommandType: 0 reads the settings from the device, 1 sends them.
    ''' </summary>
    Enum CommandTypeMode
        StateRcv = 0
        StateSnd = 1
    End Enum
    ''' <summary>
    ''' A VB upper bound of 76 gives 77 elements, indexed 0 through 76, and both buffers have the
    ''' same size.
    ''' </summary>
    Dim arrayRcvFnc(76) As Integer
    Dim arraySndFnc(76) As Integer

    Dim intVolt_Digit As Integer = 1
    Dim intCurr_Digit As Integer = 1
    Dim intRes_Digit As Integer = 2
    Dim intDelayTime_Digit As Integer = 2

    'AVL tab
    Dim intVolt_min As Integer = 100            'User Setting
    Dim intVolt_MAX As Integer = 160000         'User Setting
    Dim intCurr_min As Integer = 100            'User Setting
    Dim intCurr_MAX As Integer = 160000         'User Setting
    Dim intDelayTime_min As Integer = 0         'User Setting
    Dim intDelayTime_MAX As Integer = 99990     'User Setting
    Dim intRes_min As Integer = 0               'User Setting
    Dim intRes_MAX As Integer = 2000            'User Setting

    ''' <summary>
    ''' Every WithEvents control field stays Nothing until InitializeComponent runs, so it must come
    ''' first.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if disposing components throws.
        Try
            ' Only explicit disposal (disposing True) releases the container, and only when one
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
