'------------------------------------------------------------------------------
' The application's user settings (Settings.settings): every setting the forms read or write
' through My.Settings, with its type and default.
'------------------------------------------------------------------------------

Option Strict On
Option Explicit On

Namespace My

    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase

        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings), MySettings)

#Region "My.Settings Auto-Save Functionality"
        Private Shared addedHandler As Boolean
        Private Shared addedHandlerLockObject As New Object

        Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
            If My.Application.SaveMySettingsOnExit Then
                My.Settings.Save()
            End If
        End Sub
#End Region

        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
                Return defaultInstance
            End Get
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property LicenseKey() As String
            Get
                Return CType(Me("LicenseKey"), String)
            End Get
            Set(ByVal value As String)
                Me("LicenseKey") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Label() As String
            Get
                Return CType(Me("Label"), String)
            End Get
            Set(ByVal value As String)
                Me("Label") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property Build() As String
            Get
                Return CType(Me("Build"), String)
            End Get
            Set(ByVal value As String)
                Me("Build") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property UseIF() As Integer
            Get
                Return CType(Me("UseIF"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("UseIF") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("COM1")> _
        Public Property ComName() As String
            Get
                Return CType(Me("ComName"), String)
            End Get
            Set(ByVal value As String)
                Me("ComName") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property ComRate() As Integer
            Get
                Return CType(Me("ComRate"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComRate") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ComParity() As Integer
            Get
                Return CType(Me("ComParity"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ComParity") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("127.0.0.1")> _
        Public Property HostIp() As String
            Get
                Return CType(Me("HostIp"), String)
            End Get
            Set(ByVal value As String)
                Me("HostIp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("50001")> _
        Public Property HostPort() As Integer
            Get
                Return CType(Me("HostPort"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("HostPort") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("")> _
        Public Property FilePath() As String
            Get
                Return CType(Me("FilePath"), String)
            End Get
            Set(ByVal value As String)
                Me("FilePath") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property FileSave() As Boolean
            Get
                Return CType(Me("FileSave"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("FileSave") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("1")> _
        Public Property SampSec() As Integer
            Get
                Return CType(Me("SampSec"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("SampSec") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkSoftVoltLim() As Boolean
            Get
                Return CType(Me("chkSoftVoltLim"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkSoftVoltLim") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9999.999")> _
        Public Property SoftVoltMAX() As Double
            Get
                Return CType(Me("SoftVoltMAX"), Double)
            End Get
            Set(ByVal value As Double)
                Me("SoftVoltMAX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SoftVoltMAXEna() As Boolean
            Get
                Return CType(Me("SoftVoltMAXEna"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SoftVoltMAXEna") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property SoftVoltmin() As Double
            Get
                Return CType(Me("SoftVoltmin"), Double)
            End Get
            Set(ByVal value As Double)
                Me("SoftVoltmin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SoftVoltminEna() As Boolean
            Get
                Return CType(Me("SoftVoltminEna"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SoftVoltminEna") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkSoftCurrLim() As Boolean
            Get
                Return CType(Me("chkSoftCurrLim"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkSoftCurrLim") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("9999.999")> _
        Public Property SoftCurrMAX() As Double
            Get
                Return CType(Me("SoftCurrMAX"), Double)
            End Get
            Set(ByVal value As Double)
                Me("SoftCurrMAX") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SoftCurrMAXEna() As Boolean
            Get
                Return CType(Me("SoftCurrMAXEna"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SoftCurrMAXEna") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property SoftCurrmin() As Double
            Get
                Return CType(Me("SoftCurrmin"), Double)
            End Get
            Set(ByVal value As Double)
                Me("SoftCurrmin") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property SoftCurrminEna() As Boolean
            Get
                Return CType(Me("SoftCurrminEna"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("SoftCurrminEna") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property VoltStep() As Decimal
            Get
                Return CType(Me("VoltStep"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("VoltStep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property CurrStep() As Decimal
            Get
                Return CType(Me("CurrStep"), Decimal)
            End Get
            Set(ByVal value As Decimal)
                Me("CurrStep") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkProgStop() As Boolean
            Get
                Return CType(Me("chkProgStop"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkProgStop") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkGrobalOutp() As Boolean
            Get
                Return CType(Me("chkGrobalOutp"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkGrobalOutp") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkProgWindow() As Boolean
            Get
                Return CType(Me("chkProgWindow"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkProgWindow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("False")> _
        Public Property chkRealWindow() As Boolean
            Get
                Return CType(Me("chkRealWindow"), Boolean)
            End Get
            Set(ByVal value As Boolean)
                Me("chkRealWindow") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("296, 0")> _
        Public Property frmControlLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmControlLocation"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("frmControlLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frmMonitorLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmMonitorLocation"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("frmMonitorLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frmProgLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmProgLocation"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("frmProgLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("838, 550")> _
        Public Property frmProgSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmProgSize"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("frmProgSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0, 0")> _
        Public Property frmRealLocation() As Global.System.Drawing.Point
            Get
                Return CType(Me("frmRealLocation"), Global.System.Drawing.Point)
            End Get
            Set(ByVal value As Global.System.Drawing.Point)
                Me("frmRealLocation") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("838, 550")> _
        Public Property frmRealSize() As Global.System.Drawing.Size
            Get
                Return CType(Me("frmRealSize"), Global.System.Drawing.Size)
            End Get
            Set(ByVal value As Global.System.Drawing.Size)
                Me("frmRealSize") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("PowderBlue")> _
        Public Property ProgFrmCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgFrmCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ProgFrmCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("White")> _
        Public Property ProgBackCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgBackCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ProgBackCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property ProgGridCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgGridCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ProgGridCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("DodgerBlue")> _
        Public Property ProgVoltCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgVoltCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ProgVoltCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Orange")> _
        Public Property ProgCurrCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("ProgCurrCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("ProgCurrCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("WhiteSmoke")> _
        Public Property RealFrmCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("RealFrmCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("RealFrmCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("White")> _
        Public Property RealBackCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("RealBackCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("RealBackCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Black")> _
        Public Property RealGridCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("RealGridCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("RealGridCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("DodgerBlue")> _
        Public Property RealVoltCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("RealVoltCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("RealVoltCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("Orange")> _
        Public Property RealCurrCol() As Global.System.Drawing.Color
            Get
                Return CType(Me("RealCurrCol"), Global.System.Drawing.Color)
            End Get
            Set(ByVal value As Global.System.Drawing.Color)
                Me("RealCurrCol") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property ProgShowWav() As Integer
            Get
                Return CType(Me("ProgShowWav"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("ProgShowWav") = value
            End Set
        End Property

        <Global.System.Configuration.UserScopedSettingAttribute(), Global.System.Configuration.DefaultSettingValueAttribute("0")> _
        Public Property RealShowWav() As Integer
            Get
                Return CType(Me("RealShowWav"), Integer)
            End Get
            Set(ByVal value As Integer)
                Me("RealShowWav") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My

    <Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module MySettingsProperty

        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")> _
        Friend ReadOnly Property Settings() As Global.WindowsApplication.My.MySettings
            Get
                Return Global.WindowsApplication.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
