Partial Class frmCusomerQuest2
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC17 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC24 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.MaskedTextBox()
        Me.TxtC04R = New System.Windows.Forms.MaskedTextBox()
        Me.TxtC20 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.ComboC42 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboC32 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtC35R = New System.Windows.Forms.TextBox()
        Me.txtC35L = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtD2 = New System.Windows.Forms.TextBox()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtC33L = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtC33R = New System.Windows.Forms.TextBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.TxtA01R = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TxtA01L = New System.Windows.Forms.TextBox()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ListBox2 = New System.Windows.Forms.ListBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.comClass = New System.Windows.Forms.ComboBox()
        Me.lblClassN = New System.Windows.Forms.Label()
        Me.lblKW = New System.Windows.Forms.Label()
        Me.rbA03D = New System.Windows.Forms.RadioButton()
        Me.rbA03B = New System.Windows.Forms.RadioButton()
        Me.rbA03A = New System.Windows.Forms.RadioButton()
        Me.rbA03C = New System.Windows.Forms.RadioButton()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtMoney = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboC06 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboS01 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtS02 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TBB009_C03 = New System.Windows.Forms.TextBox()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.TxtC33AmtR = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtC33AmtL = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboDay = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboCard = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboBoxSHOT = New System.Windows.Forms.ComboBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.Labelmail_msg = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblSend2 = New System.Windows.Forms.Label()
        Me.BackgroundWorker = New System.ComponentModel.BackgroundWorker()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(260, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(81, 22)
        Me.Label4.TabIndex = 232
        Me.Label4.Text = "自行編號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC17
        '
        Me.TxtC17.ForeColor = System.Drawing.Color.Black
        Me.TxtC17.Location = New System.Drawing.Point(352, 39)
        Me.TxtC17.Name = "TxtC17"
        Me.TxtC17.Size = New System.Drawing.Size(128, 22)
        Me.TxtC17.TabIndex = 231
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(607, 68)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(128, 22)
        Me.TxtC01.TabIndex = 238
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 96)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(96, 22)
        Me.Label7.TabIndex = 224
        Me.Label7.Text = "生日[01/31]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC24
        '
        Me.ComboC24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC24.ForeColor = System.Drawing.Color.Black
        Me.ComboC24.FormattingEnabled = True
        Me.ComboC24.Location = New System.Drawing.Point(352, 97)
        Me.ComboC24.Name = "ComboC24"
        Me.ComboC24.Size = New System.Drawing.Size(128, 24)
        Me.ComboC24.TabIndex = 236
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(257, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(84, 22)
        Me.Label6.TabIndex = 222
        Me.Label6.Text = "服務人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(113, 68)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(129, 22)
        Me.TxtC02.TabIndex = 221
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(14, 68)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 22)
        Me.Label5.TabIndex = 220
        Me.Label5.Text = "姓名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(515, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(81, 22)
        Me.Label2.TabIndex = 219
        Me.Label2.Text = "住宅(電)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(607, 39)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(128, 22)
        Me.TxtC07.TabIndex = 218
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(113, 39)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(129, 22)
        Me.TxtC08.TabIndex = 217
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(14, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 22)
        Me.Label3.TabIndex = 216
        Me.Label3.Text = "行動電話"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(171, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(15, 22)
        Me.Label11.TabIndex = 233
        Me.Label11.Text = "~"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC04L
        '
        Me.TxtC04L.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04L.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L.Location = New System.Drawing.Point(113, 97)
        Me.TxtC04L.Mask = "00/00"
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(51, 22)
        Me.TxtC04L.TabIndex = 234
        Me.TxtC04L.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC04R
        '
        Me.TxtC04R.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04R.ForeColor = System.Drawing.Color.Black
        Me.TxtC04R.Location = New System.Drawing.Point(189, 97)
        Me.TxtC04R.Mask = "00/00"
        Me.TxtC04R.Name = "TxtC04R"
        Me.TxtC04R.Size = New System.Drawing.Size(52, 22)
        Me.TxtC04R.TabIndex = 235
        Me.TxtC04R.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC20
        '
        Me.TxtC20.ForeColor = System.Drawing.Color.Black
        Me.TxtC20.Location = New System.Drawing.Point(607, 100)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(128, 22)
        Me.TxtC20.TabIndex = 239
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(525, 100)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(75, 22)
        Me.Label12.TabIndex = 236
        Me.Label12.Text = "備註"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC15
        '
        Me.TxtC15.ForeColor = System.Drawing.Color.Black
        Me.TxtC15.Location = New System.Drawing.Point(352, 68)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(128, 22)
        Me.TxtC15.TabIndex = 240
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(260, 68)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 22)
        Me.Label13.TabIndex = 238
        Me.Label13.Text = "地址"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC42
        '
        Me.ComboC42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC42.ForeColor = System.Drawing.Color.Black
        Me.ComboC42.FormattingEnabled = True
        Me.ComboC42.Location = New System.Drawing.Point(607, 9)
        Me.ComboC42.Name = "ComboC42"
        Me.ComboC42.Size = New System.Drawing.Size(128, 24)
        Me.ComboC42.TabIndex = 435
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(525, 11)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(75, 22)
        Me.Label14.TabIndex = 436
        Me.Label14.Text = "身份類別"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC32
        '
        Me.ComboC32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC32.ForeColor = System.Drawing.Color.Black
        Me.ComboC32.FormattingEnabled = True
        Me.ComboC32.Location = New System.Drawing.Point(694, 136)
        Me.ComboC32.Name = "ComboC32"
        Me.ComboC32.Size = New System.Drawing.Size(85, 24)
        Me.ComboC32.TabIndex = 442
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(635, 136)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(56, 22)
        Me.Label30.TabIndex = 443
        Me.Label30.Text = "狀態"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(11, 137)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(84, 22)
        Me.Label15.TabIndex = 444
        Me.Label15.Text = "累計消費"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label15.Visible = False
        '
        'txtC35R
        '
        Me.txtC35R.ForeColor = System.Drawing.Color.Black
        Me.txtC35R.Location = New System.Drawing.Point(189, 133)
        Me.txtC35R.Name = "txtC35R"
        Me.txtC35R.Size = New System.Drawing.Size(52, 22)
        Me.txtC35R.TabIndex = 446
        Me.txtC35R.TabStop = False
        '
        'txtC35L
        '
        Me.txtC35L.ForeColor = System.Drawing.Color.Black
        Me.txtC35L.Location = New System.Drawing.Point(113, 133)
        Me.txtC35L.Name = "txtC35L"
        Me.txtC35L.Size = New System.Drawing.Size(51, 22)
        Me.txtC35L.TabIndex = 445
        Me.txtC35L.TabStop = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(170, 133)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(15, 22)
        Me.Label16.TabIndex = 447
        Me.Label16.Text = "~"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(15, 13)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 22)
        Me.Label17.TabIndex = 449
        Me.Label17.Text = "關鍵字 <┘"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKW
        '
        Me.txtKW.ForeColor = System.Drawing.Color.Black
        Me.txtKW.Location = New System.Drawing.Point(113, 10)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(367, 22)
        Me.txtKW.TabIndex = 448
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(558, 68)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(42, 23)
        Me.LinkLabel1.TabIndex = 451
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "卡號"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 5000
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.ForeColor = System.Drawing.Color.Black
        Me.LabelMSG.Location = New System.Drawing.Point(608, 90)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(122, 18)
        Me.LabelMSG.TabIndex = 452
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'ckDate
        '
        Me.ckDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckDate.AutoSize = True
        Me.ckDate.BackColor = System.Drawing.Color.Transparent
        Me.ckDate.ForeColor = System.Drawing.Color.Black
        Me.ckDate.Location = New System.Drawing.Point(260, 133)
        Me.ckDate.Name = "ckDate"
        Me.ckDate.Size = New System.Drawing.Size(82, 26)
        Me.ckDate.TabIndex = 453
        Me.ckDate.Text = "建立日期"
        Me.ckDate.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(447, 133)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(15, 22)
        Me.Label10.TabIndex = 456
        Me.Label10.Text = "~"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtD2
        '
        Me.txtD2.ForeColor = System.Drawing.Color.Black
        Me.txtD2.Location = New System.Drawing.Point(466, 133)
        Me.txtD2.Name = "txtD2"
        Me.txtD2.Size = New System.Drawing.Size(89, 22)
        Me.txtD2.TabIndex = 455
        Me.txtD2.TabStop = False
        '
        'txtD1
        '
        Me.txtD1.ForeColor = System.Drawing.Color.Black
        Me.txtD1.Location = New System.Drawing.Point(352, 133)
        Me.txtD1.Name = "txtD1"
        Me.txtD1.Size = New System.Drawing.Size(89, 22)
        Me.txtD1.TabIndex = 454
        Me.txtD1.TabStop = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(13, 133)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(94, 23)
        Me.LinkLabel2.TabIndex = 457
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "累計消費金"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(-4, 166)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(107, 19)
        Me.Label18.TabIndex = 463
        Me.Label18.Text = "消費日區間"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC33L
        '
        Me.TxtC33L.ForeColor = System.Drawing.Color.Black
        Me.TxtC33L.Location = New System.Drawing.Point(107, 166)
        Me.TxtC33L.Name = "TxtC33L"
        Me.TxtC33L.Size = New System.Drawing.Size(89, 22)
        Me.TxtC33L.TabIndex = 464
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(198, 167)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(23, 19)
        Me.Label19.TabIndex = 465
        Me.Label19.Text = "~"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtC33R
        '
        Me.TxtC33R.ForeColor = System.Drawing.Color.Black
        Me.TxtC33R.Location = New System.Drawing.Point(222, 165)
        Me.TxtC33R.Name = "TxtC33R"
        Me.TxtC33R.Size = New System.Drawing.Size(90, 22)
        Me.TxtC33R.TabIndex = 466
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.TxtA01R)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.TxtA01L)
        Me.GroupBox4.Controls.Add(Me.Button7)
        Me.GroupBox4.Controls.Add(Me.Button6)
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Button2)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.ListBox2)
        Me.GroupBox4.Controls.Add(Me.TextBox3)
        Me.GroupBox4.Controls.Add(Me.ListBox1)
        Me.GroupBox4.Controls.Add(Me.comClass)
        Me.GroupBox4.Controls.Add(Me.lblClassN)
        Me.GroupBox4.Controls.Add(Me.lblKW)
        Me.GroupBox4.Controls.Add(Me.rbA03D)
        Me.GroupBox4.Controls.Add(Me.rbA03B)
        Me.GroupBox4.Controls.Add(Me.rbA03A)
        Me.GroupBox4.Controls.Add(Me.rbA03C)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(13, 285)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(772, 300)
        Me.GroupBox4.TabIndex = 467
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "曾經消費項目"
        '
        'TxtA01R
        '
        Me.TxtA01R.ForeColor = System.Drawing.Color.Black
        Me.TxtA01R.Location = New System.Drawing.Point(612, 23)
        Me.TxtA01R.Name = "TxtA01R"
        Me.TxtA01R.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01R.TabIndex = 309
        Me.TxtA01R.TabStop = False
        Me.TxtA01R.Visible = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(709, 221)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(57, 75)
        Me.Button5.TabIndex = 476
        Me.Button5.Text = "查看預覽"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TxtA01L
        '
        Me.TxtA01L.ForeColor = System.Drawing.Color.Black
        Me.TxtA01L.Location = New System.Drawing.Point(485, 23)
        Me.TxtA01L.Name = "TxtA01L"
        Me.TxtA01L.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01L.TabIndex = 308
        Me.TxtA01L.TabStop = False
        Me.TxtA01L.Visible = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(333, 253)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(84, 47)
        Me.Button7.TabIndex = 305
        Me.Button7.Text = "<<"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(334, 93)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(84, 47)
        Me.Button6.TabIndex = 302
        Me.Button6.Text = ">>"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(334, 199)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(84, 47)
        Me.Button3.TabIndex = 304
        Me.Button3.Text = "<"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(333, 146)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 47)
        Me.Button2.TabIndex = 303
        Me.Button2.Text = ">"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(421, 72)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(105, 18)
        Me.Label20.TabIndex = 306
        Me.Label20.Text = "已選項目"
        '
        'ListBox2
        '
        Me.ListBox2.ForeColor = System.Drawing.Color.Black
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(424, 98)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(279, 196)
        Me.ListBox2.TabIndex = 307
        '
        'TextBox3
        '
        Me.TextBox3.ForeColor = System.Drawing.Color.Black
        Me.TextBox3.Location = New System.Drawing.Point(246, 64)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(81, 22)
        Me.TextBox3.TabIndex = 300
        '
        'ListBox1
        '
        Me.ListBox1.ForeColor = System.Drawing.Color.Black
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(12, 98)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(316, 196)
        Me.ListBox1.TabIndex = 301
        '
        'comClass
        '
        Me.comClass.ForeColor = System.Drawing.Color.Black
        Me.comClass.FormattingEnabled = True
        Me.comClass.Location = New System.Drawing.Point(56, 63)
        Me.comClass.MaxDropDownItems = 9
        Me.comClass.MaxLength = 10
        Me.comClass.Name = "comClass"
        Me.comClass.Size = New System.Drawing.Size(116, 24)
        Me.comClass.TabIndex = 299
        '
        'lblClassN
        '
        Me.lblClassN.ForeColor = System.Drawing.Color.Black
        Me.lblClassN.Location = New System.Drawing.Point(10, 67)
        Me.lblClassN.Name = "lblClassN"
        Me.lblClassN.Size = New System.Drawing.Size(40, 18)
        Me.lblClassN.TabIndex = 297
        Me.lblClassN.Text = "類別"
        '
        'lblKW
        '
        Me.lblKW.ForeColor = System.Drawing.Color.Black
        Me.lblKW.Location = New System.Drawing.Point(184, 67)
        Me.lblKW.Name = "lblKW"
        Me.lblKW.Size = New System.Drawing.Size(56, 18)
        Me.lblKW.TabIndex = 298
        Me.lblKW.Text = "關鍵字"
        '
        'rbA03D
        '
        Me.rbA03D.ForeColor = System.Drawing.Color.Black
        Me.rbA03D.Location = New System.Drawing.Point(292, 30)
        Me.rbA03D.Name = "rbA03D"
        Me.rbA03D.Size = New System.Drawing.Size(103, 22)
        Me.rbA03D.TabIndex = 296
        Me.rbA03D.Text = "服務項目"
        Me.rbA03D.UseVisualStyleBackColor = True
        '
        'rbA03B
        '
        Me.rbA03B.ForeColor = System.Drawing.Color.Black
        Me.rbA03B.Location = New System.Drawing.Point(118, 30)
        Me.rbA03B.Name = "rbA03B"
        Me.rbA03B.Size = New System.Drawing.Size(64, 22)
        Me.rbA03B.TabIndex = 295
        Me.rbA03B.Text = "商品"
        Me.rbA03B.UseVisualStyleBackColor = True
        '
        'rbA03A
        '
        Me.rbA03A.Checked = True
        Me.rbA03A.ForeColor = System.Drawing.Color.Black
        Me.rbA03A.Location = New System.Drawing.Point(11, 30)
        Me.rbA03A.Name = "rbA03A"
        Me.rbA03A.Size = New System.Drawing.Size(103, 22)
        Me.rbA03A.TabIndex = 294
        Me.rbA03A.TabStop = True
        Me.rbA03A.Text = "商品類別"
        Me.rbA03A.UseVisualStyleBackColor = True
        '
        'rbA03C
        '
        Me.rbA03C.ForeColor = System.Drawing.Color.Black
        Me.rbA03C.Location = New System.Drawing.Point(187, 30)
        Me.rbA03C.Name = "rbA03C"
        Me.rbA03C.Size = New System.Drawing.Size(103, 22)
        Me.rbA03C.TabIndex = 293
        Me.rbA03C.Text = "服務類別"
        Me.rbA03C.UseVisualStyleBackColor = True
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(274, 260)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(56, 18)
        Me.Label27.TabIndex = 479
        Me.Label27.Text = "元"
        '
        'TxtMoney
        '
        Me.TxtMoney.ForeColor = System.Drawing.Color.Black
        Me.TxtMoney.Location = New System.Drawing.Point(186, 257)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Size = New System.Drawing.Size(81, 22)
        Me.TxtMoney.TabIndex = 478
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(14, 259)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(186, 18)
        Me.Label26.TabIndex = 477
        Me.Label26.Text = "應收帳款到期金額超過"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(635, 166)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(56, 19)
        Me.Label21.TabIndex = 468
        Me.Label21.Text = "性別"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC06
        '
        Me.ComboC06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC06.ForeColor = System.Drawing.Color.Black
        Me.ComboC06.FormattingEnabled = True
        Me.ComboC06.Location = New System.Drawing.Point(694, 165)
        Me.ComboC06.Name = "ComboC06"
        Me.ComboC06.Size = New System.Drawing.Size(85, 24)
        Me.ComboC06.TabIndex = 469
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(0, 197)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(101, 19)
        Me.Label22.TabIndex = 470
        Me.Label22.Text = "未消費天數"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboS01
        '
        Me.ComboS01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboS01.ForeColor = System.Drawing.Color.Black
        Me.ComboS01.FormattingEnabled = True
        Me.ComboS01.Location = New System.Drawing.Point(107, 194)
        Me.ComboS01.Name = "ComboS01"
        Me.ComboS01.Size = New System.Drawing.Size(133, 24)
        Me.ComboS01.TabIndex = 471
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(231, 190)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(136, 30)
        Me.Label23.TabIndex = 472
        Me.Label23.Text = "自訂未消費天數"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtS02
        '
        Me.TxtS02.ForeColor = System.Drawing.Color.Black
        Me.TxtS02.Location = New System.Drawing.Point(377, 195)
        Me.TxtS02.Name = "TxtS02"
        Me.TxtS02.Size = New System.Drawing.Size(49, 22)
        Me.TxtS02.TabIndex = 473
        Me.TxtS02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(438, 198)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 19)
        Me.Label24.TabIndex = 379
        Me.Label24.Text = "天以上"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(155, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(58, 45)
        Me.Button1.TabIndex = 474
        Me.Button1.Text = "匯出"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(721, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(87, 32)
        Me.Button4.TabIndex = 475
        Me.Button4.Text = "關閉"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Location = New System.Drawing.Point(12, 12)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(800, 631)
        Me.TabControl2.TabIndex = 903
        '
        'TabPage3
        '
        Me.TabPage3.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.Label31)
        Me.TabPage3.Controls.Add(Me.TBB009_C03)
        Me.TabPage3.Controls.Add(Me.ComboWarehouse)
        Me.TabPage3.Controls.Add(Me.LabWarehouse)
        Me.TabPage3.Controls.Add(Me.TxtC33AmtR)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.TxtC33AmtL)
        Me.TabPage3.Controls.Add(Me.Label28)
        Me.TabPage3.Controls.Add(Me.Label27)
        Me.TabPage3.Controls.Add(Me.ComboDay)
        Me.TabPage3.Controls.Add(Me.TxtMoney)
        Me.TabPage3.Controls.Add(Me.Label25)
        Me.TabPage3.Controls.Add(Me.Label26)
        Me.TabPage3.Controls.Add(Me.ComboCard)
        Me.TabPage3.Controls.Add(Me.Label9)
        Me.TabPage3.Controls.Add(Me.LabelMSG)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.TxtC08)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.TxtC02)
        Me.TabPage3.Controls.Add(Me.Label6)
        Me.TabPage3.Controls.Add(Me.ComboS01)
        Me.TabPage3.Controls.Add(Me.ComboC24)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Controls.Add(Me.ComboC06)
        Me.TabPage3.Controls.Add(Me.TxtC01)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.TxtC17)
        Me.TabPage3.Controls.Add(Me.GroupBox4)
        Me.TabPage3.Controls.Add(Me.Label4)
        Me.TabPage3.Controls.Add(Me.TxtC33R)
        Me.TabPage3.Controls.Add(Me.Label11)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.TxtC04L)
        Me.TabPage3.Controls.Add(Me.TxtC33L)
        Me.TabPage3.Controls.Add(Me.TxtC04R)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.txtC35L)
        Me.TabPage3.Controls.Add(Me.TxtC20)
        Me.TabPage3.Controls.Add(Me.LinkLabel2)
        Me.TabPage3.Controls.Add(Me.Label13)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.TxtC15)
        Me.TabPage3.Controls.Add(Me.txtD2)
        Me.TabPage3.Controls.Add(Me.ComboC42)
        Me.TabPage3.Controls.Add(Me.txtD1)
        Me.TabPage3.Controls.Add(Me.Label14)
        Me.TabPage3.Controls.Add(Me.ckDate)
        Me.TabPage3.Controls.Add(Me.ComboC32)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.txtC35R)
        Me.TabPage3.Controls.Add(Me.txtKW)
        Me.TabPage3.Controls.Add(Me.Label16)
        Me.TabPage3.Controls.Add(Me.TxtC07)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.TxtS02)
        Me.TabPage3.Controls.Add(Me.Label23)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(792, 602)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "篩選條件"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(435, 228)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(96, 22)
        Me.Label31.TabIndex = 487
        Me.Label31.Text = "銷售單備註"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TBB009_C03
        '
        Me.TBB009_C03.ForeColor = System.Drawing.Color.Black
        Me.TBB009_C03.Location = New System.Drawing.Point(532, 228)
        Me.TBB009_C03.Name = "TBB009_C03"
        Me.TBB009_C03.Size = New System.Drawing.Size(247, 22)
        Me.TBB009_C03.TabIndex = 488
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(635, 196)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(144, 24)
        Me.ComboWarehouse.TabIndex = 486
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(525, 200)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(104, 22)
        Me.LabWarehouse.TabIndex = 485
        Me.LabWarehouse.Text = "曾經消費據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC33AmtR
        '
        Me.TxtC33AmtR.ForeColor = System.Drawing.Color.Black
        Me.TxtC33AmtR.Location = New System.Drawing.Point(539, 167)
        Me.TxtC33AmtR.Name = "TxtC33AmtR"
        Me.TxtC33AmtR.Size = New System.Drawing.Size(90, 22)
        Me.TxtC33AmtR.TabIndex = 483
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(515, 169)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(23, 19)
        Me.Label29.TabIndex = 482
        Me.Label29.Text = "~"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtC33AmtL
        '
        Me.TxtC33AmtL.ForeColor = System.Drawing.Color.Black
        Me.TxtC33AmtL.Location = New System.Drawing.Point(424, 168)
        Me.TxtC33AmtL.Name = "TxtC33AmtL"
        Me.TxtC33AmtL.Size = New System.Drawing.Size(89, 22)
        Me.TxtC33AmtL.TabIndex = 481
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(313, 167)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(107, 19)
        Me.Label28.TabIndex = 480
        Me.Label28.Text = "區間累計消費"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboDay
        '
        Me.ComboDay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboDay.ForeColor = System.Drawing.Color.Black
        Me.ComboDay.FormattingEnabled = True
        Me.ComboDay.Location = New System.Drawing.Point(326, 225)
        Me.ComboDay.Name = "ComboDay"
        Me.ComboDay.Size = New System.Drawing.Size(99, 24)
        Me.ComboDay.TabIndex = 477
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(215, 228)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(112, 22)
        Me.Label25.TabIndex = 476
        Me.Label25.Text = "到期剩餘天數"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboCard
        '
        Me.ComboCard.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCard.ForeColor = System.Drawing.Color.Black
        Me.ComboCard.FormattingEnabled = True
        Me.ComboCard.Location = New System.Drawing.Point(107, 224)
        Me.ComboCard.Name = "ComboCard"
        Me.ComboCard.Size = New System.Drawing.Size(102, 24)
        Me.ComboCard.TabIndex = 475
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(5, 227)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(96, 22)
        Me.Label9.TabIndex = 474
        Me.Label9.Text = "卡片到期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TabPage4
        '
        Me.TabPage4.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage4.Controls.Add(Me.GroupBox1)
        Me.TabPage4.Controls.Add(Me.LinkLabel3)
        Me.TabPage4.Controls.Add(Me.Labelmail_msg)
        Me.TabPage4.Controls.Add(Me.Label1)
        Me.TabPage4.Controls.Add(Me.Button8)
        Me.TabPage4.Controls.Add(Me.DataGridView1)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(792, 602)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "預覽名單"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.ComboBoxSHOT)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Location = New System.Drawing.Point(564, 523)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(222, 63)
        Me.GroupBox1.TabIndex = 909
        Me.GroupBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 22)
        Me.Label8.TabIndex = 907
        Me.Label8.Text = "匯出欄位順序"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBoxSHOT
        '
        Me.ComboBoxSHOT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSHOT.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxSHOT.FormattingEnabled = True
        Me.ComboBoxSHOT.Location = New System.Drawing.Point(9, 33)
        Me.ComboBoxSHOT.Name = "ComboBoxSHOT"
        Me.ComboBoxSHOT.Size = New System.Drawing.Size(144, 24)
        Me.ComboBoxSHOT.TabIndex = 906
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(464, 563)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(94, 23)
        Me.LinkLabel3.TabIndex = 908
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "自訂匯出"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelmail_msg
        '
        Me.Labelmail_msg.BackColor = System.Drawing.Color.Transparent
        Me.Labelmail_msg.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmail_msg.ForeColor = System.Drawing.Color.Black
        Me.Labelmail_msg.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labelmail_msg.Location = New System.Drawing.Point(6, 523)
        Me.Labelmail_msg.Name = "Labelmail_msg"
        Me.Labelmail_msg.Size = New System.Drawing.Size(182, 23)
        Me.Labelmail_msg.TabIndex = 905
        Me.Labelmail_msg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(556, -29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(143, 22)
        Me.Label1.TabIndex = 904
        Me.Label1.Text = "行動電話"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(283, 526)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(177, 50)
        Me.Button8.TabIndex = 475
        Me.Button8.Text = "代入"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DL})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(6, 7)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(780, 512)
        Me.DataGridView1.TabIndex = 211
        '
        'DL
        '
        Me.DL.HeaderText = "DL"
        Me.DL.Name = "DL"
        Me.DL.ReadOnly = True
        Me.DL.Width = 40
        '
        'lblSend2
        '
        Me.lblSend2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSend2.ForeColor = System.Drawing.Color.Black
        Me.lblSend2.Location = New System.Drawing.Point(329, 297)
        Me.lblSend2.Name = "lblSend2"
        Me.lblSend2.Size = New System.Drawing.Size(147, 19)
        Me.lblSend2.TabIndex = 904
        Me.lblSend2.Text = "郵件傳送中..."
        Me.lblSend2.Visible = False
        '
        'BackgroundWorker
        '
        Me.BackgroundWorker.WorkerReportsProgress = True
        Me.BackgroundWorker.WorkerSupportsCancellation = True
        '
        'frmCusomerQuest2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(820, 644)
        Me.Controls.Add(Me.lblSend2)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.TabControl2)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCusomerQuest2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客整合查詢"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
