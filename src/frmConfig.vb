' Declares the designer-managed half of a settings form: its labels, combo boxes, text boxes,
' radio buttons, check boxes, buttons and tab control are WithEvents fields that
' InitializeComponent fills in when the constructor runs. Next to them sit chart series, fixed
' numeric bounds, a frmMain.ConfigParam instance and flags kept as private state. Dispose releases
' the designer's component container before handing off to the base form.
Option Explicit On                  '変数の定義を強制
Option Compare Binary               '型比較を文字コードで行う


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmConfig
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if releasing the component
        ' container throws.
        Try
            ' Components are released only on an explicit Dispose call (disposing is True) and
            ' only if the designer created a container, so the finalizer path leaves managed
            ' objects alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses attach handlers to these controls, and each field stays
    ''' Nothing until InitializeComponent assigns it.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmbParity As System.Windows.Forms.ComboBox
    Friend WithEvents cmbBitrate As System.Windows.Forms.ComboBox
    Friend WithEvents cmbPortName As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbSerial As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents txtHostPort As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtHostIp As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents rbTcpip As System.Windows.Forms.RadioButton
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents chkSoftVoltLim As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents txtSampSec As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label

    ''' <summary>
    ''' The two pairs reuse the same series names, so each pair must go into a different Chart,
    ''' because a chart's series collection rejects duplicate names.
    ''' </summary>
    Private series1 As New System.Windows.Forms.DataVisualization.Charting.Series("電圧")
    Private series2 As New System.Windows.Forms.DataVisualization.Charting.Series("電流")
    Private series3 As New System.Windows.Forms.DataVisualization.Charting.Series("電圧")
    Private series4 As New System.Windows.Forms.DataVisualization.Charting.Series("電流")

    Private Const LBLVOLT_LOCA_X As Integer = 162
    Private Const LBLCURR_LOCA_X As Integer = 175
    ''' <summary>
    ''' The limit range runs from 0 to 9999.999, while the digit count is held as a String rather
    ''' than a number.
    ''' </summary>
    Private Const SW_LIMIT_MAX As Double = 9999.999
    Private Const SW_LIMIT_MIN As Double = 0
    Private Const SW_LIMIT_DIGIT As String = "3"
    ''' <summary>
    ''' The upper bound 65535 is the largest unsigned 16-bit value.
    ''' </summary>
    Private Const TIM_MEAS_LOW As Integer = 1
    Private Const TIM_MEAS_MAX As Integer = 65535

    ''' <summary>
    ''' Each form instance gets its own ConfigParam, created by this initializer before
    ''' InitializeComponent runs.
    ''' </summary>
    Private cpConfig As New frmMain.ConfigParam
    Private strBackup As String         'cmbPortName等はfrmmain側のrtnCmbVal()の辻褄合わせに使う
    ''' <summary>
    ''' Both flags start False for every new instance of the form.
    ''' </summary>
    Private blnfrmLoadEnd As Boolean = False
    Private blnPressEnter As Boolean = False
    Private inpSampSec As Integer       '入力されたサンプリング間隔(sec) 
    Private hdnSampSec As Integer       'サンプリング間隔の保存(sec) 

    ''' <summary>
    ''' The field initializers above run first, then InitializeComponent builds the controls, so
    ''' reading any control field before that call finds Nothing.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
