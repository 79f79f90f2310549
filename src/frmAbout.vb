''' <summary>
''' Help > version information: the program's name and version, and the identity of the
''' connected power supply.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblProduct.Text = frmMain.APP_NAME.TrimEnd(" "c, "-"c)
        lblVersion.Text = "Version " & System.Reflection.Assembly.GetExecutingAssembly().GetName().Version.ToString
        lblDevice.Text = frmMain.strDevice_Info
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
