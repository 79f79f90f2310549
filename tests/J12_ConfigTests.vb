Partial Public Class AppTests

    <Fact>
    Public Sub J12_ConfigOk_StoresHostPortAndEmptySoftLimit_KeepsStoredValuesForOtherText()
        Ui.Run(Sub()
                   App.Connect()
                   Dim settings = Global.WindowsApplication.My.MySettings.Default
                   ' Both soft maximums are stored enabled before the dialog opens, so the dialog
                   ' shows them.
                   settings.SoftCurrMAXEna = True
                   settings.SoftCurrMAX = 5
                   settings.SoftVoltMAXEna = True
                   settings.SoftVoltMAX = 30
                   Dim c As frmMain.ConfigParam
                   App.Main.GetConfig(c)
                   ' Kept to show that an empty sample period leaves the stored value unchanged.
                   Dim intSampSec As Integer = c.intSampSec
                   App.Main.tsmiConfig.PerformClick()
                   Dim cfg As frmConfig = App.Forms.frmConfig
                   Assert.True(cfg.Visible)
                   ' The dialog shows the current limit with three decimals.
                   Assert.Equal("5.000", Find(Of TextBox)(cfg, "txtSoftCurrMAX").Text)
                   Find(Of TextBox)(cfg, "txtSoftCurrMAX").Text = ""
                   cfg.txtHostIp.Text = "127.0.0.2"
                   cfg.txtHostPort.Text = "50999"
                   ' Text that is not a number keeps the stored value: spaces in a limit box, an
                   ' empty sample period while file saving is off.
                   Find(Of TextBox)(cfg, "txtSoftVoltMAX").Text = "  "
                   Find(Of TextBox)(cfg, "txtSampSec").Text = ""
                   ' OK writes the host and port both into the program's config and into the
                   ' settings.
                   Find(Of Button)(cfg, "btnOk").PerformClick()

                   App.Main.GetConfig(c)
                   Assert.Equal("127.0.0.2", c.strHostIp)
                   Assert.Equal(50999, c.intHostPort)
                   Assert.Equal("127.0.0.2", settings.HostIp)
                   Assert.Equal(50999, settings.HostPort)
                   ' An emptied soft maximum means no limit: its flag is cleared and the top value stored.
                   Assert.False(settings.SoftCurrMAXEna)
                   ' An empty maximum stores 9999.999 both in the settings and in SWLimit, which
                   ' the running program reads.
                   Assert.Equal(9999.999, settings.SoftCurrMAX)
                   Assert.Equal(9999.999, App.Main.SWLimit.dblSoftCurrMAX)
                   ' Spaces are not a number, so the voltage limit keeps 30 and stays enabled.
                   Assert.True(settings.SoftVoltMAXEna)
                   Assert.Equal(30.0, settings.SoftVoltMAX)
                   Assert.Equal(intSampSec, c.intSampSec)
                   Assert.Equal(intSampSec, settings.SampSec)

                   c.strHostIp = "127.0.0.1"
                   c.intHostPort = Device.Port
                   App.Main.SetConfig(c)
               End Sub)
    End Sub

End Class
