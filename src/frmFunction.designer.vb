Partial Class frmFunction
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmFunction))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CmbSystContCurrIsol = New System.Windows.Forms.ComboBox()
        Me.LblSystContCurrIsol = New System.Windows.Forms.Label()
        Me.LblSystContVoltIsol = New System.Windows.Forms.Label()
        Me.CmbSystContVoltIsol = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LblOutpMode = New System.Windows.Forms.Label()
        Me.LblSystTripMode = New System.Windows.Forms.Label()
        Me.LblFwVer = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtOutpDelOff = New System.Windows.Forms.TextBox()
        Me.TxtOutpDelOn = New System.Windows.Forms.TextBox()
        Me.TxtCurrSlewFall = New System.Windows.Forms.TextBox()
        Me.TxtCurrSlewRis = New System.Windows.Forms.TextBox()
        Me.TxtVoltSlewFall = New System.Windows.Forms.TextBox()
        Me.TxtVoltSlewRis = New System.Windows.Forms.TextBox()
        Me.CmbSystFan = New System.Windows.Forms.ComboBox()
        Me.CmbMeasCorrMode = New System.Windows.Forms.ComboBox()
        Me.CmbMeasMvav = New System.Windows.Forms.ComboBox()
        Me.CmbOutpExtMode = New System.Windows.Forms.ComboBox()
        Me.CmbSystTripMode = New System.Windows.Forms.ComboBox()
        Me.CmbOutpMode = New System.Windows.Forms.ComboBox()
        Me.CmbSystSink = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LblSystCommSerPar = New System.Windows.Forms.Label()
        Me.LblSystCommSerBaud = New System.Windows.Forms.Label()
        Me.LblDevAddr = New System.Windows.Forms.Label()
        Me.LblCmdType = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.TxtRes = New System.Windows.Forms.TextBox()
        Me.CmbAlmContPl = New System.Windows.Forms.ComboBox()
        Me.LblSystSer = New System.Windows.Forms.Label()
        Me.CmbAlmContCc = New System.Windows.Forms.ComboBox()
        Me.CmbAlmContCv = New System.Windows.Forms.ComboBox()
        Me.CmbSystSer = New System.Windows.Forms.ComboBox()
        Me.CmbSystContCurrMode = New System.Windows.Forms.ComboBox()
        Me.CmbSystContVoltMode = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.CmbMemRecMode = New System.Windows.Forms.ComboBox()
        Me.CmbSystKeylMode = New System.Windows.Forms.ComboBox()
        Me.CmbSystMonMode = New System.Windows.Forms.ComboBox()
        Me.CmbOutpHot = New System.Windows.Forms.ComboBox()
        Me.CmbSystPresMode = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.btnClosed = New System.Windows.Forms.Button()
        Me.btnFncOpen = New System.Windows.Forms.Button()
        Me.btnFncRcv = New System.Windows.Forms.Button()
        Me.btnFncSave = New System.Windows.Forms.Button()
        Me.btnFncSnd = New System.Windows.Forms.Button()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.txtFncFileName = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.GroupBox2)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.GroupBox4)
        Me.Panel1.Controls.Add(Me.GroupBox5)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Location = New System.Drawing.Point(13, 50)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(478, 394)
        Me.Panel1.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CmbSystContCurrIsol)
        Me.GroupBox2.Controls.Add(Me.LblSystContCurrIsol)
        Me.GroupBox2.Controls.Add(Me.LblSystContVoltIsol)
        Me.GroupBox2.Controls.Add(Me.CmbSystContVoltIsol)
        Me.GroupBox2.Controls.Add(Me.Label42)
        Me.GroupBox2.Controls.Add(Me.Label43)
        Me.GroupBox2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(14, 444)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(431, 95)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "絶縁オプション"
        '
        'CmbSystContCurrIsol
        '
        Me.CmbSystContCurrIsol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystContCurrIsol.FormattingEnabled = True
        Me.CmbSystContCurrIsol.Location = New System.Drawing.Point(242, 57)
        Me.CmbSystContCurrIsol.Name = "CmbSystContCurrIsol"
        Me.CmbSystContCurrIsol.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystContCurrIsol.TabIndex = 18
        '
        'LblSystContCurrIsol
        '
        Me.LblSystContCurrIsol.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblSystContCurrIsol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSystContCurrIsol.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSystContCurrIsol.Location = New System.Drawing.Point(242, 53)
        Me.LblSystContCurrIsol.Name = "LblSystContCurrIsol"
        Me.LblSystContCurrIsol.Size = New System.Drawing.Size(168, 21)
        Me.LblSystContCurrIsol.TabIndex = 36
        Me.LblSystContCurrIsol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSystContCurrIsol.Visible = False
        '
        'LblSystContVoltIsol
        '
        Me.LblSystContVoltIsol.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblSystContVoltIsol.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSystContVoltIsol.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSystContVoltIsol.Location = New System.Drawing.Point(242, 19)
        Me.LblSystContVoltIsol.Name = "LblSystContVoltIsol"
        Me.LblSystContVoltIsol.Size = New System.Drawing.Size(168, 21)
        Me.LblSystContVoltIsol.TabIndex = 36
        Me.LblSystContVoltIsol.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSystContVoltIsol.Visible = False
        '
        'CmbSystContVoltIsol
        '
        Me.CmbSystContVoltIsol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystContVoltIsol.FormattingEnabled = True
        Me.CmbSystContVoltIsol.Location = New System.Drawing.Point(242, 27)
        Me.CmbSystContVoltIsol.Name = "CmbSystContVoltIsol"
        Me.CmbSystContVoltIsol.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystContVoltIsol.TabIndex = 17
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label42.Location = New System.Drawing.Point(15, 60)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(209, 15)
        Me.Label42.TabIndex = 3
        Me.Label42.Text = "定電流(CC) 外部ｱﾅﾛｸﾞ制御信号の絶縁"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label43.Location = New System.Drawing.Point(15, YLOCATION_MARGE)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(209, 15)
        Me.Label43.TabIndex = 3
        Me.Label43.Text = "定電圧(CV) 外部ｱﾅﾛｸﾞ制御信号の絶縁"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LblOutpMode)
        Me.GroupBox1.Controls.Add(Me.LblSystTripMode)
        Me.GroupBox1.Controls.Add(Me.LblFwVer)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.Label35)
        Me.GroupBox1.Controls.Add(Me.Label34)
        Me.GroupBox1.Controls.Add(Me.Label33)
        Me.GroupBox1.Controls.Add(Me.Label32)
        Me.GroupBox1.Controls.Add(Me.TxtOutpDelOff)
        Me.GroupBox1.Controls.Add(Me.TxtOutpDelOn)
        Me.GroupBox1.Controls.Add(Me.TxtCurrSlewFall)
        Me.GroupBox1.Controls.Add(Me.TxtCurrSlewRis)
        Me.GroupBox1.Controls.Add(Me.TxtVoltSlewFall)
        Me.GroupBox1.Controls.Add(Me.TxtVoltSlewRis)
        Me.GroupBox1.Controls.Add(Me.CmbSystFan)
        Me.GroupBox1.Controls.Add(Me.CmbMeasCorrMode)
        Me.GroupBox1.Controls.Add(Me.CmbMeasMvav)
        Me.GroupBox1.Controls.Add(Me.CmbOutpExtMode)
        Me.GroupBox1.Controls.Add(Me.CmbSystTripMode)
        Me.GroupBox1.Controls.Add(Me.CmbOutpMode)
        Me.GroupBox1.Controls.Add(Me.CmbSystSink)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(14, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(431, 428)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "一般的な機能"
        '
        'LblOutpMode
        '
        Me.LblOutpMode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblOutpMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblOutpMode.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblOutpMode.Location = New System.Drawing.Point(242, 83)
        Me.LblOutpMode.Name = "LblOutpMode"
        Me.LblOutpMode.Size = New System.Drawing.Size(168, 21)
        Me.LblOutpMode.TabIndex = 36
        Me.LblOutpMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblOutpMode.Visible = False
        '
        'LblSystTripMode
        '
        Me.LblSystTripMode.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblSystTripMode.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSystTripMode.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSystTripMode.Location = New System.Drawing.Point(242, 285)
        Me.LblSystTripMode.Name = "LblSystTripMode"
        Me.LblSystTripMode.Size = New System.Drawing.Size(168, 21)
        Me.LblSystTripMode.TabIndex = 36
        Me.LblSystTripMode.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSystTripMode.Visible = False
        '
        'LblFwVer
        '
        Me.LblFwVer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblFwVer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblFwVer.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblFwVer.Location = New System.Drawing.Point(242, 27)
        Me.LblFwVer.Name = "LblFwVer"
        Me.LblFwVer.Size = New System.Drawing.Size(168, 21)
        Me.LblFwVer.TabIndex = 36
        Me.LblFwVer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label37.Location = New System.Drawing.Point(384, 270)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(13, 15)
        Me.Label37.TabIndex = 23
        Me.Label37.Text = "s"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label36.Location = New System.Drawing.Point(384, 240)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(13, 15)
        Me.Label36.TabIndex = 22
        Me.Label36.Text = "s"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label35.Location = New System.Drawing.Point(384, 210)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(26, 15)
        Me.Label35.TabIndex = 21
        Me.Label35.Text = "A/s"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label34.Location = New System.Drawing.Point(384, 180)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(26, 15)
        Me.Label34.TabIndex = 20
        Me.Label34.Text = "A/s"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label33.Location = New System.Drawing.Point(384, 150)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(26, 15)
        Me.Label33.TabIndex = 19
        Me.Label33.Text = "V/s"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label32.Location = New System.Drawing.Point(384, 120)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(26, 15)
        Me.Label32.TabIndex = 18
        Me.Label32.Text = "V/s"
        '
        'TxtOutpDelOff
        '
        Me.TxtOutpDelOff.BackColor = System.Drawing.Color.White
        Me.TxtOutpDelOff.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtOutpDelOff.Location = New System.Drawing.Point(242, 267)
        Me.TxtOutpDelOff.MaxLength = 6
        Me.TxtOutpDelOff.Name = "TxtOutpDelOff"
        Me.TxtOutpDelOff.Size = New System.Drawing.Size(136, 23)
        Me.TxtOutpDelOff.TabIndex = 11
        '
        'TxtOutpDelOn
        '
        Me.TxtOutpDelOn.BackColor = System.Drawing.Color.White
        Me.TxtOutpDelOn.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtOutpDelOn.Location = New System.Drawing.Point(242, 237)
        Me.TxtOutpDelOn.MaxLength = 6
        Me.TxtOutpDelOn.Name = "TxtOutpDelOn"
        Me.TxtOutpDelOn.Size = New System.Drawing.Size(136, 23)
        Me.TxtOutpDelOn.TabIndex = 10
        '
        'TxtCurrSlewFall
        '
        Me.TxtCurrSlewFall.BackColor = System.Drawing.Color.White
        Me.TxtCurrSlewFall.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtCurrSlewFall.Location = New System.Drawing.Point(242, 207)
        Me.TxtCurrSlewFall.MaxLength = 6
        Me.TxtCurrSlewFall.Name = "TxtCurrSlewFall"
        Me.TxtCurrSlewFall.Size = New System.Drawing.Size(136, 23)
        Me.TxtCurrSlewFall.TabIndex = 9
        '
        'TxtCurrSlewRis
        '
        Me.TxtCurrSlewRis.BackColor = System.Drawing.Color.White
        Me.TxtCurrSlewRis.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtCurrSlewRis.Location = New System.Drawing.Point(242, 177)
        Me.TxtCurrSlewRis.MaxLength = 6
        Me.TxtCurrSlewRis.Name = "TxtCurrSlewRis"
        Me.TxtCurrSlewRis.Size = New System.Drawing.Size(136, 23)
        Me.TxtCurrSlewRis.TabIndex = 8
        '
        'TxtVoltSlewFall
        '
        Me.TxtVoltSlewFall.BackColor = System.Drawing.Color.White
        Me.TxtVoltSlewFall.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtVoltSlewFall.Location = New System.Drawing.Point(242, 147)
        Me.TxtVoltSlewFall.MaxLength = 6
        Me.TxtVoltSlewFall.Name = "TxtVoltSlewFall"
        Me.TxtVoltSlewFall.Size = New System.Drawing.Size(136, 23)
        Me.TxtVoltSlewFall.TabIndex = 7
        '
        'TxtVoltSlewRis
        '
        Me.TxtVoltSlewRis.BackColor = System.Drawing.Color.White
        Me.TxtVoltSlewRis.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtVoltSlewRis.Location = New System.Drawing.Point(242, 116)
        Me.TxtVoltSlewRis.MaxLength = 6
        Me.TxtVoltSlewRis.Name = "TxtVoltSlewRis"
        Me.TxtVoltSlewRis.Size = New System.Drawing.Size(136, 23)
        Me.TxtVoltSlewRis.TabIndex = 6
        '
        'CmbSystFan
        '
        Me.CmbSystFan.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystFan.DropDownWidth = 168
        Me.CmbSystFan.FormattingEnabled = True
        Me.CmbSystFan.Location = New System.Drawing.Point(242, 397)
        Me.CmbSystFan.Name = "CmbSystFan"
        Me.CmbSystFan.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystFan.TabIndex = 16
        Me.CmbSystFan.Visible = False
        '
        'CmbMeasCorrMode
        '
        Me.CmbMeasCorrMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMeasCorrMode.DropDownWidth = 370
        Me.CmbMeasCorrMode.FormattingEnabled = True
        Me.CmbMeasCorrMode.Location = New System.Drawing.Point(242, 387)
        Me.CmbMeasCorrMode.Name = "CmbMeasCorrMode"
        Me.CmbMeasCorrMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbMeasCorrMode.TabIndex = 15
        '
        'CmbMeasMvav
        '
        Me.CmbMeasMvav.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMeasMvav.FormattingEnabled = True
        Me.CmbMeasMvav.Location = New System.Drawing.Point(242, 357)
        Me.CmbMeasMvav.Name = "CmbMeasMvav"
        Me.CmbMeasMvav.Size = New System.Drawing.Size(168, 23)
        Me.CmbMeasMvav.TabIndex = 14
        '
        'CmbOutpExtMode
        '
        Me.CmbOutpExtMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOutpExtMode.DropDownWidth = 310
        Me.CmbOutpExtMode.FormattingEnabled = True
        Me.CmbOutpExtMode.Location = New System.Drawing.Point(242, 327)
        Me.CmbOutpExtMode.Name = "CmbOutpExtMode"
        Me.CmbOutpExtMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbOutpExtMode.TabIndex = 13
        '
        'CmbSystTripMode
        '
        Me.CmbSystTripMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystTripMode.DropDownWidth = 310
        Me.CmbSystTripMode.FormattingEnabled = True
        Me.CmbSystTripMode.Location = New System.Drawing.Point(242, 297)
        Me.CmbSystTripMode.Name = "CmbSystTripMode"
        Me.CmbSystTripMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystTripMode.TabIndex = 12
        '
        'CmbOutpMode
        '
        Me.CmbOutpMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOutpMode.FormattingEnabled = True
        Me.CmbOutpMode.Location = New System.Drawing.Point(242, 87)
        Me.CmbOutpMode.Name = "CmbOutpMode"
        Me.CmbOutpMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbOutpMode.TabIndex = 5
        '
        'CmbSystSink
        '
        Me.CmbSystSink.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystSink.FormattingEnabled = True
        Me.CmbSystSink.Location = New System.Drawing.Point(242, 57)
        Me.CmbSystSink.Name = "CmbSystSink"
        Me.CmbSystSink.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystSink.TabIndex = 4
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label8.Location = New System.Drawing.Point(15, 400)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(137, 15)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "ファン状態監視機能の設定"
        Me.Label8.Visible = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label14.Location = New System.Drawing.Point(15, 390)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(152, 15)
        Me.Label14.TabIndex = 1
        Me.Label14.Text = "直線性保障機能の動作モード"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.Location = New System.Drawing.Point(15, 360)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(125, 15)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "計測値の移動平均処理"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label12.Location = New System.Drawing.Point(15, 330)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(156, 15)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "外部接点による出力 ON/OFF"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.Location = New System.Drawing.Point(15, 300)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(90, 15)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "アラーム時の動作"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label10.Location = New System.Drawing.Point(15, 270)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 15)
        Me.Label10.TabIndex = 1
        Me.Label10.Text = "OFFディレイ時間"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label9.Location = New System.Drawing.Point(15, 240)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(84, 15)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "ONディレイ時間"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label7.Location = New System.Drawing.Point(15, 210)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 15)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "CCスルーレート立ち下り"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(14, 150)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 15)
        Me.Label5.TabIndex = 1
        Me.Label5.Text = "CVスルーレート立ち下り"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label6.Location = New System.Drawing.Point(15, 180)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(120, 15)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "CCスルーレート立ち上り"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(15, 120)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(120, 15)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "CVスルーレート立ち上り"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(15, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(119, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "立ち上がりモードの選択"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(15, 60)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "電流シンク機能のON/OFF"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(15, YLOCATION_MARGE)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 15)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ファームウェアバージョン"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.LblSystCommSerPar)
        Me.GroupBox4.Controls.Add(Me.LblSystCommSerBaud)
        Me.GroupBox4.Controls.Add(Me.LblDevAddr)
        Me.GroupBox4.Controls.Add(Me.LblCmdType)
        Me.GroupBox4.Controls.Add(Me.Label16)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox4.Location = New System.Drawing.Point(14, 733)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(431, 152)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "通信機能"
        '
        'LblSystCommSerPar
        '
        Me.LblSystCommSerPar.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblSystCommSerPar.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSystCommSerPar.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSystCommSerPar.Location = New System.Drawing.Point(242, 87)
        Me.LblSystCommSerPar.Name = "LblSystCommSerPar"
        Me.LblSystCommSerPar.Size = New System.Drawing.Size(168, 21)
        Me.LblSystCommSerPar.TabIndex = 26
        Me.LblSystCommSerPar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblSystCommSerBaud
        '
        Me.LblSystCommSerBaud.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblSystCommSerBaud.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSystCommSerBaud.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSystCommSerBaud.Location = New System.Drawing.Point(242, 57)
        Me.LblSystCommSerBaud.Name = "LblSystCommSerBaud"
        Me.LblSystCommSerBaud.Size = New System.Drawing.Size(168, 21)
        Me.LblSystCommSerBaud.TabIndex = 25
        Me.LblSystCommSerBaud.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblDevAddr
        '
        Me.LblDevAddr.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblDevAddr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblDevAddr.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblDevAddr.Location = New System.Drawing.Point(242, 27)
        Me.LblDevAddr.Name = "LblDevAddr"
        Me.LblDevAddr.Size = New System.Drawing.Size(168, 21)
        Me.LblDevAddr.TabIndex = 24
        Me.LblDevAddr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LblCmdType
        '
        Me.LblCmdType.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblCmdType.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblCmdType.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblCmdType.Location = New System.Drawing.Point(242, 118)
        Me.LblCmdType.Name = "LblCmdType"
        Me.LblCmdType.Size = New System.Drawing.Size(168, 21)
        Me.LblCmdType.TabIndex = 27
        Me.LblCmdType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label16.Location = New System.Drawing.Point(15, 120)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(65, 15)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "コマンド形式"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(15, 90)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(40, 15)
        Me.Label17.TabIndex = 3
        Me.Label17.Text = "パリティ"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label18.Location = New System.Drawing.Point(15, 60)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(57, 15)
        Me.Label18.TabIndex = 3
        Me.Label18.Text = "ビットレート"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label19.Location = New System.Drawing.Point(15, YLOCATION_MARGE)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 15)
        Me.Label19.TabIndex = 3
        Me.Label19.Text = "デバイスアドレス"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Label38)
        Me.GroupBox5.Controls.Add(Me.TxtRes)
        Me.GroupBox5.Controls.Add(Me.CmbAlmContPl)
        Me.GroupBox5.Controls.Add(Me.LblSystSer)
        Me.GroupBox5.Controls.Add(Me.CmbAlmContCc)
        Me.GroupBox5.Controls.Add(Me.CmbAlmContCv)
        Me.GroupBox5.Controls.Add(Me.CmbSystSer)
        Me.GroupBox5.Controls.Add(Me.CmbSystContCurrMode)
        Me.GroupBox5.Controls.Add(Me.CmbSystContVoltMode)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.Label15)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox5.Location = New System.Drawing.Point(14, 891)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(431, 244)
        Me.GroupBox5.TabIndex = 5
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "外部コントロール"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label38.Location = New System.Drawing.Point(384, 90)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(17, 15)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Ω"
        '
        'TxtRes
        '
        Me.TxtRes.BackColor = System.Drawing.Color.White
        Me.TxtRes.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TxtRes.Location = New System.Drawing.Point(242, 87)
        Me.TxtRes.MaxLength = 6
        Me.TxtRes.Name = "TxtRes"
        Me.TxtRes.Size = New System.Drawing.Size(136, 23)
        Me.TxtRes.TabIndex = 30
        '
        'CmbAlmContPl
        '
        Me.CmbAlmContPl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAlmContPl.FormattingEnabled = True
        Me.CmbAlmContPl.Location = New System.Drawing.Point(242, 207)
        Me.CmbAlmContPl.Name = "CmbAlmContPl"
        Me.CmbAlmContPl.Size = New System.Drawing.Size(168, 23)
        Me.CmbAlmContPl.TabIndex = 34
        '
        'LblSystSer
        '
        Me.LblSystSer.BackColor = System.Drawing.Color.WhiteSmoke
        Me.LblSystSer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.LblSystSer.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.LblSystSer.Location = New System.Drawing.Point(242, 113)
        Me.LblSystSer.Name = "LblSystSer"
        Me.LblSystSer.Size = New System.Drawing.Size(168, 21)
        Me.LblSystSer.TabIndex = 26
        Me.LblSystSer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblSystSer.Visible = False
        '
        'CmbAlmContCc
        '
        Me.CmbAlmContCc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAlmContCc.FormattingEnabled = True
        Me.CmbAlmContCc.Location = New System.Drawing.Point(242, 177)
        Me.CmbAlmContCc.Name = "CmbAlmContCc"
        Me.CmbAlmContCc.Size = New System.Drawing.Size(168, 23)
        Me.CmbAlmContCc.TabIndex = 33
        '
        'CmbAlmContCv
        '
        Me.CmbAlmContCv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbAlmContCv.FormattingEnabled = True
        Me.CmbAlmContCv.Location = New System.Drawing.Point(242, 147)
        Me.CmbAlmContCv.Name = "CmbAlmContCv"
        Me.CmbAlmContCv.Size = New System.Drawing.Size(168, 23)
        Me.CmbAlmContCv.TabIndex = 32
        '
        'CmbSystSer
        '
        Me.CmbSystSer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystSer.FormattingEnabled = True
        Me.CmbSystSer.Location = New System.Drawing.Point(242, 117)
        Me.CmbSystSer.Name = "CmbSystSer"
        Me.CmbSystSer.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystSer.TabIndex = 31
        '
        'CmbSystContCurrMode
        '
        Me.CmbSystContCurrMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystContCurrMode.FormattingEnabled = True
        Me.CmbSystContCurrMode.Location = New System.Drawing.Point(242, 57)
        Me.CmbSystContCurrMode.Name = "CmbSystContCurrMode"
        Me.CmbSystContCurrMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystContCurrMode.TabIndex = 29
        '
        'CmbSystContVoltMode
        '
        Me.CmbSystContVoltMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystContVoltMode.FormattingEnabled = True
        Me.CmbSystContVoltMode.Location = New System.Drawing.Point(242, 27)
        Me.CmbSystContVoltMode.Name = "CmbSystContVoltMode"
        Me.CmbSystContVoltMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystContVoltMode.TabIndex = 28
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label30.Location = New System.Drawing.Point(15, 210)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(131, 15)
        Me.Label30.TabIndex = 3
        Me.Label30.Text = "LEVEL1_ALM PL_STS"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label29.Location = New System.Drawing.Point(15, 180)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(133, 15)
        Me.Label29.TabIndex = 3
        Me.Label29.Text = "LEVEL1_ALM CC_STS"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label15.Location = New System.Drawing.Point(15, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(133, 15)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "LEVEL1_ALM CV_STS"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label25.Location = New System.Drawing.Point(15, 120)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(55, 15)
        Me.Label25.TabIndex = 3
        Me.Label25.Text = "直列運転"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label26.Location = New System.Drawing.Point(15, 90)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 15)
        Me.Label26.TabIndex = 3
        Me.Label26.Text = "内部抵抗設定"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label27.Location = New System.Drawing.Point(15, 60)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(191, 15)
        Me.Label27.TabIndex = 3
        Me.Label27.Text = "定電流制御EXTR/V、PANELの設定"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label28.Location = New System.Drawing.Point(15, YLOCATION_MARGE)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(191, 15)
        Me.Label28.TabIndex = 3
        Me.Label28.Text = "定電圧制御EXTR/V、PANELの設定"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.CmbMemRecMode)
        Me.GroupBox3.Controls.Add(Me.CmbSystKeylMode)
        Me.GroupBox3.Controls.Add(Me.CmbSystMonMode)
        Me.GroupBox3.Controls.Add(Me.CmbOutpHot)
        Me.GroupBox3.Controls.Add(Me.CmbSystPresMode)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.GroupBox3.Controls.Add(Me.Label23)
        Me.GroupBox3.Controls.Add(Me.Label24)
        Me.GroupBox3.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.GroupBox3.Location = New System.Drawing.Point(14, 545)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(431, 182)
        Me.GroupBox3.TabIndex = 3
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "パネル操作"
        '
        'CmbMemRecMode
        '
        Me.CmbMemRecMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbMemRecMode.FormattingEnabled = True
        Me.CmbMemRecMode.Location = New System.Drawing.Point(242, 147)
        Me.CmbMemRecMode.Name = "CmbMemRecMode"
        Me.CmbMemRecMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbMemRecMode.TabIndex = 23
        '
        'CmbSystKeylMode
        '
        Me.CmbSystKeylMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystKeylMode.DropDownWidth = 350
        Me.CmbSystKeylMode.FormattingEnabled = True
        Me.CmbSystKeylMode.Location = New System.Drawing.Point(242, 117)
        Me.CmbSystKeylMode.Name = "CmbSystKeylMode"
        Me.CmbSystKeylMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystKeylMode.TabIndex = 22
        '
        'CmbSystMonMode
        '
        Me.CmbSystMonMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystMonMode.FormattingEnabled = True
        Me.CmbSystMonMode.Location = New System.Drawing.Point(242, 87)
        Me.CmbSystMonMode.Name = "CmbSystMonMode"
        Me.CmbSystMonMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystMonMode.TabIndex = 21
        '
        'CmbOutpHot
        '
        Me.CmbOutpHot.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbOutpHot.FormattingEnabled = True
        Me.CmbOutpHot.Location = New System.Drawing.Point(242, 57)
        Me.CmbOutpHot.Name = "CmbOutpHot"
        Me.CmbOutpHot.Size = New System.Drawing.Size(168, 23)
        Me.CmbOutpHot.TabIndex = 20
        '
        'CmbSystPresMode
        '
        Me.CmbSystPresMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbSystPresMode.DropDownWidth = 260
        Me.CmbSystPresMode.FormattingEnabled = True
        Me.CmbSystPresMode.Location = New System.Drawing.Point(242, 27)
        Me.CmbSystPresMode.Name = "CmbSystPresMode"
        Me.CmbSystPresMode.Size = New System.Drawing.Size(168, 23)
        Me.CmbSystPresMode.TabIndex = 19
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label20.Location = New System.Drawing.Point(15, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(169, 15)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "パネルメモリーキーの読み出し手順"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label21.Location = New System.Drawing.Point(15, 120)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(100, 15)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "LOCKのモード選択"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label22.Location = New System.Drawing.Point(15, 90)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(213, 15)
        Me.Label22.TabIndex = 3
        Me.Label22.Text = "OUTPUTOFF時の電圧計/電流計の表示"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 60)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(174, 15)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "POWERON時のOUTPUTの状態"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label24.Location = New System.Drawing.Point(15, YLOCATION_MARGE)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(134, 15)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "PRESET内容の確定方法"
        '
        'btnClosed
        '
        Me.btnClosed.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnClosed.Location = New System.Drawing.Point(410, 499)
        Me.btnClosed.Name = "btnClosed"
        Me.btnClosed.Size = New System.Drawing.Size(81, 28)
        Me.btnClosed.TabIndex = 35
        Me.btnClosed.Text = "閉じる"
        Me.btnClosed.UseVisualStyleBackColor = True
        '
        'btnFncOpen
        '
        Me.btnFncOpen.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFncOpen.Location = New System.Drawing.Point(434, 12)
        Me.btnFncOpen.Name = "btnFncOpen"
        Me.btnFncOpen.Size = New System.Drawing.Size(57, 27)
        Me.btnFncOpen.TabIndex = 2
        Me.btnFncOpen.Text = "開く..."
        Me.btnFncOpen.UseVisualStyleBackColor = True
        '
        'btnFncRcv
        '
        Me.btnFncRcv.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFncRcv.Location = New System.Drawing.Point(321, 450)
        Me.btnFncRcv.Name = "btnFncRcv"
        Me.btnFncRcv.Size = New System.Drawing.Size(83, 28)
        Me.btnFncRcv.TabIndex = 33
        Me.btnFncRcv.Text = "設定受信"
        Me.btnFncRcv.UseVisualStyleBackColor = True
        '
        'btnFncSave
        '
        Me.btnFncSave.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFncSave.Location = New System.Drawing.Point(13, 450)
        Me.btnFncSave.Name = "btnFncSave"
        Me.btnFncSave.Size = New System.Drawing.Size(163, 28)
        Me.btnFncSave.TabIndex = 32
        Me.btnFncSave.Text = "FUNCTION設定ファイル保存"
        Me.btnFncSave.UseVisualStyleBackColor = True
        '
        'btnFncSnd
        '
        Me.btnFncSnd.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btnFncSnd.Location = New System.Drawing.Point(410, 450)
        Me.btnFncSnd.Name = "btnFncSnd"
        Me.btnFncSnd.Size = New System.Drawing.Size(81, 28)
        Me.btnFncSnd.TabIndex = 34
        Me.btnFncSnd.Text = "設定送信"
        Me.btnFncSnd.UseVisualStyleBackColor = True
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label39.Location = New System.Drawing.Point(10, 17)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(141, 15)
        Me.Label39.TabIndex = 6
        Me.Label39.Text = "FUNCTION設定ファイル："
        '
        'txtFncFileName
        '
        Me.txtFncFileName.BackColor = System.Drawing.Color.White
        Me.txtFncFileName.Font = New System.Drawing.Font("Meiryo UI", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txtFncFileName.Location = New System.Drawing.Point(148, 14)
        Me.txtFncFileName.Name = "txtFncFileName"
        Me.txtFncFileName.ReadOnly = True
        Me.txtFncFileName.Size = New System.Drawing.Size(282, 23)
        Me.txtFncFileName.TabIndex = 36
        '
        'frmFunction
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(503, 537)
        Me.Controls.Add(Me.txtFncFileName)
        Me.Controls.Add(Me.btnFncSnd)
        Me.Controls.Add(Me.btnFncSave)
        Me.Controls.Add(Me.Label39)
        Me.Controls.Add(Me.btnFncRcv)
        Me.Controls.Add(Me.btnClosed)
        Me.Controls.Add(Me.btnFncOpen)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmFunction"
        Me.Text = "接続装置のFUNCTION設定"
        Me.TopMost = True
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
