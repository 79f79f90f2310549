<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDebug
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTimerTick = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.Text = "Timer (ms)"
        '
        'txtTimerTick
        '
        Me.txtTimerTick.Location = New System.Drawing.Point(118, 12)
        Me.txtTimerTick.Name = "txtTimerTick"
        Me.txtTimerTick.ReadOnly = True
        Me.txtTimerTick.Size = New System.Drawing.Size(100, 19)
        '
        'frmDebug
        '
        Me.ClientSize = New System.Drawing.Size(230, 44)
        Me.Controls.Add(Me.txtTimerTick)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmDebug"
        Me.Text = "Debug"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtTimerTick As System.Windows.Forms.TextBox
End Class
