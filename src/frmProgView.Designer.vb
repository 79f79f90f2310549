<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProgView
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

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProgView))
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.chkVoltView = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.txtMaxVolt = New System.Windows.Forms.TextBox()
        Me.txtMaxCurr = New System.Windows.Forms.TextBox()
        Me.txtsecDiv = New System.Windows.Forms.TextBox()
        Me.LblCurrMiddle = New System.Windows.Forms.Label()
        Me.LblCurrMin = New System.Windows.Forms.Label()
        Me.LblVoltMiddle = New System.Windows.Forms.Label()
        Me.LblVoltMin = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ChartProgView = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LblCurrMax = New System.Windows.Forms.Label()
        Me.LblVoltMax = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LblCurr = New System.Windows.Forms.Label()
        Me.LblVolt = New System.Windows.Forms.Label()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ContextMenuStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.ChartProgView, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.chkVoltView, Me.ToolStripMenuItem2})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(125, 48)
        '
        'chkVoltView
        '
        Me.chkVoltView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripMenuItem8, Me.ToolStripMenuItem9})
        Me.chkVoltView.Name = "chkVoltView"
        Me.chkVoltView.Size = New System.Drawing.Size(124, 22)
        Me.chkVoltView.Text = "波形選択"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(136, 22)
        Me.ToolStripMenuItem1.Text = "電圧"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(136, 22)
        Me.ToolStripMenuItem8.Text = "電流"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Checked = True
        Me.ToolStripMenuItem9.CheckState = System.Windows.Forms.CheckState.Indeterminate
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(136, 22)
        Me.ToolStripMenuItem9.Text = "電圧＋電流"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem3, Me.ToolStripMenuItem4, Me.ToolStripMenuItem5, Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(124, 22)
        Me.ToolStripMenuItem2.Text = "色設定"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem3.Text = "ビューア背景"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem4.Text = "グラフ背景"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem5.Text = "補助線"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem6.Text = "電圧波形"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(148, 22)
        Me.ToolStripMenuItem7.Text = "電流波形"
        '
        'txtMaxVolt
        '
        Me.txtMaxVolt.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtMaxVolt.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMaxVolt.Location = New System.Drawing.Point(32, 22)
        Me.txtMaxVolt.MaxLength = 6
        Me.txtMaxVolt.Name = "txtMaxVolt"
        Me.txtMaxVolt.ShortcutsEnabled = False
        Me.txtMaxVolt.Size = New System.Drawing.Size(63, 23)
        Me.txtMaxVolt.TabIndex = 1
        '
        'txtMaxCurr
        '
        Me.txtMaxCurr.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtMaxCurr.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtMaxCurr.Location = New System.Drawing.Point(32, 98)
        Me.txtMaxCurr.MaxLength = 6
        Me.txtMaxCurr.Name = "txtMaxCurr"
        Me.txtMaxCurr.ShortcutsEnabled = False
        Me.txtMaxCurr.Size = New System.Drawing.Size(63, 23)
        Me.txtMaxCurr.TabIndex = 2
        '
        'txtsecDiv
        '
        Me.txtsecDiv.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.txtsecDiv.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtsecDiv.Location = New System.Drawing.Point(32, 186)
        Me.txtsecDiv.MaxLength = 7
        Me.txtsecDiv.Name = "txtsecDiv"
        Me.txtsecDiv.ShortcutsEnabled = False
        Me.txtsecDiv.Size = New System.Drawing.Size(63, 23)
        Me.txtsecDiv.TabIndex = 3
        '
        'LblCurrMiddle
        '
        Me.LblCurrMiddle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblCurrMiddle.BackColor = System.Drawing.SystemColors.Window
        Me.LblCurrMiddle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.LblCurrMiddle.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblCurrMiddle.Location = New System.Drawing.Point(36, 244)
        Me.LblCurrMiddle.Name = "LblCurrMiddle"
        Me.LblCurrMiddle.Size = New System.Drawing.Size(40, 15)
        Me.LblCurrMiddle.TabIndex = 8
        Me.LblCurrMiddle.Text = "50"
        '
        'LblCurrMin
        '
        Me.LblCurrMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblCurrMin.BackColor = System.Drawing.SystemColors.Window
        Me.LblCurrMin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.LblCurrMin.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblCurrMin.Location = New System.Drawing.Point(36, 478)
        Me.LblCurrMin.Name = "LblCurrMin"
        Me.LblCurrMin.Size = New System.Drawing.Size(40, 15)
        Me.LblCurrMin.TabIndex = 9
        Me.LblCurrMin.Text = "0"
        '
        'LblVoltMiddle
        '
        Me.LblVoltMiddle.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.LblVoltMiddle.BackColor = System.Drawing.SystemColors.Window
        Me.LblVoltMiddle.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.LblVoltMiddle.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblVoltMiddle.Location = New System.Drawing.Point(0, 244)
        Me.LblVoltMiddle.Name = "LblVoltMiddle"
        Me.LblVoltMiddle.Size = New System.Drawing.Size(40, 15)
        Me.LblVoltMiddle.TabIndex = 11
        Me.LblVoltMiddle.Text = "50"
        '
        'LblVoltMin
        '
        Me.LblVoltMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.LblVoltMin.BackColor = System.Drawing.SystemColors.Window
        Me.LblVoltMin.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.LblVoltMin.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblVoltMin.Location = New System.Drawing.Point(0, 478)
        Me.LblVoltMin.Name = "LblVoltMin"
        Me.LblVoltMin.Size = New System.Drawing.Size(40, 15)
        Me.LblVoltMin.TabIndex = 12
        Me.LblVoltMin.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Right
        Me.Panel1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.txtMaxVolt)
        Me.Panel1.Controls.Add(Me.txtMaxCurr)
        Me.Panel1.Controls.Add(Me.txtsecDiv)
        Me.Panel1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Panel1.Location = New System.Drawing.Point(711, 148)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(105, 218)
        Me.Panel1.TabIndex = 13
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(1, 153)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 15)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "時間表示スケール"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(1, 80)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(97, 15)
        Me.Label5.TabIndex = 28
        Me.Label5.Text = "電流表示範囲[A]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 4)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 15)
        Me.Label7.TabIndex = 27
        Me.Label7.Text = "電圧表示範囲[V]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Location = New System.Drawing.Point(43, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 15)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "[s/DIV]"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Location = New System.Drawing.Point(1, 101)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(31, 15)
        Me.Label9.TabIndex = 24
        Me.Label9.Text = "最大"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Location = New System.Drawing.Point(1, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(31, 15)
        Me.Label11.TabIndex = 22
        Me.Label11.Text = "最大"
        '
        'ChartProgView
        '
        Me.ChartProgView.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ChartProgView.BackColor = System.Drawing.Color.PowderBlue
        Me.ChartProgView.BorderlineColor = System.Drawing.Color.Transparent
        ChartArea1.AxisX.IsMarginVisible = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.LabelStyle.Interval = 10.0R
        ChartArea1.AxisX.LabelStyle.TruncatedLabels = True
        ChartArea1.AxisX.MajorGrid.Interval = 1000.0R
        ChartArea1.AxisX.MajorTickMark.Enabled = False
        ChartArea1.AxisX.Maximum = 100.0R
        ChartArea1.AxisX.Minimum = 0.0R
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX.ScrollBar.BackColor = System.Drawing.Color.White
        ChartArea1.AxisX.ScrollBar.ButtonColor = System.Drawing.Color.White
        ChartArea1.AxisX.ScrollBar.ButtonStyle = System.Windows.Forms.DataVisualization.Charting.ScrollBarButtonStyles.SmallScroll
        ChartArea1.AxisX.ScrollBar.Size = 16.0R
        ChartArea1.AxisX2.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisX2.MinorGrid.Enabled = True
        ChartArea1.AxisX2.MinorGrid.Interval = 1000.0R
        ChartArea1.AxisX2.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Enabled = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        ChartArea1.AxisY.LabelStyle.ForeColor = System.Drawing.Color.Blue
        ChartArea1.AxisY.LabelStyle.Interval = 50.0R
        ChartArea1.AxisY.MajorGrid.Interval = 12.5R
        ChartArea1.AxisY.MajorGrid.IntervalOffset = 0.0R
        ChartArea1.AxisY.MajorTickMark.Enabled = False
        ChartArea1.AxisY.Maximum = 100.0R
        ChartArea1.AxisY.Minimum = 0.0R
        ChartArea1.AxisY.MinorGrid.Enabled = True
        ChartArea1.AxisY.MinorGrid.Interval = 100.0R
        ChartArea1.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.AxisY2.IsLabelAutoFit = False
        ChartArea1.AxisY2.LabelStyle.Enabled = False
        ChartArea1.AxisY2.MajorGrid.Interval = 0.0R
        ChartArea1.AxisY2.MajorTickMark.Enabled = False
        ChartArea1.AxisY2.Maximum = 80.0R
        ChartArea1.AxisY2.MinorGrid.Enabled = True
        ChartArea1.AxisY2.MinorGrid.Interval = 100.0R
        ChartArea1.AxisY2.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea1.BackColor = System.Drawing.Color.White
        ChartArea1.CursorY.AxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        ChartArea1.InnerPlotPosition.Auto = False
        ChartArea1.InnerPlotPosition.Height = 95.0!
        ChartArea1.InnerPlotPosition.Width = 100.0!
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 93.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 5.0!
        Me.ChartProgView.ChartAreas.Add(ChartArea1)
        Me.ChartProgView.ContextMenuStrip = Me.ContextMenuStrip1
        Legend1.Alignment = System.Drawing.StringAlignment.Far
        Legend1.BackColor = System.Drawing.Color.Transparent
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend1.IsDockedInsideChartArea = False
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ChartProgView.Legends.Add(Legend1)
        Me.ChartProgView.Location = New System.Drawing.Point(76, 0)
        Me.ChartProgView.Name = "ChartProgView"
        Me.ChartProgView.Palette = System.Windows.Forms.DataVisualization.Charting.ChartColorPalette.SemiTransparent
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Area
        Series1.IsVisibleInLegend = False
        Series1.Legend = "Legend1"
        Series1.Name = "背景色"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "電圧"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "電流"
        Series3.YAxisType = System.Windows.Forms.DataVisualization.Charting.AxisType.Secondary
        Me.ChartProgView.Series.Add(Series1)
        Me.ChartProgView.Series.Add(Series2)
        Me.ChartProgView.Series.Add(Series3)
        Me.ChartProgView.Size = New System.Drawing.Size(641, 513)
        Me.ChartProgView.TabIndex = 0
        Me.ChartProgView.Text = "Chart1"
        '
        'LblCurrMax
        '
        Me.LblCurrMax.BackColor = System.Drawing.SystemColors.Window
        Me.LblCurrMax.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.LblCurrMax.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblCurrMax.Location = New System.Drawing.Point(36, 23)
        Me.LblCurrMax.Name = "LblCurrMax"
        Me.LblCurrMax.Size = New System.Drawing.Size(40, 15)
        Me.LblCurrMax.TabIndex = 7
        Me.LblCurrMax.Text = "100"
        '
        'LblVoltMax
        '
        Me.LblVoltMax.BackColor = System.Drawing.SystemColors.Window
        Me.LblVoltMax.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblVoltMax.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblVoltMax.Location = New System.Drawing.Point(0, 23)
        Me.LblVoltMax.Name = "LblVoltMax"
        Me.LblVoltMax.Size = New System.Drawing.Size(38, 15)
        Me.LblVoltMax.TabIndex = 10
        Me.LblVoltMax.Text = "100"
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Panel2.Controls.Add(Me.LblCurrMiddle)
        Me.Panel2.Controls.Add(Me.LblCurr)
        Me.Panel2.Controls.Add(Me.LblVolt)
        Me.Panel2.Controls.Add(Me.LblVoltMax)
        Me.Panel2.Controls.Add(Me.LblCurrMax)
        Me.Panel2.Controls.Add(Me.LblCurrMin)
        Me.Panel2.Controls.Add(Me.LblVoltMiddle)
        Me.Panel2.Controls.Add(Me.LblVoltMin)
        Me.Panel2.Location = New System.Drawing.Point(4, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(73, 513)
        Me.Panel2.TabIndex = 14
        '
        'LblCurr
        '
        Me.LblCurr.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LblCurr.BackColor = System.Drawing.SystemColors.Window
        Me.LblCurr.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblCurr.Location = New System.Drawing.Point(36, 5)
        Me.LblCurr.Name = "LblCurr"
        Me.LblCurr.Size = New System.Drawing.Size(33, 15)
        Me.LblCurr.TabIndex = 14
        Me.LblCurr.Text = "[A]"
        '
        'LblVolt
        '
        Me.LblVolt.BackColor = System.Drawing.SystemColors.Window
        Me.LblVolt.ForeColor = System.Drawing.Color.DodgerBlue
        Me.LblVolt.Location = New System.Drawing.Point(0, 5)
        Me.LblVolt.Name = "LblVolt"
        Me.LblVolt.Size = New System.Drawing.Size(33, 15)
        Me.LblVolt.TabIndex = 13
        Me.LblVolt.Text = "[V]"
        '
        'frmProgView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.PowderBlue
        Me.ClientSize = New System.Drawing.Size(822, 512)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ChartProgView)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmProgView"
        Me.Text = "プログラムデータビューア"
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.ChartProgView, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents txtMaxVolt As System.Windows.Forms.TextBox
    Friend WithEvents txtMaxCurr As System.Windows.Forms.TextBox
    Friend WithEvents txtsecDiv As System.Windows.Forms.TextBox
    Friend WithEvents LblCurrMiddle As System.Windows.Forms.Label
    Friend WithEvents LblCurrMin As System.Windows.Forms.Label
    Friend WithEvents LblVoltMiddle As System.Windows.Forms.Label
    Friend WithEvents LblVoltMin As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents chkVoltView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ChartProgView As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents LblCurrMax As System.Windows.Forms.Label
    Friend WithEvents LblVoltMax As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents LblCurr As System.Windows.Forms.Label
    Friend WithEvents LblVolt As System.Windows.Forms.Label
    Friend WithEvents ColorDialog1 As System.Windows.Forms.ColorDialog
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
End Class
