Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfig))
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("インターフェース")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("保存")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ソフトウェアリミッター")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("ビューア")
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TreeView1 = New System.Windows.Forms.TreeView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.LblRealFrmCol = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LblRealCurrCol = New System.Windows.Forms.Label()
        Me.LblRealVoltCol = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.LblRealGridCol = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LblRealBackCol = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblRealVoltMin = New System.Windows.Forms.Label()
        Me.LblRealCurrMin = New System.Windows.Forms.Label()
        Me.LblRealVoltMid = New System.Windows.Forms.Label()
        Me.LblRealCurrMid = New System.Windows.Forms.Label()
        Me.LblRealCurrMax = New System.Windows.Forms.Label()
        Me.LblRealVoltMax = New System.Windows.Forms.Label()
        Me.LblRealVolt = New System.Windows.Forms.Label()
        Me.LblRealCurr = New System.Windows.Forms.Label()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.LblProgVoltMin = New System.Windows.Forms.Label()
        Me.LblProgCurrMin = New System.Windows.Forms.Label()
        Me.LblProgVoltMid = New System.Windows.Forms.Label()
        Me.LblProgCurrMid = New System.Windows.Forms.Label()
        Me.LblProgCurrMax = New System.Windows.Forms.Label()
        Me.LblProgVoltMax = New System.Windows.Forms.Label()
        Me.LblProgVolt = New System.Windows.Forms.Label()
        Me.LblProgCurr = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblProgFrmCol = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.LblProgCurrCol = New System.Windows.Forms.Label()
        Me.LblProgVoltCol = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.LblProgGridCol = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.LblProgBackCol = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.GroupBox8 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.chkSoftCurrLim = New System.Windows.Forms.CheckBox()
        Me.txtSoftCurrmin = New System.Windows.Forms.TextBox()
        Me.txtSoftCurrMAX = New System.Windows.Forms.TextBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.chkSoftVoltLim = New System.Windows.Forms.CheckBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txtSoftVoltmin = New System.Windows.Forms.TextBox()
        Me.txtSoftVoltMAX = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.chkFileSave = New System.Windows.Forms.CheckBox()
        Me.txtSampSec = New System.Windows.Forms.TextBox()
        Me.btnSelect = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtFilePath = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmbParity = New System.Windows.Forms.ComboBox()
        Me.cmbBitrate = New System.Windows.Forms.ComboBox()
        Me.cmbPortName = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbSerial = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.txtHostPort = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtHostIp = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.rbTcpip = New System.Windows.Forms.RadioButton()
        Me.btnDefault = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox8.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(629, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(10, 461)
        Me.Label9.TabIndex = 17
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(153, 447)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(478, 10)
        Me.Label23.TabIndex = 18
        '
        'TreeView1
        '
        Me.TreeView1.Font = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TreeView1.FullRowSelect = True
        Me.TreeView1.HideSelection = False
        Me.TreeView1.HotTracking = True
        Me.TreeView1.ItemHeight = 25
        Me.TreeView1.Location = New System.Drawing.Point(12, 16)
        Me.TreeView1.Name = "TreeView1"
        TreeNode13.Name = "ノード0"
        TreeNode13.NodeFont = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        TreeNode13.Text = "インターフェース"
        TreeNode14.Name = "ノード1"
        TreeNode14.NodeFont = New System.Drawing.Font("Meiryo UI", 9.75!)
        TreeNode14.Text = "保存"
        TreeNode15.Name = "ノード2"
        TreeNode15.NodeFont = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        TreeNode15.Text = "ソフトウェアリミッター"
        TreeNode16.Name = "ノード3"
        TreeNode16.NodeFont = New System.Drawing.Font("Meiryo UI", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        TreeNode16.Text = "ビューア"
        Me.TreeView1.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode13, TreeNode14, TreeNode15, TreeNode16})
        Me.TreeView1.ShowLines = False
        Me.TreeView1.ShowRootLines = False
        Me.TreeView1.Size = New System.Drawing.Size(134, 429)
        Me.TreeView1.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(146, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 461)
        Me.Label8.TabIndex = 20
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(548, 459)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(79, 29)
        Me.btnCancel.TabIndex = 22
        Me.btnCancel.Text = "キャンセル"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'btnOk
        '
        Me.btnOk.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnOk.Location = New System.Drawing.Point(463, 459)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(79, 29)
        Me.btnOk.TabIndex = 21
        Me.btnOk.Text = "OK"
        Me.btnOk.UseVisualStyleBackColor = True
        '
        'TabPage4
        '
        Me.TabPage4.AutoScroll = True
        Me.TabPage4.AutoScrollMargin = New System.Drawing.Size(0, 15)
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage4.Controls.Add(Me.GroupBox5)
        Me.TabPage4.Controls.Add(Me.GroupBox4)
        Me.TabPage4.Location = New System.Drawing.Point(22, 4)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(468, 429)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "TabPage4"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Button1)
        Me.GroupBox5.Controls.Add(Me.RadioButton6)
        Me.GroupBox5.Controls.Add(Me.RadioButton5)
        Me.GroupBox5.Controls.Add(Me.RadioButton4)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.LblRealFrmCol)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.LblRealCurrCol)
        Me.GroupBox5.Controls.Add(Me.LblRealVoltCol)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.Controls.Add(Me.Label32)
        Me.GroupBox5.Controls.Add(Me.LblRealGridCol)
        Me.GroupBox5.Controls.Add(Me.Label34)
        Me.GroupBox5.Controls.Add(Me.LblRealBackCol)
        Me.GroupBox5.Controls.Add(Me.Label36)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.LblRealVoltMin)
        Me.GroupBox5.Controls.Add(Me.LblRealCurrMin)
        Me.GroupBox5.Controls.Add(Me.LblRealVoltMid)
        Me.GroupBox5.Controls.Add(Me.LblRealCurrMid)
        Me.GroupBox5.Controls.Add(Me.LblRealCurrMax)
        Me.GroupBox5.Controls.Add(Me.LblRealVoltMax)
        Me.GroupBox5.Controls.Add(Me.LblRealVolt)
        Me.GroupBox5.Controls.Add(Me.LblRealCurr)
        Me.GroupBox5.Controls.Add(Me.Chart2)
        Me.GroupBox5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(19, 323)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(415, 300)
        Me.GroupBox5.TabIndex = 1
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "リアルタイムビューア"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(22, 264)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(70, 26)
        Me.Button1.TabIndex = 48
        Me.Button1.Text = "デフォルト"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Checked = True
        Me.RadioButton6.Location = New System.Drawing.Point(318, 234)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(85, 19)
        Me.RadioButton6.TabIndex = 47
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.Text = "電圧＋電流"
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(238, 234)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(49, 19)
        Me.RadioButton5.TabIndex = 46
        Me.RadioButton5.Text = "電流"
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(159, 234)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(49, 19)
        Me.RadioButton4.TabIndex = 45
        Me.RadioButton4.Text = "電圧"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(19, 236)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(55, 15)
        Me.Label26.TabIndex = 44
        Me.Label26.Text = "波形表示"
        '
        'LblRealFrmCol
        '
        Me.LblRealFrmCol.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealFrmCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRealFrmCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblRealFrmCol.Location = New System.Drawing.Point(91, 35)
        Me.LblRealFrmCol.Name = "LblRealFrmCol"
        Me.LblRealFrmCol.Size = New System.Drawing.Size(54, 19)
        Me.LblRealFrmCol.TabIndex = 41
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(19, 36)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(66, 15)
        Me.Label28.TabIndex = 40
        Me.Label28.Text = "ビューア背景"
        '
        'LblRealCurrCol
        '
        Me.LblRealCurrCol.BackColor = System.Drawing.Color.Orange
        Me.LblRealCurrCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRealCurrCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblRealCurrCol.Location = New System.Drawing.Point(91, 195)
        Me.LblRealCurrCol.Name = "LblRealCurrCol"
        Me.LblRealCurrCol.Size = New System.Drawing.Size(54, 19)
        Me.LblRealCurrCol.TabIndex = 39
        '
        'LblRealVoltCol
        '
        Me.LblRealVoltCol.BackColor = System.Drawing.Color.DodgerBlue
        Me.LblRealVoltCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRealVoltCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblRealVoltCol.Location = New System.Drawing.Point(91, 155)
        Me.LblRealVoltCol.Name = "LblRealVoltCol"
        Me.LblRealVoltCol.Size = New System.Drawing.Size(54, 19)
        Me.LblRealVoltCol.TabIndex = 38
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(19, 196)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(55, 15)
        Me.Label31.TabIndex = 37
        Me.Label31.Text = "電流波形"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(19, 156)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(55, 15)
        Me.Label32.TabIndex = 36
        Me.Label32.Text = "電圧波形"
        '
        'LblRealGridCol
        '
        Me.LblRealGridCol.BackColor = System.Drawing.Color.Black
        Me.LblRealGridCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRealGridCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblRealGridCol.Location = New System.Drawing.Point(91, 115)
        Me.LblRealGridCol.Name = "LblRealGridCol"
        Me.LblRealGridCol.Size = New System.Drawing.Size(54, 19)
        Me.LblRealGridCol.TabIndex = 35
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(19, 116)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(43, 15)
        Me.Label34.TabIndex = 34
        Me.Label34.Text = "補助線"
        '
        'LblRealBackCol
        '
        Me.LblRealBackCol.BackColor = System.Drawing.Color.White
        Me.LblRealBackCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblRealBackCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblRealBackCol.Location = New System.Drawing.Point(91, 75)
        Me.LblRealBackCol.Name = "LblRealBackCol"
        Me.LblRealBackCol.Size = New System.Drawing.Size(54, 19)
        Me.LblRealBackCol.TabIndex = 33
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(19, 76)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 15)
        Me.Label36.TabIndex = 32
        Me.Label36.Text = "グラフ背景"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(259, 17)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(51, 15)
        Me.Label25.TabIndex = 23
        Me.Label25.Text = "プレビュー"
        '
        'LblRealVoltMin
        '
        Me.LblRealVoltMin.AutoSize = True
        Me.LblRealVoltMin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealVoltMin.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealVoltMin.Location = New System.Drawing.Point(LBLVOLT_LOCA_X, 189)
        Me.LblRealVoltMin.Name = "LblRealVoltMin"
        Me.LblRealVoltMin.Size = New System.Drawing.Size(8, 7)
        Me.LblRealVoltMin.TabIndex = 31
        Me.LblRealVoltMin.Text = "0"
        '
        'LblRealCurrMin
        '
        Me.LblRealCurrMin.AutoSize = True
        Me.LblRealCurrMin.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealCurrMin.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealCurrMin.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 189)
        Me.LblRealCurrMin.Name = "LblRealCurrMin"
        Me.LblRealCurrMin.Size = New System.Drawing.Size(8, 7)
        Me.LblRealCurrMin.TabIndex = 30
        Me.LblRealCurrMin.Text = "0"
        '
        'LblRealVoltMid
        '
        Me.LblRealVoltMid.AutoSize = True
        Me.LblRealVoltMid.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealVoltMid.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealVoltMid.Location = New System.Drawing.Point(LBLVOLT_LOCA_X, 120)
        Me.LblRealVoltMid.Name = "LblRealVoltMid"
        Me.LblRealVoltMid.Size = New System.Drawing.Size(12, 7)
        Me.LblRealVoltMid.TabIndex = 29
        Me.LblRealVoltMid.Text = "50"
        '
        'LblRealCurrMid
        '
        Me.LblRealCurrMid.AutoSize = True
        Me.LblRealCurrMid.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealCurrMid.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealCurrMid.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 120)
        Me.LblRealCurrMid.Name = "LblRealCurrMid"
        Me.LblRealCurrMid.Size = New System.Drawing.Size(12, 7)
        Me.LblRealCurrMid.TabIndex = 28
        Me.LblRealCurrMid.Text = "50"
        '
        'LblRealCurrMax
        '
        Me.LblRealCurrMax.AutoSize = True
        Me.LblRealCurrMax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealCurrMax.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealCurrMax.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 53)
        Me.LblRealCurrMax.Name = "LblRealCurrMax"
        Me.LblRealCurrMax.Size = New System.Drawing.Size(16, 7)
        Me.LblRealCurrMax.TabIndex = 27
        Me.LblRealCurrMax.Text = "100"
        '
        'LblRealVoltMax
        '
        Me.LblRealVoltMax.AutoSize = True
        Me.LblRealVoltMax.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealVoltMax.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealVoltMax.Location = New System.Drawing.Point(161, 53)
        Me.LblRealVoltMax.Name = "LblRealVoltMax"
        Me.LblRealVoltMax.Size = New System.Drawing.Size(16, 7)
        Me.LblRealVoltMax.TabIndex = 26
        Me.LblRealVoltMax.Text = "100"
        '
        'LblRealVolt
        '
        Me.LblRealVolt.AutoSize = True
        Me.LblRealVolt.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealVolt.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealVolt.Location = New System.Drawing.Point(LBLVOLT_LOCA_X, 40)
        Me.LblRealVolt.Name = "LblRealVolt"
        Me.LblRealVolt.Size = New System.Drawing.Size(12, 7)
        Me.LblRealVolt.TabIndex = 25
        Me.LblRealVolt.Text = "[V]"
        '
        'LblRealCurr
        '
        Me.LblRealCurr.AutoSize = True
        Me.LblRealCurr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblRealCurr.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblRealCurr.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 40)
        Me.LblRealCurr.Name = "LblRealCurr"
        Me.LblRealCurr.Size = New System.Drawing.Size(12, 7)
        Me.LblRealCurr.TabIndex = 24
        Me.LblRealCurr.Text = "[A]"
        '
        'Chart2
        '
        Me.Chart2.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Chart2.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart2.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea5.AxisX.Interval = 10.0R
        ChartArea5.AxisX.LabelAutoFitMaxFontSize = 5
        ChartArea5.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea5.AxisX.LabelStyle.Interval = 50.0R
        ChartArea5.AxisX.MajorGrid.Interval = 100.0R
        ChartArea5.AxisX.MajorTickMark.Enabled = False
        ChartArea5.AxisX.Maximum = 100.0R
        ChartArea5.AxisX.Minimum = 0.0R
        ChartArea5.AxisX.MinorGrid.Enabled = True
        ChartArea5.AxisX.MinorGrid.Interval = 10.0R
        ChartArea5.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisX2.Interval = 10.0R
        ChartArea5.AxisX2.Maximum = 100.0R
        ChartArea5.AxisX2.Minimum = 0.0R
        ChartArea5.AxisY.Interval = 25.0R
        ChartArea5.AxisY.LabelAutoFitMaxFontSize = 5
        ChartArea5.AxisY.LabelAutoFitMinFontSize = 5
        ChartArea5.AxisY.LabelStyle.Enabled = False
        ChartArea5.AxisY.MajorGrid.Interval = 100.0R
        ChartArea5.AxisY.MajorTickMark.Enabled = False
        ChartArea5.AxisY.Maximum = 100.0R
        ChartArea5.AxisY.MaximumAutoSize = 80.0!
        ChartArea5.AxisY.Minimum = 0.0R
        ChartArea5.AxisY.MinorGrid.Enabled = True
        ChartArea5.AxisY.MinorGrid.Interval = 25.0R
        ChartArea5.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea5.AxisY2.Interval = 25.0R
        ChartArea5.AxisY2.Maximum = 100.0R
        ChartArea5.AxisY2.Minimum = 0.0R
        ChartArea5.BackColor = System.Drawing.Color.White
        ChartArea5.Name = "ChartArea1"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 86.0!
        ChartArea5.Position.Width = 82.0!
        ChartArea5.Position.X = 11.0!
        ChartArea5.Position.Y = 11.0!
        Me.Chart2.ChartAreas.Add(ChartArea5)
        Legend5.Enabled = False
        Legend5.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend5)
        Me.Chart2.Location = New System.Drawing.Point(160, 35)
        Me.Chart2.Name = "Chart2"
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Legend = "Legend1"
        Series9.Name = "Series1"
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Legend = "Legend1"
        Series10.Name = "Series2"
        Me.Chart2.Series.Add(Series9)
        Me.Chart2.Series.Add(Series10)
        Me.Chart2.Size = New System.Drawing.Size(248, 179)
        Me.Chart2.TabIndex = 23
        Me.Chart2.Text = "Chart2"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.RadioButton3)
        Me.GroupBox4.Controls.Add(Me.RadioButton2)
        Me.GroupBox4.Controls.Add(Me.RadioButton1)
        Me.GroupBox4.Controls.Add(Me.LblProgVoltMin)
        Me.GroupBox4.Controls.Add(Me.LblProgCurrMin)
        Me.GroupBox4.Controls.Add(Me.LblProgVoltMid)
        Me.GroupBox4.Controls.Add(Me.LblProgCurrMid)
        Me.GroupBox4.Controls.Add(Me.LblProgCurrMax)
        Me.GroupBox4.Controls.Add(Me.LblProgVoltMax)
        Me.GroupBox4.Controls.Add(Me.LblProgVolt)
        Me.GroupBox4.Controls.Add(Me.LblProgCurr)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.LblProgFrmCol)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.LblProgCurrCol)
        Me.GroupBox4.Controls.Add(Me.LblProgVoltCol)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label15)
        Me.GroupBox4.Controls.Add(Me.LblProgGridCol)
        Me.GroupBox4.Controls.Add(Me.Label13)
        Me.GroupBox4.Controls.Add(Me.Label12)
        Me.GroupBox4.Controls.Add(Me.Chart1)
        Me.GroupBox4.Controls.Add(Me.LblProgBackCol)
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(19, 17)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(415, 300)
        Me.GroupBox4.TabIndex = 0
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "プログラムデータビューア"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(22, 264)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(70, 26)
        Me.Button2.TabIndex = 49
        Me.Button2.Text = "デフォルト"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Checked = True
        Me.RadioButton3.Location = New System.Drawing.Point(318, 234)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(85, 19)
        Me.RadioButton3.TabIndex = 25
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "電圧＋電流"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(238, 234)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(49, 19)
        Me.RadioButton2.TabIndex = 24
        Me.RadioButton2.Text = "電流"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(159, 234)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(49, 19)
        Me.RadioButton1.TabIndex = 23
        Me.RadioButton1.Text = "電圧"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'LblProgVoltMin
        '
        Me.LblProgVoltMin.AutoSize = True
        Me.LblProgVoltMin.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgVoltMin.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgVoltMin.Location = New System.Drawing.Point(LBLVOLT_LOCA_X, 189)
        Me.LblProgVoltMin.Name = "LblProgVoltMin"
        Me.LblProgVoltMin.Size = New System.Drawing.Size(8, 7)
        Me.LblProgVoltMin.TabIndex = 22
        Me.LblProgVoltMin.Text = "0"
        '
        'LblProgCurrMin
        '
        Me.LblProgCurrMin.AutoSize = True
        Me.LblProgCurrMin.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgCurrMin.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgCurrMin.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 189)
        Me.LblProgCurrMin.Name = "LblProgCurrMin"
        Me.LblProgCurrMin.Size = New System.Drawing.Size(8, 7)
        Me.LblProgCurrMin.TabIndex = 21
        Me.LblProgCurrMin.Text = "0"
        '
        'LblProgVoltMid
        '
        Me.LblProgVoltMid.AutoSize = True
        Me.LblProgVoltMid.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgVoltMid.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgVoltMid.Location = New System.Drawing.Point(LBLVOLT_LOCA_X, 120)
        Me.LblProgVoltMid.Name = "LblProgVoltMid"
        Me.LblProgVoltMid.Size = New System.Drawing.Size(12, 7)
        Me.LblProgVoltMid.TabIndex = 20
        Me.LblProgVoltMid.Text = "50"
        '
        'LblProgCurrMid
        '
        Me.LblProgCurrMid.AutoSize = True
        Me.LblProgCurrMid.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgCurrMid.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgCurrMid.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 120)
        Me.LblProgCurrMid.Name = "LblProgCurrMid"
        Me.LblProgCurrMid.Size = New System.Drawing.Size(12, 7)
        Me.LblProgCurrMid.TabIndex = 19
        Me.LblProgCurrMid.Text = "50"
        '
        'LblProgCurrMax
        '
        Me.LblProgCurrMax.AutoSize = True
        Me.LblProgCurrMax.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgCurrMax.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgCurrMax.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 53)
        Me.LblProgCurrMax.Name = "LblProgCurrMax"
        Me.LblProgCurrMax.Size = New System.Drawing.Size(16, 7)
        Me.LblProgCurrMax.TabIndex = 18
        Me.LblProgCurrMax.Text = "100"
        '
        'LblProgVoltMax
        '
        Me.LblProgVoltMax.AutoSize = True
        Me.LblProgVoltMax.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgVoltMax.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgVoltMax.Location = New System.Drawing.Point(161, 53)
        Me.LblProgVoltMax.Name = "LblProgVoltMax"
        Me.LblProgVoltMax.Size = New System.Drawing.Size(16, 7)
        Me.LblProgVoltMax.TabIndex = 17
        Me.LblProgVoltMax.Text = "100"
        '
        'LblProgVolt
        '
        Me.LblProgVolt.AutoSize = True
        Me.LblProgVolt.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgVolt.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgVolt.Location = New System.Drawing.Point(LBLVOLT_LOCA_X, 40)
        Me.LblProgVolt.Name = "LblProgVolt"
        Me.LblProgVolt.Size = New System.Drawing.Size(12, 7)
        Me.LblProgVolt.TabIndex = 16
        Me.LblProgVolt.Text = "[V]"
        '
        'LblProgCurr
        '
        Me.LblProgCurr.AutoSize = True
        Me.LblProgCurr.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgCurr.Font = New System.Drawing.Font("MS UI Gothic", 5.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblProgCurr.Location = New System.Drawing.Point(LBLCURR_LOCA_X, 40)
        Me.LblProgCurr.Name = "LblProgCurr"
        Me.LblProgCurr.Size = New System.Drawing.Size(12, 7)
        Me.LblProgCurr.TabIndex = 15
        Me.LblProgCurr.Text = "[A]"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(18, 236)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(55, 15)
        Me.Label21.TabIndex = 14
        Me.Label21.Text = "波形表示"
        '
        'LblProgFrmCol
        '
        Me.LblProgFrmCol.BackColor = System.Drawing.Color.PowderBlue
        Me.LblProgFrmCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProgFrmCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblProgFrmCol.Location = New System.Drawing.Point(91, 35)
        Me.LblProgFrmCol.Name = "LblProgFrmCol"
        Me.LblProgFrmCol.Size = New System.Drawing.Size(54, 19)
        Me.LblProgFrmCol.TabIndex = 11
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(18, 36)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(66, 15)
        Me.Label19.TabIndex = 10
        Me.Label19.Text = "ビューア背景"
        '
        'LblProgCurrCol
        '
        Me.LblProgCurrCol.BackColor = System.Drawing.Color.Orange
        Me.LblProgCurrCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProgCurrCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblProgCurrCol.Location = New System.Drawing.Point(90, 195)
        Me.LblProgCurrCol.Name = "LblProgCurrCol"
        Me.LblProgCurrCol.Size = New System.Drawing.Size(54, 19)
        Me.LblProgCurrCol.TabIndex = 9
        '
        'LblProgVoltCol
        '
        Me.LblProgVoltCol.BackColor = System.Drawing.Color.DodgerBlue
        Me.LblProgVoltCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProgVoltCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblProgVoltCol.Location = New System.Drawing.Point(90, 155)
        Me.LblProgVoltCol.Name = "LblProgVoltCol"
        Me.LblProgVoltCol.Size = New System.Drawing.Size(54, 19)
        Me.LblProgVoltCol.TabIndex = 8
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(18, 196)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, 15)
        Me.Label16.TabIndex = 7
        Me.Label16.Text = "電流波形"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(18, 156)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(55, 15)
        Me.Label15.TabIndex = 6
        Me.Label15.Text = "電圧波形"
        '
        'LblProgGridCol
        '
        Me.LblProgGridCol.BackColor = System.Drawing.Color.Black
        Me.LblProgGridCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProgGridCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblProgGridCol.Location = New System.Drawing.Point(90, 115)
        Me.LblProgGridCol.Name = "LblProgGridCol"
        Me.LblProgGridCol.Size = New System.Drawing.Size(54, 19)
        Me.LblProgGridCol.TabIndex = 5
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(18, 116)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 15)
        Me.Label13.TabIndex = 4
        Me.Label13.Text = "補助線"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(259, 17)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(51, 15)
        Me.Label12.TabIndex = 3
        Me.Label12.Text = "プレビュー"
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.PowderBlue
        Me.Chart1.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart1.BorderlineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea6.AxisX.Interval = 10.0R
        ChartArea6.AxisX.LabelAutoFitMaxFontSize = 5
        ChartArea6.AxisX.LabelAutoFitMinFontSize = 5
        ChartArea6.AxisX.MajorGrid.Interval = 100.0R
        ChartArea6.AxisX.MajorTickMark.Enabled = False
        ChartArea6.AxisX.Maximum = 100.0R
        ChartArea6.AxisX.Minimum = 0.0R
        ChartArea6.AxisX.MinorGrid.Enabled = True
        ChartArea6.AxisX.MinorGrid.Interval = 10.0R
        ChartArea6.AxisX.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea6.AxisX2.Interval = 10.0R
        ChartArea6.AxisX2.Maximum = 100.0R
        ChartArea6.AxisX2.Minimum = 0.0R
        ChartArea6.AxisY.Interval = 25.0R
        ChartArea6.AxisY.LabelAutoFitMaxFontSize = 5
        ChartArea6.AxisY.LabelAutoFitMinFontSize = 5
        ChartArea6.AxisY.LabelStyle.Enabled = False
        ChartArea6.AxisY.MajorGrid.Interval = 100.0R
        ChartArea6.AxisY.MajorTickMark.Enabled = False
        ChartArea6.AxisY.Maximum = 100.0R
        ChartArea6.AxisY.MaximumAutoSize = 80.0!
        ChartArea6.AxisY.Minimum = 0.0R
        ChartArea6.AxisY.MinorGrid.Enabled = True
        ChartArea6.AxisY.MinorGrid.Interval = 25.0R
        ChartArea6.AxisY.MinorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea6.AxisY2.Interval = 25.0R
        ChartArea6.AxisY2.Maximum = 100.0R
        ChartArea6.AxisY2.Minimum = 0.0R
        ChartArea6.BackColor = System.Drawing.Color.White
        ChartArea6.Name = "ChartArea1"
        ChartArea6.Position.Auto = False
        ChartArea6.Position.Height = 86.0!
        ChartArea6.Position.Width = 82.0!
        ChartArea6.Position.X = 11.0!
        ChartArea6.Position.Y = 11.0!
        Me.Chart1.ChartAreas.Add(ChartArea6)
        Legend6.Enabled = False
        Legend6.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend6)
        Me.Chart1.Location = New System.Drawing.Point(160, 35)
        Me.Chart1.Name = "Chart1"
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Legend = "Legend1"
        Series11.Name = "Series1"
        Series12.ChartArea = "ChartArea1"
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series12.Legend = "Legend1"
        Series12.Name = "Series2"
        Me.Chart1.Series.Add(Series11)
        Me.Chart1.Series.Add(Series12)
        Me.Chart1.Size = New System.Drawing.Size(248, 179)
        Me.Chart1.TabIndex = 2
        Me.Chart1.Text = "Chart1"
        '
        'LblProgBackCol
        '
        Me.LblProgBackCol.BackColor = System.Drawing.Color.White
        Me.LblProgBackCol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblProgBackCol.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LblProgBackCol.Location = New System.Drawing.Point(90, 75)
        Me.LblProgBackCol.Name = "LblProgBackCol"
        Me.LblProgBackCol.Size = New System.Drawing.Size(54, 19)
        Me.LblProgBackCol.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 76)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(56, 15)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "グラフ背景"
        '
        'TabPage3
        '
        Me.TabPage3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.GroupBox8)
        Me.TabPage3.Controls.Add(Me.GroupBox6)
        Me.TabPage3.Location = New System.Drawing.Point(22, 4)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(468, 429)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "TabPage3"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(19, 24)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(401, 15)
        Me.Label22.TabIndex = 8
        Me.Label22.Text = "定値制御とプログラム制御の設定電圧値／設定電流値の入力範囲を制限します。"
        '
        'GroupBox8
        '
        Me.GroupBox8.Controls.Add(Me.Label29)
        Me.GroupBox8.Controls.Add(Me.Label17)
        Me.GroupBox8.Controls.Add(Me.Label30)
        Me.GroupBox8.Controls.Add(Me.Label24)
        Me.GroupBox8.Controls.Add(Me.chkSoftCurrLim)
        Me.GroupBox8.Controls.Add(Me.txtSoftCurrmin)
        Me.GroupBox8.Controls.Add(Me.txtSoftCurrMAX)
        Me.GroupBox8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox8.Location = New System.Drawing.Point(19, 179)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Size = New System.Drawing.Size(420, 100)
        Me.GroupBox8.TabIndex = 5
        Me.GroupBox8.TabStop = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Enabled = False
        Me.Label29.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(241, 33)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(31, 15)
        Me.Label29.TabIndex = 9
        Me.Label29.Text = "上限"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Enabled = False
        Me.Label17.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(361, 57)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(25, 15)
        Me.Label17.TabIndex = 4
        Me.Label17.Text = "[A]"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Enabled = False
        Me.Label30.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(32, 33)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(31, 15)
        Me.Label30.TabIndex = 8
        Me.Label30.Text = "下限"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Enabled = False
        Me.Label24.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(152, 57)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 15)
        Me.Label24.TabIndex = 4
        Me.Label24.Text = "[A]"
        '
        'chkSoftCurrLim
        '
        Me.chkSoftCurrLim.AutoSize = True
        Me.chkSoftCurrLim.BackColor = System.Drawing.SystemColors.Window
        Me.chkSoftCurrLim.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSoftCurrLim.Location = New System.Drawing.Point(12, 1)
        Me.chkSoftCurrLim.Name = "chkSoftCurrLim"
        Me.chkSoftCurrLim.Size = New System.Drawing.Size(200, 19)
        Me.chkSoftCurrLim.TabIndex = 0
        Me.chkSoftCurrLim.Text = "電流ソフトウェアリミッターを有効にする"
        Me.chkSoftCurrLim.UseVisualStyleBackColor = False
        '
        'txtSoftCurrmin
        '
        Me.txtSoftCurrmin.Enabled = False
        Me.txtSoftCurrmin.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSoftCurrmin.Location = New System.Drawing.Point(35, 54)
        Me.txtSoftCurrmin.Name = "txtSoftCurrmin"
        Me.txtSoftCurrmin.Size = New System.Drawing.Size(111, 23)
        Me.txtSoftCurrmin.TabIndex = 1
        '
        'txtSoftCurrMAX
        '
        Me.txtSoftCurrMAX.Enabled = False
        Me.txtSoftCurrMAX.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSoftCurrMAX.Location = New System.Drawing.Point(244, 54)
        Me.txtSoftCurrMAX.Name = "txtSoftCurrMAX"
        Me.txtSoftCurrMAX.Size = New System.Drawing.Size(111, 23)
        Me.txtSoftCurrMAX.TabIndex = 1
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label20)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.chkSoftVoltLim)
        Me.GroupBox6.Controls.Add(Me.Label27)
        Me.GroupBox6.Controls.Add(Me.Label14)
        Me.GroupBox6.Controls.Add(Me.txtSoftVoltmin)
        Me.GroupBox6.Controls.Add(Me.txtSoftVoltMAX)
        Me.GroupBox6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox6.Location = New System.Drawing.Point(19, 62)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(420, 100)
        Me.GroupBox6.TabIndex = 4
        Me.GroupBox6.TabStop = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Enabled = False
        Me.Label20.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(241, 33)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 15)
        Me.Label20.TabIndex = 7
        Me.Label20.Text = "上限"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Enabled = False
        Me.Label18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(32, 33)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(31, 15)
        Me.Label18.TabIndex = 6
        Me.Label18.Text = "下限"
        '
        'chkSoftVoltLim
        '
        Me.chkSoftVoltLim.AutoSize = True
        Me.chkSoftVoltLim.BackColor = System.Drawing.SystemColors.Window
        Me.chkSoftVoltLim.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkSoftVoltLim.Location = New System.Drawing.Point(12, 1)
        Me.chkSoftVoltLim.Name = "chkSoftVoltLim"
        Me.chkSoftVoltLim.Size = New System.Drawing.Size(200, 19)
        Me.chkSoftVoltLim.TabIndex = 5
        Me.chkSoftVoltLim.Text = "電圧ソフトウェアリミッターを有効にする"
        Me.chkSoftVoltLim.UseVisualStyleBackColor = False
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Enabled = False
        Me.Label27.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(361, 57)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(25, 15)
        Me.Label27.TabIndex = 4
        Me.Label27.Text = "[V]"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Enabled = False
        Me.Label14.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(152, 57)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(25, 15)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "[V]"
        '
        'txtSoftVoltmin
        '
        Me.txtSoftVoltmin.Enabled = False
        Me.txtSoftVoltmin.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSoftVoltmin.Location = New System.Drawing.Point(35, 54)
        Me.txtSoftVoltmin.Name = "txtSoftVoltmin"
        Me.txtSoftVoltmin.Size = New System.Drawing.Size(111, 23)
        Me.txtSoftVoltmin.TabIndex = 1
        '
        'txtSoftVoltMAX
        '
        Me.txtSoftVoltMAX.Enabled = False
        Me.txtSoftVoltMAX.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtSoftVoltMAX.Location = New System.Drawing.Point(244, 54)
        Me.txtSoftVoltMAX.Name = "txtSoftVoltMAX"
        Me.txtSoftVoltMAX.Size = New System.Drawing.Size(111, 23)
        Me.txtSoftVoltMAX.TabIndex = 1
        '
        'TabPage2
        '
        Me.TabPage2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage2.Controls.Add(Me.GroupBox3)
        Me.TabPage2.Location = New System.Drawing.Point(22, 4)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(468, 429)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label35)
        Me.GroupBox3.Controls.Add(Me.chkFileSave)
        Me.GroupBox3.Controls.Add(Me.txtSampSec)
        Me.GroupBox3.Controls.Add(Me.btnSelect)
        Me.GroupBox3.Controls.Add(Me.Label33)
        Me.GroupBox3.Controls.Add(Me.txtFilePath)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(19, 17)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(420, 212)
        Me.GroupBox3.TabIndex = 5
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "計測データ保存設定"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(263, 170)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(23, 15)
        Me.Label35.TabIndex = 14
        Me.Label35.Text = "[s]"
        '
        'chkFileSave
        '
        Me.chkFileSave.AutoSize = True
        Me.chkFileSave.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.chkFileSave.Location = New System.Drawing.Point(16, 35)
        Me.chkFileSave.Name = "chkFileSave"
        Me.chkFileSave.Size = New System.Drawing.Size(173, 19)
        Me.chkFileSave.TabIndex = 8
        Me.chkFileSave.Text = "計測データをファイルに保存する"
        Me.chkFileSave.UseVisualStyleBackColor = True
        '
        'txtSampSec
        '
        Me.txtSampSec.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtSampSec.Location = New System.Drawing.Point(132, 166)
        Me.txtSampSec.MaxLength = 9
        Me.txtSampSec.Name = "txtSampSec"
        Me.txtSampSec.Size = New System.Drawing.Size(119, 25)
        Me.txtSampSec.TabIndex = 13
        '
        'btnSelect
        '
        Me.btnSelect.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnSelect.Location = New System.Drawing.Point(322, 129)
        Me.btnSelect.Name = "btnSelect"
        Me.btnSelect.Size = New System.Drawing.Size(79, 24)
        Me.btnSelect.TabIndex = 7
        Me.btnSelect.Text = "参照"
        Me.btnSelect.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(16, 170)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(84, 15)
        Me.Label33.TabIndex = 12
        Me.Label33.Text = "サンプリング時間"
        '
        'txtFilePath
        '
        Me.txtFilePath.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFilePath.Location = New System.Drawing.Point(16, 94)
        Me.txtFilePath.Name = "txtFilePath"
        Me.txtFilePath.Size = New System.Drawing.Size(385, 25)
        Me.txtFilePath.TabIndex = 7
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(13, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 15)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "計測データ保存先"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.btnDefault)
        Me.TabPage1.Location = New System.Drawing.Point(22, 4)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(468, 429)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmbParity)
        Me.GroupBox1.Controls.Add(Me.cmbBitrate)
        Me.GroupBox1.Controls.Add(Me.cmbPortName)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.rbSerial)
        Me.GroupBox1.Location = New System.Drawing.Point(19, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(420, 145)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cmbParity
        '
        Me.cmbParity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbParity.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbParity.FormattingEnabled = True
        Me.cmbParity.Location = New System.Drawing.Point(251, 102)
        Me.cmbParity.Name = "cmbParity"
        Me.cmbParity.Size = New System.Drawing.Size(135, 26)
        Me.cmbParity.TabIndex = 9
        '
        'cmbBitrate
        '
        Me.cmbBitrate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbBitrate.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbBitrate.FormattingEnabled = True
        Me.cmbBitrate.Location = New System.Drawing.Point(251, 61)
        Me.cmbBitrate.Name = "cmbBitrate"
        Me.cmbBitrate.Size = New System.Drawing.Size(135, 26)
        Me.cmbBitrate.TabIndex = 9
        '
        'cmbPortName
        '
        Me.cmbPortName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPortName.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cmbPortName.FormattingEnabled = True
        Me.cmbPortName.Location = New System.Drawing.Point(251, 20)
        Me.cmbPortName.Name = "cmbPortName"
        Me.cmbPortName.Size = New System.Drawing.Size(135, 26)
        Me.cmbPortName.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(155, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(56, 18)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "パリティ"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(155, 65)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 18)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "ビットレート"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(138, 53)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(0, 18)
        Me.Label2.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(155, 26)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 18)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "ポート"
        '
        'rbSerial
        '
        Me.rbSerial.AutoSize = True
        Me.rbSerial.Checked = True
        Me.rbSerial.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbSerial.Location = New System.Drawing.Point(19, 22)
        Me.rbSerial.Name = "rbSerial"
        Me.rbSerial.Size = New System.Drawing.Size(98, 22)
        Me.rbSerial.TabIndex = 3
        Me.rbSerial.TabStop = True
        Me.rbSerial.Text = "シリアル通信"
        Me.rbSerial.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.txtHostPort)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtHostIp)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.rbTcpip)
        Me.GroupBox2.Location = New System.Drawing.Point(19, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(420, 97)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'txtHostPort
        '
        Me.txtHostPort.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHostPort.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHostPort.Location = New System.Drawing.Point(251, 57)
        Me.txtHostPort.Name = "txtHostPort"
        Me.txtHostPort.Size = New System.Drawing.Size(136, 25)
        Me.txtHostPort.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(155, 60)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 18)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "TCPポート番号"
        '
        'txtHostIp
        '
        Me.txtHostIp.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtHostIp.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.txtHostIp.Location = New System.Drawing.Point(251, 19)
        Me.txtHostIp.Name = "txtHostIp"
        Me.txtHostIp.Size = New System.Drawing.Size(136, 25)
        Me.txtHostIp.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(155, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 18)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "ホスト"
        '
        'rbTcpip
        '
        Me.rbTcpip.AutoSize = True
        Me.rbTcpip.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.rbTcpip.Location = New System.Drawing.Point(19, 22)
        Me.rbTcpip.Name = "rbTcpip"
        Me.rbTcpip.Size = New System.Drawing.Size(66, 22)
        Me.rbTcpip.TabIndex = 2
        Me.rbTcpip.TabStop = True
        Me.rbTcpip.Text = "TCP/IP"
        Me.rbTcpip.UseVisualStyleBackColor = True
        '
        'btnDefault
        '
        Me.btnDefault.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnDefault.Location = New System.Drawing.Point(19, 281)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(79, 26)
        Me.btnDefault.TabIndex = 7
        Me.btnDefault.Text = "デフォルト"
        Me.btnDefault.UseVisualStyleBackColor = True
        '
        'TabControl1
        '
        Me.TabControl1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(137, 12)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(494, 437)
        Me.TabControl1.TabIndex = 10
        Me.TabControl1.TabStop = False
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(121, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(510, 10)
        Me.Label11.TabIndex = 23
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(10, 1)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 5
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(643, 500)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TreeView1)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfig"
        Me.Text = "環境設定"
        Me.TopMost = True
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
