<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImport
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmImport))
        Me.lbl_StartRow = New System.Windows.Forms.Label()
        Me.lbl_Voltage = New System.Windows.Forms.Label()
        Me.lbl_Current = New System.Windows.Forms.Label()
        Me.lbl_Interval = New System.Windows.Forms.Label()
        Me.lbl_CtlTime = New System.Windows.Forms.Label()
        Me.lbl_PrgMode = New System.Windows.Forms.Label()
        Me.cmbBox_PrgMode = New System.Windows.Forms.ComboBox()
        Me.txtBox_StartRow = New System.Windows.Forms.TextBox()
        Me.txtBox_Voltage = New System.Windows.Forms.TextBox()
        Me.txtBox_Current = New System.Windows.Forms.TextBox()
        Me.txtBox_Interval = New System.Windows.Forms.TextBox()
        Me.txtBox_CtlTime = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lbl_Unit = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.tsmi_StartRow = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi_Voltage = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmi_Current = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lbl_StartRow
        '
        Me.lbl_StartRow.AutoSize = True
        Me.lbl_StartRow.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_StartRow.Location = New System.Drawing.Point(41, 19)
        Me.lbl_StartRow.Name = "lbl_StartRow"
        Me.lbl_StartRow.Size = New System.Drawing.Size(47, 17)
        Me.lbl_StartRow.TabIndex = 0
        Me.lbl_StartRow.Text = "開始行"
        '
        'lbl_Voltage
        '
        Me.lbl_Voltage.AutoSize = True
        Me.lbl_Voltage.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Voltage.Location = New System.Drawing.Point(41, 48)
        Me.lbl_Voltage.Name = "lbl_Voltage"
        Me.lbl_Voltage.Size = New System.Drawing.Size(47, 17)
        Me.lbl_Voltage.TabIndex = 1
        Me.lbl_Voltage.Text = "電圧列"
        '
        'lbl_Current
        '
        Me.lbl_Current.AutoSize = True
        Me.lbl_Current.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Current.Location = New System.Drawing.Point(41, 77)
        Me.lbl_Current.Name = "lbl_Current"
        Me.lbl_Current.Size = New System.Drawing.Size(47, 17)
        Me.lbl_Current.TabIndex = 2
        Me.lbl_Current.Text = "電流列"
        '
        'lbl_Interval
        '
        Me.lbl_Interval.AutoSize = True
        Me.lbl_Interval.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Interval.Location = New System.Drawing.Point(10, 152)
        Me.lbl_Interval.Name = "lbl_Interval"
        Me.lbl_Interval.Size = New System.Drawing.Size(80, 17)
        Me.lbl_Interval.TabIndex = 4
        Me.lbl_Interval.Text = "取り込み間隔"
        '
        'lbl_CtlTime
        '
        Me.lbl_CtlTime.AutoSize = True
        Me.lbl_CtlTime.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_CtlTime.Location = New System.Drawing.Point(29, 181)
        Me.lbl_CtlTime.Name = "lbl_CtlTime"
        Me.lbl_CtlTime.Size = New System.Drawing.Size(60, 17)
        Me.lbl_CtlTime.TabIndex = 5
        Me.lbl_CtlTime.Text = "制御時間"
        '
        'lbl_PrgMode
        '
        Me.lbl_PrgMode.AutoSize = True
        Me.lbl_PrgMode.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_PrgMode.Location = New System.Drawing.Point(29, 210)
        Me.lbl_PrgMode.Name = "lbl_PrgMode"
        Me.lbl_PrgMode.Size = New System.Drawing.Size(60, 17)
        Me.lbl_PrgMode.TabIndex = 6
        Me.lbl_PrgMode.Text = "制御内容"
        '
        'cmbBox_PrgMode
        '
        Me.cmbBox_PrgMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBox_PrgMode.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBox_PrgMode.FormattingEnabled = True
        Me.cmbBox_PrgMode.Items.AddRange(New Object() {"ステップ", "スイープ"})
        Me.cmbBox_PrgMode.Location = New System.Drawing.Point(93, 207)
        Me.cmbBox_PrgMode.Name = "cmbBox_PrgMode"
        Me.cmbBox_PrgMode.Size = New System.Drawing.Size(80, 25)
        Me.cmbBox_PrgMode.TabIndex = 7
        '
        'txtBox_StartRow
        '
        Me.txtBox_StartRow.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBox_StartRow.Location = New System.Drawing.Point(92, 16)
        Me.txtBox_StartRow.MaxLength = 7
        Me.txtBox_StartRow.Name = "txtBox_StartRow"
        Me.txtBox_StartRow.Size = New System.Drawing.Size(80, 24)
        Me.txtBox_StartRow.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.txtBox_StartRow, "セルクリックでも入力できます")
        '
        'txtBox_Voltage
        '
        Me.txtBox_Voltage.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBox_Voltage.Location = New System.Drawing.Point(92, 45)
        Me.txtBox_Voltage.MaxLength = 3
        Me.txtBox_Voltage.Name = "txtBox_Voltage"
        Me.txtBox_Voltage.Size = New System.Drawing.Size(80, 24)
        Me.txtBox_Voltage.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.txtBox_Voltage, "セルクリックでも入力できます")
        '
        'txtBox_Current
        '
        Me.txtBox_Current.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBox_Current.Location = New System.Drawing.Point(92, 74)
        Me.txtBox_Current.MaxLength = 3
        Me.txtBox_Current.Name = "txtBox_Current"
        Me.txtBox_Current.Size = New System.Drawing.Size(80, 24)
        Me.txtBox_Current.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtBox_Current, "セルクリックでも入力できます")
        '
        'txtBox_Interval
        '
        Me.txtBox_Interval.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBox_Interval.Location = New System.Drawing.Point(93, 149)
        Me.txtBox_Interval.MaxLength = 7
        Me.txtBox_Interval.Name = "txtBox_Interval"
        Me.txtBox_Interval.Size = New System.Drawing.Size(80, 24)
        Me.txtBox_Interval.TabIndex = 5
        '
        'txtBox_CtlTime
        '
        Me.txtBox_CtlTime.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtBox_CtlTime.Location = New System.Drawing.Point(93, 178)
        Me.txtBox_CtlTime.MaxLength = 6
        Me.txtBox_CtlTime.Name = "txtBox_CtlTime"
        Me.txtBox_CtlTime.Size = New System.Drawing.Size(80, 24)
        Me.txtBox_CtlTime.TabIndex = 6
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Aqua
        Me.PictureBox1.Location = New System.Drawing.Point(14, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.Orange
        Me.PictureBox2.Location = New System.Drawing.Point(14, 78)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(16, 16)
        Me.PictureBox2.TabIndex = 15
        Me.PictureBox2.TabStop = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnOK.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOK.Location = New System.Drawing.Point(437, 272)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(79, 29)
        Me.btnOK.TabIndex = 9
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(522, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 29)
        Me.btnCancel.TabIndex = 10
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.Location = New System.Drawing.Point(200, 15)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView1.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.RowHeadersWidth = 50
        Me.DataGridView1.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        Me.DataGridView1.RowTemplate.Height = 21
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.ShowEditingIcon = False
        Me.DataGridView1.Size = New System.Drawing.Size(403, 239)
        Me.DataGridView1.TabIndex = 8
        '
        'lbl_Unit
        '
        Me.lbl_Unit.AutoSize = True
        Me.lbl_Unit.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_Unit.Location = New System.Drawing.Point(173, 181)
        Me.lbl_Unit.Name = "lbl_Unit"
        Me.lbl_Unit.Size = New System.Drawing.Size(26, 17)
        Me.lbl_Unit.TabIndex = 20
        Me.lbl_Unit.Text = "[s]"
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmi_StartRow, Me.tsmi_Voltage, Me.tsmi_Current})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(113, 70)
        '
        'tsmi_StartRow
        '
        Me.tsmi_StartRow.Name = "tsmi_StartRow"
        Me.tsmi_StartRow.Size = New System.Drawing.Size(112, 22)
        Me.tsmi_StartRow.Text = "開始行"
        '
        'tsmi_Voltage
        '
        Me.tsmi_Voltage.Name = "tsmi_Voltage"
        Me.tsmi_Voltage.Size = New System.Drawing.Size(112, 22)
        Me.tsmi_Voltage.Text = "電圧列"
        '
        'tsmi_Current
        '
        Me.tsmi_Current.Name = "tsmi_Current"
        Me.tsmi_Current.Size = New System.Drawing.Size(112, 22)
        Me.tsmi_Current.Text = "電流列"
        '
        'frmImport
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(625, 315)
        Me.Controls.Add(Me.lbl_Unit)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.PictureBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtBox_CtlTime)
        Me.Controls.Add(Me.txtBox_Interval)
        Me.Controls.Add(Me.txtBox_Current)
        Me.Controls.Add(Me.txtBox_Voltage)
        Me.Controls.Add(Me.txtBox_StartRow)
        Me.Controls.Add(Me.cmbBox_PrgMode)
        Me.Controls.Add(Me.lbl_PrgMode)
        Me.Controls.Add(Me.lbl_CtlTime)
        Me.Controls.Add(Me.lbl_Interval)
        Me.Controls.Add(Me.lbl_Current)
        Me.Controls.Add(Me.lbl_Voltage)
        Me.Controls.Add(Me.lbl_StartRow)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(631, 344)
        Me.Name = "frmImport"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "インポート"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_StartRow As System.Windows.Forms.Label
    Friend WithEvents lbl_Voltage As System.Windows.Forms.Label
    Friend WithEvents lbl_Current As System.Windows.Forms.Label
    Friend WithEvents lbl_Interval As System.Windows.Forms.Label
    Friend WithEvents lbl_CtlTime As System.Windows.Forms.Label
    Friend WithEvents lbl_PrgMode As System.Windows.Forms.Label
    Friend WithEvents cmbBox_PrgMode As System.Windows.Forms.ComboBox
    Friend WithEvents txtBox_StartRow As System.Windows.Forms.TextBox
    Friend WithEvents txtBox_Voltage As System.Windows.Forms.TextBox
    Friend WithEvents txtBox_Current As System.Windows.Forms.TextBox
    Friend WithEvents txtBox_Interval As System.Windows.Forms.TextBox
    Friend WithEvents txtBox_CtlTime As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lbl_Unit As System.Windows.Forms.Label
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents tsmi_StartRow As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmi_Voltage As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmi_Current As System.Windows.Forms.ToolStripMenuItem
End Class
