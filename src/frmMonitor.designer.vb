<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitor))
        Me.Timer = New System.Windows.Forms.Timer(Me.components)
        Me.label25 = New System.Windows.Forms.Label()
        Me.label24 = New System.Windows.Forms.Label()
        Me.label23 = New System.Windows.Forms.Label()
        Me.lblMode = New System.Windows.Forms.Label()
        Me.lblElapsedTime = New System.Windows.Forms.Label()
        Me.label19 = New System.Windows.Forms.Label()
        Me.label17 = New System.Windows.Forms.Label()
        Me.label16 = New System.Windows.Forms.Label()
        Me.lblOut = New System.Windows.Forms.Label()
        Me.lblName = New System.Windows.Forms.Label()
        Me.lblPrgLoop = New System.Windows.Forms.Label()
        Me.lblPrgIndex = New System.Windows.Forms.Label()
        Me.label10 = New System.Windows.Forms.Label()
        Me.lblMeasPow = New System.Windows.Forms.Label()
        Me.lblMeasCurr = New System.Windows.Forms.Label()
        Me.lblMeasVolt = New System.Windows.Forms.Label()
        Me.richTextBox = New System.Windows.Forms.RichTextBox()
        Me.label6 = New System.Windows.Forms.Label()
        Me.label5 = New System.Windows.Forms.Label()
        Me.label4 = New System.Windows.Forms.Label()
        Me.label3 = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.label1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LblParaDev = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Timer
        '
        Me.Timer.Interval = 200
        '
        'label25
        '
        Me.label25.AutoSize = True
        Me.label25.BackColor = System.Drawing.Color.Transparent
        Me.label25.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label25.Location = New System.Drawing.Point(246, 180)
        Me.label25.Name = "label25"
        Me.label25.Size = New System.Drawing.Size(33, 17)
        Me.label25.TabIndex = 49
        Me.label25.Text = "[W]"
        '
        'label24
        '
        Me.label24.AutoSize = True
        Me.label24.BackColor = System.Drawing.Color.Transparent
        Me.label24.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label24.Location = New System.Drawing.Point(248, 128)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(29, 17)
        Me.label24.TabIndex = 48
        Me.label24.Text = "[A]"
        '
        'label23
        '
        Me.label23.AutoSize = True
        Me.label23.BackColor = System.Drawing.Color.Transparent
        Me.label23.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label23.Location = New System.Drawing.Point(247, 76)
        Me.label23.Name = "label23"
        Me.label23.Size = New System.Drawing.Size(29, 17)
        Me.label23.TabIndex = 47
        Me.label23.Text = "[V]"
        '
        'lblMode
        '
        Me.lblMode.BackColor = System.Drawing.Color.Black
        Me.lblMode.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMode.ForeColor = System.Drawing.Color.White
        Me.lblMode.Location = New System.Drawing.Point(85, 222)
        Me.lblMode.Name = "lblMode"
        Me.lblMode.Size = New System.Drawing.Size(159, 37)
        Me.lblMode.TabIndex = 46
        Me.lblMode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblElapsedTime
        '
        Me.lblElapsedTime.BackColor = System.Drawing.Color.Black
        Me.lblElapsedTime.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblElapsedTime.ForeColor = System.Drawing.Color.White
        Me.lblElapsedTime.Location = New System.Drawing.Point(85, 275)
        Me.lblElapsedTime.Name = "lblElapsedTime"
        Me.lblElapsedTime.Size = New System.Drawing.Size(159, 37)
        Me.lblElapsedTime.TabIndex = 45
        Me.lblElapsedTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label19
        '
        Me.label19.AutoSize = True
        Me.label19.BackColor = System.Drawing.Color.Transparent
        Me.label19.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label19.Location = New System.Drawing.Point(13, 285)
        Me.label19.Name = "label19"
        Me.label19.Size = New System.Drawing.Size(60, 17)
        Me.label19.TabIndex = 44
        Me.label19.Text = "経過時間"
        '
        'label17
        '
        Me.label17.AutoSize = True
        Me.label17.BackColor = System.Drawing.Color.Transparent
        Me.label17.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label17.Location = New System.Drawing.Point(14, 398)
        Me.label17.Name = "label17"
        Me.label17.Size = New System.Drawing.Size(60, 17)
        Me.label17.TabIndex = 43
        Me.label17.Text = "繰返回数"
        '
        'label16
        '
        Me.label16.AutoSize = True
        Me.label16.BackColor = System.Drawing.Color.Transparent
        Me.label16.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label16.Location = New System.Drawing.Point(14, 346)
        Me.label16.Name = "label16"
        Me.label16.Size = New System.Drawing.Size(60, 17)
        Me.label16.TabIndex = 42
        Me.label16.Text = "実行位置"
        '
        'lblOut
        '
        Me.lblOut.BackColor = System.Drawing.Color.Black
        Me.lblOut.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblOut.ForeColor = System.Drawing.Color.OrangeRed
        Me.lblOut.Location = New System.Drawing.Point(85, 15)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.Size = New System.Drawing.Size(159, 37)
        Me.lblOut.TabIndex = 41
        Me.lblOut.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblName
        '
        Me.lblName.BackColor = System.Drawing.Color.Black
        Me.lblName.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.ForeColor = System.Drawing.Color.White
        Me.lblName.Location = New System.Drawing.Point(85, 431)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(159, 37)
        Me.lblName.TabIndex = 40
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrgLoop
        '
        Me.lblPrgLoop.BackColor = System.Drawing.Color.Black
        Me.lblPrgLoop.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrgLoop.ForeColor = System.Drawing.Color.White
        Me.lblPrgLoop.Location = New System.Drawing.Point(85, 379)
        Me.lblPrgLoop.Name = "lblPrgLoop"
        Me.lblPrgLoop.Size = New System.Drawing.Size(159, 37)
        Me.lblPrgLoop.TabIndex = 39
        Me.lblPrgLoop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPrgIndex
        '
        Me.lblPrgIndex.BackColor = System.Drawing.Color.Black
        Me.lblPrgIndex.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblPrgIndex.ForeColor = System.Drawing.Color.White
        Me.lblPrgIndex.Location = New System.Drawing.Point(85, 327)
        Me.lblPrgIndex.Name = "lblPrgIndex"
        Me.lblPrgIndex.Size = New System.Drawing.Size(159, 37)
        Me.lblPrgIndex.TabIndex = 38
        Me.lblPrgIndex.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'label10
        '
        Me.label10.AutoSize = True
        Me.label10.BackColor = System.Drawing.Color.Transparent
        Me.label10.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label10.Location = New System.Drawing.Point(14, 381)
        Me.label10.Name = "label10"
        Me.label10.Size = New System.Drawing.Size(57, 17)
        Me.label10.TabIndex = 36
        Me.label10.Text = "プログラム"
        '
        'lblMeasPow
        '
        Me.lblMeasPow.BackColor = System.Drawing.Color.Black
        Me.lblMeasPow.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeasPow.ForeColor = System.Drawing.Color.White
        Me.lblMeasPow.Location = New System.Drawing.Point(85, 171)
        Me.lblMeasPow.Name = "lblMeasPow"
        Me.lblMeasPow.Size = New System.Drawing.Size(159, 37)
        Me.lblMeasPow.TabIndex = 35
        Me.lblMeasPow.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeasCurr
        '
        Me.lblMeasCurr.BackColor = System.Drawing.Color.Black
        Me.lblMeasCurr.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeasCurr.ForeColor = System.Drawing.Color.White
        Me.lblMeasCurr.Location = New System.Drawing.Point(85, 119)
        Me.lblMeasCurr.Name = "lblMeasCurr"
        Me.lblMeasCurr.Size = New System.Drawing.Size(159, 37)
        Me.lblMeasCurr.TabIndex = 34
        Me.lblMeasCurr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMeasVolt
        '
        Me.lblMeasVolt.BackColor = System.Drawing.Color.Black
        Me.lblMeasVolt.Font = New System.Drawing.Font("Meiryo UI", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblMeasVolt.ForeColor = System.Drawing.Color.White
        Me.lblMeasVolt.Location = New System.Drawing.Point(85, 67)
        Me.lblMeasVolt.Name = "lblMeasVolt"
        Me.lblMeasVolt.Size = New System.Drawing.Size(159, 37)
        Me.lblMeasVolt.TabIndex = 33
        Me.lblMeasVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'richTextBox
        '
        Me.richTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.richTextBox.BackColor = System.Drawing.Color.White
        Me.richTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.richTextBox.Font = New System.Drawing.Font("MS UI Gothic", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.richTextBox.Location = New System.Drawing.Point(22, 477)
        Me.richTextBox.Name = "richTextBox"
        Me.richTextBox.ReadOnly = True
        Me.richTextBox.Size = New System.Drawing.Size(253, 120)
        Me.richTextBox.TabIndex = 32
        Me.richTextBox.Text = ""
        '
        'label6
        '
        Me.label6.AutoSize = True
        Me.label6.BackColor = System.Drawing.Color.Transparent
        Me.label6.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label6.Location = New System.Drawing.Point(14, 441)
        Me.label6.Name = "label6"
        Me.label6.Size = New System.Drawing.Size(60, 17)
        Me.label6.TabIndex = 31
        Me.label6.Text = "制御対象"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.BackColor = System.Drawing.Color.Transparent
        Me.label5.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label5.Location = New System.Drawing.Point(14, 329)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(57, 17)
        Me.label5.TabIndex = 30
        Me.label5.Text = "プログラム"
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.BackColor = System.Drawing.Color.Transparent
        Me.label4.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label4.Location = New System.Drawing.Point(14, 232)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(58, 17)
        Me.label4.TabIndex = 29
        Me.label4.Text = "ステータス"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.BackColor = System.Drawing.Color.Transparent
        Me.label3.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label3.Location = New System.Drawing.Point(14, 181)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(60, 17)
        Me.label3.TabIndex = 28
        Me.label3.Text = "計測電力"
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.BackColor = System.Drawing.Color.Transparent
        Me.label2.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label2.Location = New System.Drawing.Point(14, 129)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(60, 17)
        Me.label2.TabIndex = 27
        Me.label2.Text = "計測電流"
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.BackColor = System.Drawing.Color.Transparent
        Me.label1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.label1.Location = New System.Drawing.Point(14, 77)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(60, 17)
        Me.label1.TabIndex = 26
        Me.label1.Text = "計測電圧"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(14, 25)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 17)
        Me.Label7.TabIndex = 50
        Me.Label7.Text = "出力状態"
        '
        'LblParaDev
        '
        Me.LblParaDev.AutoSize = True
        Me.LblParaDev.BackColor = System.Drawing.Color.Transparent
        Me.LblParaDev.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblParaDev.Location = New System.Drawing.Point(246, 432)
        Me.LblParaDev.Name = "LblParaDev"
        Me.LblParaDev.Size = New System.Drawing.Size(30, 17)
        Me.LblParaDev.TabIndex = 52
        Me.LblParaDev.Text = "× 1"
        '
        'frmMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(296, 612)
        Me.Controls.Add(Me.LblParaDev)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.label25)
        Me.Controls.Add(Me.label24)
        Me.Controls.Add(Me.label23)
        Me.Controls.Add(Me.lblMode)
        Me.Controls.Add(Me.lblElapsedTime)
        Me.Controls.Add(Me.label19)
        Me.Controls.Add(Me.label17)
        Me.Controls.Add(Me.label16)
        Me.Controls.Add(Me.lblOut)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblPrgLoop)
        Me.Controls.Add(Me.lblPrgIndex)
        Me.Controls.Add(Me.label10)
        Me.Controls.Add(Me.lblMeasPow)
        Me.Controls.Add(Me.lblMeasCurr)
        Me.Controls.Add(Me.lblMeasVolt)
        Me.Controls.Add(Me.richTextBox)
        Me.Controls.Add(Me.label6)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(312, 650)
        Me.MinimumSize = New System.Drawing.Size(312, 650)
        Me.Name = "frmMonitor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "モニター"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Private WithEvents label25 As System.Windows.Forms.Label
    Private WithEvents label24 As System.Windows.Forms.Label
    Private WithEvents label23 As System.Windows.Forms.Label
    Private WithEvents lblMode As System.Windows.Forms.Label
    Private WithEvents lblElapsedTime As System.Windows.Forms.Label
    Private WithEvents label19 As System.Windows.Forms.Label
    Private WithEvents label17 As System.Windows.Forms.Label
    Private WithEvents label16 As System.Windows.Forms.Label
    Private WithEvents lblOut As System.Windows.Forms.Label
    Private WithEvents lblName As System.Windows.Forms.Label
    Private WithEvents lblPrgLoop As System.Windows.Forms.Label
    Private WithEvents lblPrgIndex As System.Windows.Forms.Label
    Private WithEvents label10 As System.Windows.Forms.Label
    Private WithEvents lblMeasPow As System.Windows.Forms.Label
    Private WithEvents lblMeasCurr As System.Windows.Forms.Label
    Private WithEvents lblMeasVolt As System.Windows.Forms.Label
    Private WithEvents richTextBox As System.Windows.Forms.RichTextBox
    Private WithEvents label6 As System.Windows.Forms.Label
    Private WithEvents label5 As System.Windows.Forms.Label
    Private WithEvents label4 As System.Windows.Forms.Label
    Private WithEvents label3 As System.Windows.Forms.Label
    Private WithEvents label2 As System.Windows.Forms.Label
    Private WithEvents label1 As System.Windows.Forms.Label
    Private WithEvents Label7 As System.Windows.Forms.Label
    Private WithEvents LblParaDev As System.Windows.Forms.Label

End Class
