''' <summary>
''' One class for the whole program, split by job over several files; the tests run in the order
''' of their names on the one UI thread.
''' </summary>
<TestCaseOrderer("WindowsApplication.Tests.ByNameOrderer", "WindowsApplication.Tests")>
Partial Public Class AppTests
    Implements IClassFixture(Of AppSession)

    <Fact>
    Public Sub J01_NoKey_OnlyLicenceDialog_WrongKeyRefused()
        ' Runs first under ordinal name order, while no licence key is stored, so App.StartMain
        ' shows the licence dialog; later tests go through App.Connect, which calls
        ' InitializeSequence itself.
        Ui.Run(Sub()
                   App.StartMain()
                   WaitFor(Function() Global.WindowsApplication.My.MyProject.Forms.frmLicenseKey.Visible, 10, "licence dialog")
                   Dim lic As frmLicenseKey = Global.WindowsApplication.My.MyProject.Forms.frmLicenseKey
                   ' The licence dialog is the main form's only MDI child, and the File menu stays
                   ' disabled in APP_INIT.
                   Assert.Same(App.Main, lic.MdiParent)
                   Assert.Equal(1, App.Main.MdiChildren.Length)
                   Assert.False(App.Main.tsmiFile.Enabled)
                   Assert.Equal(frmMain.AppStateNum.APP_INIT, App.Main.intAppStat)

                   lic.txtBox1.Text = "0000"
                   lic.txtBox2.Text = "1111"
                   lic.txtBox3.Text = "2222"
                   lic.txtBox4.Text = "3333"
                   ' Cleared so that Messages(0) is the box raised by this click.
                   Messages.Clear()
                   lic.btmRegister.PerformClick()
                   WaitFor(Function() Messages.Count > 0, 5, "refusal message")
                   Assert.Contains("ライセンスキーが正しくありません", Messages(0))
                   ' After the refusal nothing is stored as the key, the dialog stays open and the
                   ' state is unchanged.
                   Assert.Equal("", Global.WindowsApplication.My.MySettings.Default.LicenseKey)
                   Assert.True(lic.Visible)
                   Assert.Equal(frmMain.AppStateNum.APP_INIT, App.Main.intAppStat)
               End Sub)
    End Sub

End Class
