<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmFreeCmd
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtCmd = New System.Windows.Forms.TextBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.txtRcv = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'txtCmd
        '
        Me.txtCmd.Location = New System.Drawing.Point(12, 12)
        Me.txtCmd.Name = "txtCmd"
        Me.txtCmd.Size = New System.Drawing.Size(240, 19)
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(258, 10)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(60, 23)
        Me.btnSend.Text = "送信"
        '
        'txtRcv
        '
        Me.txtRcv.Location = New System.Drawing.Point(12, 40)
        Me.txtRcv.Name = "txtRcv"
        Me.txtRcv.ReadOnly = True
        Me.txtRcv.Size = New System.Drawing.Size(306, 19)
        '
        'frmFreeCmd
        '
        Me.ClientSize = New System.Drawing.Size(330, 72)
        Me.Controls.Add(Me.txtRcv)
        Me.Controls.Add(Me.btnSend)
        Me.Controls.Add(Me.txtCmd)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmFreeCmd"
        Me.Text = "コマンドライン"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents txtCmd As System.Windows.Forms.TextBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents txtRcv As System.Windows.Forms.TextBox
End Class
