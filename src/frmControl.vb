' Holds the designer half of frmControl: a Dispose override, some of the form's controls, and the
' public state the form keeps for driving a power supply. Dispose releases the designer component
' container, detaches DataGridView1 on the Mono runtime, and then always calls the base Dispose.
' The fields hold output settings, limits with enable flags, label positions and per-column arrays
' for a program grid.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Threading.Thread
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports System.IO.Ports
Imports LAASC2LIB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmControl
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container or
        ' detaching the grid throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
            ' Mono's DataGridView takes its 1,048,576 rows out one at a time from the front when it is
            ' disposed, which never ends; there the grid is left to the garbage collector.
            If disposing AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then
                ' This needs DataGridView1 to still have a parent. Once it is removed, the base
                ' Dispose no longer reaches it through the form's control tree.
                DataGridView1.Parent.Controls.Remove(DataGridView1)
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    Friend WithEvents LblOvpPointText As System.Windows.Forms.Label
    Friend WithEvents LblOcpPointText As System.Windows.Forms.Label
    Friend WithEvents LblOcpPoint As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents chkProgStop As System.Windows.Forms.CheckBox

#Region " 宣告 "

    'Ovp位置  在OL值附近
    Public intOvpPointX As Integer
    Public intOvpPointY As Integer

    Public intOvpPointTextX As Integer
    Public intOvpPointTextY As Integer

    'Ocp位置  在Volt側邊
    Public intOcpPointX As Integer
    Public intOcpPointY As Integer

    Public intOcpPointTextX As Integer
    Public intOcpPointTextY As Integer


    ''' <summary>
    ''' These hold types nested in frmMain; prCtrl is an array that stays Nothing until assigned.
    ''' </summary>
    Public pspCtrl As frmMain.PowerSupplyProperty
    Public seCtrl As frmMain.StopEvent
    Public pmCtrl As frmMain.ProgramManage
    Public prCtrl() As frmMain.ProgramRow

    'UV UC不用 只有OV OC
    'Set 完參數後才寫入的參數
    Public dblVolt As Double
    Public dblCurr As Double
    Public dblDeltaR As Double
    Public dblOvp As Double
    Public dblOcp As Double

    '量測值超過上限設定
    Public blnVoltUpper_Ena As Boolean
    ''' <summary>
    ''' Each limit pairs an enable flag with its threshold. Boolean fields start False, so no limit
    ''' is enabled until its flag is set.
    ''' </summary>
    Public dblVoltUpper As Double

    Public blnVoltLower_Ena As Boolean
    Public dblVoltLower As Double

    Public blnCurrUpper_Ena As Boolean
    Public dblCurrUpper As Double

    Public blnElapsedTime_Ena As Boolean
    ''' <summary>
    ''' The elapsed-time limit is kept both as a TimeSpan and as a Long.
    ''' </summary>
    Public tsElapsedTime As TimeSpan
    Public lngElapsedTime As Long

    Public blnPauseClick As Boolean
    Public blnCellValueChangeDisable As Boolean

    Public blnGlobalOutp As Boolean

#End Region

    'udVolt udCurr udDeltaR 最大值
    'hdnVolt hdnCurr hdnDeltaR 實際控制值
    Public udVoltMax As Double
    Public hdnVoltVal As Double

    Public udCurrMax As Double
    Public hdnCurrVal As Double

    Public udDeltaRMax As Double
    Public hdnDeltaRVal As Double

    ''' <summary>
    ''' The device address is the only field here given a starting value, 1; the rest start at 0,
    ''' False or Nothing.
    ''' </summary>
    Dim intDevAddr As Integer = 1
    Dim intPreDevAddr As Integer

    Dim chg As Boolean

    Public strEndcell As String
    Public intCol As Integer
    Public intRow As Integer

    Public number As Regex

    ''' <summary>
    ''' The four Double arrays run in parallel for volt, amp, time and mode values and stay Nothing
    ''' until sized.
    ''' </summary>
    Public arrayDGVolt() As Double
    Public arrayDGAmp() As Double
    Public arrayDGTime() As Double
    Public arrayDGMode() As Double

    Public ProgMode As Integer
    Public intProgEnd As Integer

    Public SelectRow As Integer

    Public blnCheckCell As Boolean
    Public blnDownCtrV As Boolean

    Public dbl_TIME_MAX As Double
    Public dbl_TIME_MIN As Double
    Public str_TIME_FORMAT As String

    Private mlngHeight As Integer
    Private mlngWidth As Integer

    Private mintSelectCol As Short
    Private mintSelectRow As Short

    Public mblnEdit As Boolean
    Private mintOutputMode As Short

    Public DataGridCol0() As String
    Public DataGridCol1() As String
    Public DataGridCol2() As String
    Public DataGridCol3() As String

End Class
