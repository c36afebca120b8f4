Partial Class frmSMailCard
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCLS = New System.Windows.Forms.Button()
        Me.gpMail = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblSend2 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.comboT2 = New System.Windows.Forms.ComboBox()
        Me.PB1 = New System.Windows.Forms.PictureBox()
        Me.PB14 = New System.Windows.Forms.PictureBox()
        Me.RB4 = New System.Windows.Forms.RadioButton()
        Me.RB1 = New System.Windows.Forms.RadioButton()
        Me.ckAuto1 = New System.Windows.Forms.CheckBox()
        Me.txtT2 = New System.Windows.Forms.TextBox()
        Me.ComboT1 = New System.Windows.Forms.ComboBox()
        Me.txtT1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtT3 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.ComboT21 = New System.Windows.Forms.ComboBox()
        Me.PB21 = New System.Windows.Forms.PictureBox()
        Me.PB24 = New System.Windows.Forms.PictureBox()
        Me.RB24 = New System.Windows.Forms.RadioButton()
        Me.RB21 = New System.Windows.Forms.RadioButton()
        Me.ckAuto2 = New System.Windows.Forms.CheckBox()
        Me.txtT22 = New System.Windows.Forms.TextBox()
        Me.ComboT22 = New System.Windows.Forms.ComboBox()
        Me.txtT21 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtT23 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ComboT31 = New System.Windows.Forms.ComboBox()
        Me.PB31 = New System.Windows.Forms.PictureBox()
        Me.PB34 = New System.Windows.Forms.PictureBox()
        Me.RB34 = New System.Windows.Forms.RadioButton()
        Me.RB31 = New System.Windows.Forms.RadioButton()
        Me.ckAuto3 = New System.Windows.Forms.CheckBox()
        Me.txtT32 = New System.Windows.Forms.TextBox()
        Me.ComboT32 = New System.Windows.Forms.ComboBox()
        Me.txtT31 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtT33 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ComboT41 = New System.Windows.Forms.ComboBox()
        Me.PB41 = New System.Windows.Forms.PictureBox()
        Me.PB44 = New System.Windows.Forms.PictureBox()
        Me.RB44 = New System.Windows.Forms.RadioButton()
        Me.RB41 = New System.Windows.Forms.RadioButton()
        Me.ckAuto4 = New System.Windows.Forms.CheckBox()
        Me.txtT42 = New System.Windows.Forms.TextBox()
        Me.ComboT42 = New System.Windows.Forms.ComboBox()
        Me.txtT41 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtT43 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ComboT51 = New System.Windows.Forms.ComboBox()
        Me.PB51 = New System.Windows.Forms.PictureBox()
        Me.PB54 = New System.Windows.Forms.PictureBox()
        Me.RB54 = New System.Windows.Forms.RadioButton()
        Me.RB51 = New System.Windows.Forms.RadioButton()
        Me.ckAuto5 = New System.Windows.Forms.CheckBox()
        Me.txtT52 = New System.Windows.Forms.TextBox()
        Me.ComboT52 = New System.Windows.Forms.ComboBox()
        Me.txtT51 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtT53 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ComboT61 = New System.Windows.Forms.ComboBox()
        Me.PB61 = New System.Windows.Forms.PictureBox()
        Me.PB64 = New System.Windows.Forms.PictureBox()
        Me.RB64 = New System.Windows.Forms.RadioButton()
        Me.RB61 = New System.Windows.Forms.RadioButton()
        Me.ckAuto6 = New System.Windows.Forms.CheckBox()
        Me.txtT62 = New System.Windows.Forms.TextBox()
        Me.ComboT62 = New System.Windows.Forms.ComboBox()
        Me.txtT61 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtT63 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Panel_sm = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lkbuy = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnSendTest = New System.Windows.Forms.Button()
        Me.ckMsg = New System.Windows.Forms.CheckBox()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.lblSend = New System.Windows.Forms.Label()
        Me.TextBoxCELL = New System.Windows.Forms.TextBox()
        Me.LabelCELL = New System.Windows.Forms.Label()
        Me.btnSMsg = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtTestMail = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.txtC215 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ckRemail = New System.Windows.Forms.CheckBox()
        Me.gpSet = New System.Windows.Forms.GroupBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ckEzSend = New System.Windows.Forms.CheckBox()
        Me.txtUSN = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtUPW = New System.Windows.Forms.TextBox()
        Me.lblUPW = New System.Windows.Forms.Label()
        Me.txtEmail = New System.Windows.Forms.TextBox()
        Me.lblEmail = New System.Windows.Forms.Label()
        Me.txtUID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.fbd = New System.Windows.Forms.FolderBrowserDialog()
        Me.PictureBox13 = New System.Windows.Forms.PictureBox()
        Me.PictureBox14 = New System.Windows.Forms.PictureBox()
        Me.PictureBox15 = New System.Windows.Forms.PictureBox()
        Me.PictureBox16 = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.gpMail.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB14, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.PB21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB24, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.PB31, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB34, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.PB41, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB44, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PB51, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB54, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.PB61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PB64, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_sm.SuspendLayout()
        Me.panMail.SuspendLayout()
        Me.gpSet.SuspendLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCLS
        '
        Me.btnCLS.BackColor = System.Drawing.Color.Transparent
        Me.btnCLS.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.btnCLS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCLS.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnCLS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCLS.ForeColor = System.Drawing.Color.Black
        Me.btnCLS.Location = New System.Drawing.Point(893, 660)
        Me.btnCLS.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnCLS.Name = "btnCLS"
        Me.btnCLS.Size = New System.Drawing.Size(103, 58)
        Me.btnCLS.TabIndex = 355
        Me.btnCLS.Text = "關閉"
        Me.btnCLS.UseVisualStyleBackColor = False
        '
        'gpMail
        '
        Me.gpMail.BackColor = System.Drawing.Color.Transparent
        Me.gpMail.Controls.Add(Me.Button1)
        Me.gpMail.Controls.Add(Me.lblSend2)
        Me.gpMail.Controls.Add(Me.TabControl1)
        Me.gpMail.Controls.Add(Me.Panel_sm)
        Me.gpMail.Controls.Add(Me.btnSendTest)
        Me.gpMail.Controls.Add(Me.ckMsg)
        Me.gpMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpMail.ForeColor = System.Drawing.Color.Black
        Me.gpMail.Location = New System.Drawing.Point(12, 140)
        Me.gpMail.Name = "gpMail"
        Me.gpMail.Size = New System.Drawing.Size(984, 513)
        Me.gpMail.TabIndex = 330
        Me.gpMail.TabStop = False
        Me.gpMail.Text = "卡片內容"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.DimGray
        Me.Button1.Location = New System.Drawing.Point(706, 464)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 34)
        Me.Button1.TabIndex = 632
        Me.Button1.Text = "農曆"
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Visible = False
        '
        'lblSend2
        '
        Me.lblSend2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSend2.ForeColor = System.Drawing.Color.Black
        Me.lblSend2.Location = New System.Drawing.Point(426, 22)
        Me.lblSend2.Name = "lblSend2"
        Me.lblSend2.Size = New System.Drawing.Size(147, 19)
        Me.lblSend2.TabIndex = 632
        Me.lblSend2.Text = "郵件傳送中..."
        Me.lblSend2.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Location = New System.Drawing.Point(18, 40)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(937, 372)
        Me.TabControl1.TabIndex = 633
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DimGray
        Me.TabPage1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage1.Controls.Add(Me.comboT2)
        Me.TabPage1.Controls.Add(Me.PB1)
        Me.TabPage1.Controls.Add(Me.PB14)
        Me.TabPage1.Controls.Add(Me.RB4)
        Me.TabPage1.Controls.Add(Me.RB1)
        Me.TabPage1.Controls.Add(Me.ckAuto1)
        Me.TabPage1.Controls.Add(Me.txtT2)
        Me.TabPage1.Controls.Add(Me.ComboT1)
        Me.TabPage1.Controls.Add(Me.txtT1)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtT3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(929, 341)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "生日"
        '
        'comboT2
        '
        Me.comboT2.FormattingEnabled = True
        Me.comboT2.Location = New System.Drawing.Point(513, 175)
        Me.comboT2.Name = "comboT2"
        Me.comboT2.Size = New System.Drawing.Size(121, 26)
        Me.comboT2.TabIndex = 632
        '
        'PB1
        '
        Me.PB1.BackColor = System.Drawing.Color.Transparent
        Me.PB1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB1.Location = New System.Drawing.Point(209, 60)
        Me.PB1.Name = "PB1"
        Me.PB1.Size = New System.Drawing.Size(132, 83)
        Me.PB1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB1.TabIndex = 631
        Me.PB1.TabStop = False
        '
        'PB14
        '
        Me.PB14.BackColor = System.Drawing.Color.Transparent
        Me.PB14.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB14.Location = New System.Drawing.Point(375, 60)
        Me.PB14.Name = "PB14"
        Me.PB14.Size = New System.Drawing.Size(132, 83)
        Me.PB14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB14.TabIndex = 628
        Me.PB14.TabStop = False
        '
        'RB4
        '
        Me.RB4.BackColor = System.Drawing.Color.Transparent
        Me.RB4.Location = New System.Drawing.Point(375, 28)
        Me.RB4.Name = "RB4"
        Me.RB4.Size = New System.Drawing.Size(104, 26)
        Me.RB4.TabIndex = 627
        Me.RB4.Text = "自訂卡片"
        Me.RB4.UseVisualStyleBackColor = False
        '
        'RB1
        '
        Me.RB1.BackColor = System.Drawing.Color.Transparent
        Me.RB1.Checked = True
        Me.RB1.Location = New System.Drawing.Point(210, 28)
        Me.RB1.Name = "RB1"
        Me.RB1.Size = New System.Drawing.Size(89, 26)
        Me.RB1.TabIndex = 624
        Me.RB1.TabStop = True
        Me.RB1.Text = "卡片一"
        Me.RB1.UseVisualStyleBackColor = False
        '
        'ckAuto1
        '
        Me.ckAuto1.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto1.Location = New System.Drawing.Point(55, 17)
        Me.ckAuto1.Name = "ckAuto1"
        Me.ckAuto1.Size = New System.Drawing.Size(114, 27)
        Me.ckAuto1.TabIndex = 623
        Me.ckAuto1.Text = "自動寄送"
        Me.ckAuto1.UseVisualStyleBackColor = False
        '
        'txtT2
        '
        Me.txtT2.Location = New System.Drawing.Point(640, 175)
        Me.txtT2.Name = "txtT2"
        Me.txtT2.Size = New System.Drawing.Size(233, 26)
        Me.txtT2.TabIndex = 618
        '
        'ComboT1
        '
        Me.ComboT1.FormattingEnabled = True
        Me.ComboT1.Location = New System.Drawing.Point(209, 175)
        Me.ComboT1.Name = "ComboT1"
        Me.ComboT1.Size = New System.Drawing.Size(121, 26)
        Me.ComboT1.TabIndex = 617
        '
        'txtT1
        '
        Me.txtT1.Location = New System.Drawing.Point(336, 175)
        Me.txtT1.Name = "txtT1"
        Me.txtT1.Size = New System.Drawing.Size(171, 26)
        Me.txtT1.TabIndex = 616
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Location = New System.Drawing.Point(121, 176)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 23)
        Me.Label7.TabIndex = 619
        Me.Label7.Text = "主旨"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT3
        '
        Me.txtT3.Location = New System.Drawing.Point(209, 210)
        Me.txtT3.Multiline = True
        Me.txtT3.Name = "txtT3"
        Me.txtT3.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT3.Size = New System.Drawing.Size(665, 114)
        Me.txtT3.TabIndex = 612
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Location = New System.Drawing.Point(61, 211)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(142, 23)
        Me.Label1.TabIndex = 614
        Me.Label1.Text = "卡片備註(限220字)"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DimGray
        Me.TabPage2.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage2.Controls.Add(Me.ComboT21)
        Me.TabPage2.Controls.Add(Me.PB21)
        Me.TabPage2.Controls.Add(Me.PB24)
        Me.TabPage2.Controls.Add(Me.RB24)
        Me.TabPage2.Controls.Add(Me.RB21)
        Me.TabPage2.Controls.Add(Me.ckAuto2)
        Me.TabPage2.Controls.Add(Me.txtT22)
        Me.TabPage2.Controls.Add(Me.ComboT22)
        Me.TabPage2.Controls.Add(Me.txtT21)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.txtT23)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(929, 341)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "自訂一"
        '
        'ComboT21
        '
        Me.ComboT21.FormattingEnabled = True
        Me.ComboT21.Location = New System.Drawing.Point(210, 175)
        Me.ComboT21.Name = "ComboT21"
        Me.ComboT21.Size = New System.Drawing.Size(121, 26)
        Me.ComboT21.TabIndex = 647
        '
        'PB21
        '
        Me.PB21.BackColor = System.Drawing.Color.Transparent
        Me.PB21.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB21.Location = New System.Drawing.Point(209, 60)
        Me.PB21.Name = "PB21"
        Me.PB21.Size = New System.Drawing.Size(132, 83)
        Me.PB21.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB21.TabIndex = 646
        Me.PB21.TabStop = False
        '
        'PB24
        '
        Me.PB24.BackColor = System.Drawing.Color.Transparent
        Me.PB24.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB24.Location = New System.Drawing.Point(376, 60)
        Me.PB24.Name = "PB24"
        Me.PB24.Size = New System.Drawing.Size(132, 83)
        Me.PB24.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB24.TabIndex = 643
        Me.PB24.TabStop = False
        '
        'RB24
        '
        Me.RB24.BackColor = System.Drawing.Color.Transparent
        Me.RB24.Location = New System.Drawing.Point(376, 28)
        Me.RB24.Name = "RB24"
        Me.RB24.Size = New System.Drawing.Size(104, 26)
        Me.RB24.TabIndex = 642
        Me.RB24.Text = "自訂卡片"
        Me.RB24.UseVisualStyleBackColor = False
        '
        'RB21
        '
        Me.RB21.BackColor = System.Drawing.Color.Transparent
        Me.RB21.Checked = True
        Me.RB21.Location = New System.Drawing.Point(210, 28)
        Me.RB21.Name = "RB21"
        Me.RB21.Size = New System.Drawing.Size(89, 26)
        Me.RB21.TabIndex = 639
        Me.RB21.TabStop = True
        Me.RB21.Text = "卡片一"
        Me.RB21.UseVisualStyleBackColor = False
        '
        'ckAuto2
        '
        Me.ckAuto2.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto2.Location = New System.Drawing.Point(55, 17)
        Me.ckAuto2.Name = "ckAuto2"
        Me.ckAuto2.Size = New System.Drawing.Size(133, 27)
        Me.ckAuto2.TabIndex = 638
        Me.ckAuto2.Text = "自動寄送"
        Me.ckAuto2.UseVisualStyleBackColor = False
        '
        'txtT22
        '
        Me.txtT22.Location = New System.Drawing.Point(641, 175)
        Me.txtT22.Name = "txtT22"
        Me.txtT22.Size = New System.Drawing.Size(233, 26)
        Me.txtT22.TabIndex = 636
        '
        'ComboT22
        '
        Me.ComboT22.FormattingEnabled = True
        Me.ComboT22.Location = New System.Drawing.Point(514, 175)
        Me.ComboT22.Name = "ComboT22"
        Me.ComboT22.Size = New System.Drawing.Size(121, 26)
        Me.ComboT22.TabIndex = 635
        '
        'txtT21
        '
        Me.txtT21.Location = New System.Drawing.Point(337, 175)
        Me.txtT21.Name = "txtT21"
        Me.txtT21.Size = New System.Drawing.Size(171, 26)
        Me.txtT21.TabIndex = 634
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Location = New System.Drawing.Point(121, 176)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(82, 23)
        Me.Label3.TabIndex = 637
        Me.Label3.Text = "主旨"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT23
        '
        Me.txtT23.Location = New System.Drawing.Point(209, 210)
        Me.txtT23.Multiline = True
        Me.txtT23.Name = "txtT23"
        Me.txtT23.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT23.Size = New System.Drawing.Size(665, 114)
        Me.txtT23.TabIndex = 632
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Location = New System.Drawing.Point(61, 211)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(142, 23)
        Me.Label4.TabIndex = 633
        Me.Label4.Text = "卡片備註(限220字)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.DimGray
        Me.TabPage3.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage3.Controls.Add(Me.ComboT31)
        Me.TabPage3.Controls.Add(Me.PB31)
        Me.TabPage3.Controls.Add(Me.PB34)
        Me.TabPage3.Controls.Add(Me.RB34)
        Me.TabPage3.Controls.Add(Me.RB31)
        Me.TabPage3.Controls.Add(Me.ckAuto3)
        Me.TabPage3.Controls.Add(Me.txtT32)
        Me.TabPage3.Controls.Add(Me.ComboT32)
        Me.TabPage3.Controls.Add(Me.txtT31)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.txtT33)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Location = New System.Drawing.Point(4, 27)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(929, 341)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "自訂二"
        '
        'ComboT31
        '
        Me.ComboT31.FormattingEnabled = True
        Me.ComboT31.Location = New System.Drawing.Point(209, 175)
        Me.ComboT31.Name = "ComboT31"
        Me.ComboT31.Size = New System.Drawing.Size(121, 26)
        Me.ComboT31.TabIndex = 647
        '
        'PB31
        '
        Me.PB31.BackColor = System.Drawing.Color.Transparent
        Me.PB31.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB31.Location = New System.Drawing.Point(209, 60)
        Me.PB31.Name = "PB31"
        Me.PB31.Size = New System.Drawing.Size(132, 83)
        Me.PB31.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB31.TabIndex = 646
        Me.PB31.TabStop = False
        '
        'PB34
        '
        Me.PB34.BackColor = System.Drawing.Color.Transparent
        Me.PB34.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB34.Location = New System.Drawing.Point(376, 60)
        Me.PB34.Name = "PB34"
        Me.PB34.Size = New System.Drawing.Size(132, 83)
        Me.PB34.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB34.TabIndex = 643
        Me.PB34.TabStop = False
        '
        'RB34
        '
        Me.RB34.BackColor = System.Drawing.Color.Transparent
        Me.RB34.Location = New System.Drawing.Point(376, 28)
        Me.RB34.Name = "RB34"
        Me.RB34.Size = New System.Drawing.Size(104, 26)
        Me.RB34.TabIndex = 642
        Me.RB34.Text = "自訂卡片"
        Me.RB34.UseVisualStyleBackColor = False
        '
        'RB31
        '
        Me.RB31.BackColor = System.Drawing.Color.Transparent
        Me.RB31.Checked = True
        Me.RB31.Location = New System.Drawing.Point(210, 28)
        Me.RB31.Name = "RB31"
        Me.RB31.Size = New System.Drawing.Size(89, 26)
        Me.RB31.TabIndex = 639
        Me.RB31.TabStop = True
        Me.RB31.Text = "卡片一"
        Me.RB31.UseVisualStyleBackColor = False
        '
        'ckAuto3
        '
        Me.ckAuto3.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto3.Location = New System.Drawing.Point(55, 17)
        Me.ckAuto3.Name = "ckAuto3"
        Me.ckAuto3.Size = New System.Drawing.Size(117, 27)
        Me.ckAuto3.TabIndex = 638
        Me.ckAuto3.Text = "自動寄送"
        Me.ckAuto3.UseVisualStyleBackColor = False
        '
        'txtT32
        '
        Me.txtT32.Location = New System.Drawing.Point(641, 175)
        Me.txtT32.Name = "txtT32"
        Me.txtT32.Size = New System.Drawing.Size(233, 26)
        Me.txtT32.TabIndex = 636
        '
        'ComboT32
        '
        Me.ComboT32.FormattingEnabled = True
        Me.ComboT32.Location = New System.Drawing.Point(514, 175)
        Me.ComboT32.Name = "ComboT32"
        Me.ComboT32.Size = New System.Drawing.Size(121, 26)
        Me.ComboT32.TabIndex = 635
        '
        'txtT31
        '
        Me.txtT31.Location = New System.Drawing.Point(336, 175)
        Me.txtT31.Name = "txtT31"
        Me.txtT31.Size = New System.Drawing.Size(172, 26)
        Me.txtT31.TabIndex = 634
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(121, 176)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 23)
        Me.Label10.TabIndex = 637
        Me.Label10.Text = "主旨"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT33
        '
        Me.txtT33.Location = New System.Drawing.Point(209, 210)
        Me.txtT33.Multiline = True
        Me.txtT33.Name = "txtT33"
        Me.txtT33.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT33.Size = New System.Drawing.Size(665, 114)
        Me.txtT33.TabIndex = 632
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Location = New System.Drawing.Point(61, 211)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(142, 23)
        Me.Label12.TabIndex = 633
        Me.Label12.Text = "卡片備註(限220字)"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.DimGray
        Me.TabPage4.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage4.Controls.Add(Me.ComboT41)
        Me.TabPage4.Controls.Add(Me.PB41)
        Me.TabPage4.Controls.Add(Me.PB44)
        Me.TabPage4.Controls.Add(Me.RB44)
        Me.TabPage4.Controls.Add(Me.RB41)
        Me.TabPage4.Controls.Add(Me.ckAuto4)
        Me.TabPage4.Controls.Add(Me.txtT42)
        Me.TabPage4.Controls.Add(Me.ComboT42)
        Me.TabPage4.Controls.Add(Me.txtT41)
        Me.TabPage4.Controls.Add(Me.Label13)
        Me.TabPage4.Controls.Add(Me.txtT43)
        Me.TabPage4.Controls.Add(Me.Label14)
        Me.TabPage4.Location = New System.Drawing.Point(4, 27)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(929, 341)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "自訂三"
        '
        'ComboT41
        '
        Me.ComboT41.FormattingEnabled = True
        Me.ComboT41.Location = New System.Drawing.Point(210, 175)
        Me.ComboT41.Name = "ComboT41"
        Me.ComboT41.Size = New System.Drawing.Size(121, 26)
        Me.ComboT41.TabIndex = 647
        '
        'PB41
        '
        Me.PB41.BackColor = System.Drawing.Color.Transparent
        Me.PB41.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB41.Location = New System.Drawing.Point(209, 60)
        Me.PB41.Name = "PB41"
        Me.PB41.Size = New System.Drawing.Size(132, 83)
        Me.PB41.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB41.TabIndex = 646
        Me.PB41.TabStop = False
        '
        'PB44
        '
        Me.PB44.BackColor = System.Drawing.Color.Transparent
        Me.PB44.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB44.Location = New System.Drawing.Point(376, 60)
        Me.PB44.Name = "PB44"
        Me.PB44.Size = New System.Drawing.Size(132, 83)
        Me.PB44.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB44.TabIndex = 643
        Me.PB44.TabStop = False
        '
        'RB44
        '
        Me.RB44.BackColor = System.Drawing.Color.Transparent
        Me.RB44.Location = New System.Drawing.Point(376, 28)
        Me.RB44.Name = "RB44"
        Me.RB44.Size = New System.Drawing.Size(104, 26)
        Me.RB44.TabIndex = 642
        Me.RB44.Text = "自訂卡片"
        Me.RB44.UseVisualStyleBackColor = False
        '
        'RB41
        '
        Me.RB41.BackColor = System.Drawing.Color.Transparent
        Me.RB41.Checked = True
        Me.RB41.Location = New System.Drawing.Point(210, 28)
        Me.RB41.Name = "RB41"
        Me.RB41.Size = New System.Drawing.Size(89, 26)
        Me.RB41.TabIndex = 639
        Me.RB41.TabStop = True
        Me.RB41.Text = "卡片一"
        Me.RB41.UseVisualStyleBackColor = False
        '
        'ckAuto4
        '
        Me.ckAuto4.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto4.Location = New System.Drawing.Point(55, 17)
        Me.ckAuto4.Name = "ckAuto4"
        Me.ckAuto4.Size = New System.Drawing.Size(133, 27)
        Me.ckAuto4.TabIndex = 638
        Me.ckAuto4.Text = "自動寄送"
        Me.ckAuto4.UseVisualStyleBackColor = False
        '
        'txtT42
        '
        Me.txtT42.Location = New System.Drawing.Point(641, 175)
        Me.txtT42.Name = "txtT42"
        Me.txtT42.Size = New System.Drawing.Size(233, 26)
        Me.txtT42.TabIndex = 636
        '
        'ComboT42
        '
        Me.ComboT42.FormattingEnabled = True
        Me.ComboT42.Location = New System.Drawing.Point(514, 175)
        Me.ComboT42.Name = "ComboT42"
        Me.ComboT42.Size = New System.Drawing.Size(121, 26)
        Me.ComboT42.TabIndex = 635
        '
        'txtT41
        '
        Me.txtT41.Location = New System.Drawing.Point(337, 175)
        Me.txtT41.Name = "txtT41"
        Me.txtT41.Size = New System.Drawing.Size(171, 26)
        Me.txtT41.TabIndex = 634
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Location = New System.Drawing.Point(121, 176)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(82, 23)
        Me.Label13.TabIndex = 637
        Me.Label13.Text = "主旨"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT43
        '
        Me.txtT43.Location = New System.Drawing.Point(209, 210)
        Me.txtT43.Multiline = True
        Me.txtT43.Name = "txtT43"
        Me.txtT43.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT43.Size = New System.Drawing.Size(665, 114)
        Me.txtT43.TabIndex = 632
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Location = New System.Drawing.Point(61, 211)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(142, 23)
        Me.Label14.TabIndex = 633
        Me.Label14.Text = "卡片備註(限220字)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage5.Controls.Add(Me.ComboT51)
        Me.TabPage5.Controls.Add(Me.PB51)
        Me.TabPage5.Controls.Add(Me.PB54)
        Me.TabPage5.Controls.Add(Me.RB54)
        Me.TabPage5.Controls.Add(Me.RB51)
        Me.TabPage5.Controls.Add(Me.ckAuto5)
        Me.TabPage5.Controls.Add(Me.txtT52)
        Me.TabPage5.Controls.Add(Me.ComboT52)
        Me.TabPage5.Controls.Add(Me.txtT51)
        Me.TabPage5.Controls.Add(Me.Label15)
        Me.TabPage5.Controls.Add(Me.txtT53)
        Me.TabPage5.Controls.Add(Me.Label16)
        Me.TabPage5.Location = New System.Drawing.Point(4, 27)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(929, 341)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "自訂四"
        '
        'ComboT51
        '
        Me.ComboT51.FormattingEnabled = True
        Me.ComboT51.Location = New System.Drawing.Point(209, 175)
        Me.ComboT51.Name = "ComboT51"
        Me.ComboT51.Size = New System.Drawing.Size(121, 26)
        Me.ComboT51.TabIndex = 662
        '
        'PB51
        '
        Me.PB51.BackColor = System.Drawing.Color.Transparent
        Me.PB51.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB51.Location = New System.Drawing.Point(209, 60)
        Me.PB51.Name = "PB51"
        Me.PB51.Size = New System.Drawing.Size(132, 83)
        Me.PB51.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB51.TabIndex = 661
        Me.PB51.TabStop = False
        '
        'PB54
        '
        Me.PB54.BackColor = System.Drawing.Color.Transparent
        Me.PB54.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB54.Location = New System.Drawing.Point(376, 60)
        Me.PB54.Name = "PB54"
        Me.PB54.Size = New System.Drawing.Size(132, 83)
        Me.PB54.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB54.TabIndex = 658
        Me.PB54.TabStop = False
        '
        'RB54
        '
        Me.RB54.BackColor = System.Drawing.Color.Transparent
        Me.RB54.Location = New System.Drawing.Point(376, 28)
        Me.RB54.Name = "RB54"
        Me.RB54.Size = New System.Drawing.Size(104, 26)
        Me.RB54.TabIndex = 657
        Me.RB54.Text = "自訂卡片"
        Me.RB54.UseVisualStyleBackColor = False
        '
        'RB51
        '
        Me.RB51.BackColor = System.Drawing.Color.Transparent
        Me.RB51.Checked = True
        Me.RB51.Location = New System.Drawing.Point(210, 28)
        Me.RB51.Name = "RB51"
        Me.RB51.Size = New System.Drawing.Size(89, 26)
        Me.RB51.TabIndex = 654
        Me.RB51.TabStop = True
        Me.RB51.Text = "卡片一"
        Me.RB51.UseVisualStyleBackColor = False
        '
        'ckAuto5
        '
        Me.ckAuto5.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto5.Location = New System.Drawing.Point(55, 17)
        Me.ckAuto5.Name = "ckAuto5"
        Me.ckAuto5.Size = New System.Drawing.Size(118, 27)
        Me.ckAuto5.TabIndex = 653
        Me.ckAuto5.Text = "自動寄送"
        Me.ckAuto5.UseVisualStyleBackColor = False
        '
        'txtT52
        '
        Me.txtT52.Location = New System.Drawing.Point(641, 175)
        Me.txtT52.Name = "txtT52"
        Me.txtT52.Size = New System.Drawing.Size(233, 26)
        Me.txtT52.TabIndex = 651
        '
        'ComboT52
        '
        Me.ComboT52.FormattingEnabled = True
        Me.ComboT52.Location = New System.Drawing.Point(514, 175)
        Me.ComboT52.Name = "ComboT52"
        Me.ComboT52.Size = New System.Drawing.Size(121, 26)
        Me.ComboT52.TabIndex = 650
        '
        'txtT51
        '
        Me.txtT51.Location = New System.Drawing.Point(336, 175)
        Me.txtT51.Name = "txtT51"
        Me.txtT51.Size = New System.Drawing.Size(172, 26)
        Me.txtT51.TabIndex = 649
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Location = New System.Drawing.Point(121, 176)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 23)
        Me.Label15.TabIndex = 652
        Me.Label15.Text = "主旨"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT53
        '
        Me.txtT53.Location = New System.Drawing.Point(209, 210)
        Me.txtT53.Multiline = True
        Me.txtT53.Name = "txtT53"
        Me.txtT53.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT53.Size = New System.Drawing.Size(665, 114)
        Me.txtT53.TabIndex = 647
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label16.Location = New System.Drawing.Point(61, 211)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(142, 23)
        Me.Label16.TabIndex = 648
        Me.Label16.Text = "卡片備註(限220字)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.DimGray
        Me.TabPage6.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.TabPage6.Controls.Add(Me.ComboT61)
        Me.TabPage6.Controls.Add(Me.PB61)
        Me.TabPage6.Controls.Add(Me.PB64)
        Me.TabPage6.Controls.Add(Me.RB64)
        Me.TabPage6.Controls.Add(Me.RB61)
        Me.TabPage6.Controls.Add(Me.ckAuto6)
        Me.TabPage6.Controls.Add(Me.txtT62)
        Me.TabPage6.Controls.Add(Me.ComboT62)
        Me.TabPage6.Controls.Add(Me.txtT61)
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Controls.Add(Me.txtT63)
        Me.TabPage6.Controls.Add(Me.Label18)
        Me.TabPage6.Location = New System.Drawing.Point(4, 27)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(929, 341)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "自訂五"
        '
        'ComboT61
        '
        Me.ComboT61.FormattingEnabled = True
        Me.ComboT61.Location = New System.Drawing.Point(209, 175)
        Me.ComboT61.Name = "ComboT61"
        Me.ComboT61.Size = New System.Drawing.Size(121, 26)
        Me.ComboT61.TabIndex = 662
        '
        'PB61
        '
        Me.PB61.BackColor = System.Drawing.Color.Transparent
        Me.PB61.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB61.Location = New System.Drawing.Point(209, 60)
        Me.PB61.Name = "PB61"
        Me.PB61.Size = New System.Drawing.Size(132, 83)
        Me.PB61.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB61.TabIndex = 661
        Me.PB61.TabStop = False
        '
        'PB64
        '
        Me.PB64.BackColor = System.Drawing.Color.Transparent
        Me.PB64.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PB64.Location = New System.Drawing.Point(376, 60)
        Me.PB64.Name = "PB64"
        Me.PB64.Size = New System.Drawing.Size(132, 83)
        Me.PB64.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PB64.TabIndex = 658
        Me.PB64.TabStop = False
        '
        'RB64
        '
        Me.RB64.BackColor = System.Drawing.Color.Transparent
        Me.RB64.Location = New System.Drawing.Point(376, 28)
        Me.RB64.Name = "RB64"
        Me.RB64.Size = New System.Drawing.Size(104, 26)
        Me.RB64.TabIndex = 657
        Me.RB64.Text = "自訂卡片"
        Me.RB64.UseVisualStyleBackColor = False
        '
        'RB61
        '
        Me.RB61.BackColor = System.Drawing.Color.Transparent
        Me.RB61.Checked = True
        Me.RB61.Location = New System.Drawing.Point(210, 28)
        Me.RB61.Name = "RB61"
        Me.RB61.Size = New System.Drawing.Size(89, 26)
        Me.RB61.TabIndex = 654
        Me.RB61.TabStop = True
        Me.RB61.Text = "卡片一"
        Me.RB61.UseVisualStyleBackColor = False
        '
        'ckAuto6
        '
        Me.ckAuto6.BackColor = System.Drawing.Color.Transparent
        Me.ckAuto6.Location = New System.Drawing.Point(55, 17)
        Me.ckAuto6.Name = "ckAuto6"
        Me.ckAuto6.Size = New System.Drawing.Size(133, 27)
        Me.ckAuto6.TabIndex = 653
        Me.ckAuto6.Text = "自動寄送"
        Me.ckAuto6.UseVisualStyleBackColor = False
        '
        'txtT62
        '
        Me.txtT62.Location = New System.Drawing.Point(641, 175)
        Me.txtT62.Name = "txtT62"
        Me.txtT62.Size = New System.Drawing.Size(233, 26)
        Me.txtT62.TabIndex = 651
        '
        'ComboT62
        '
        Me.ComboT62.FormattingEnabled = True
        Me.ComboT62.Location = New System.Drawing.Point(514, 175)
        Me.ComboT62.Name = "ComboT62"
        Me.ComboT62.Size = New System.Drawing.Size(121, 26)
        Me.ComboT62.TabIndex = 650
        '
        'txtT61
        '
        Me.txtT61.Location = New System.Drawing.Point(336, 175)
        Me.txtT61.Name = "txtT61"
        Me.txtT61.Size = New System.Drawing.Size(172, 26)
        Me.txtT61.TabIndex = 649
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Location = New System.Drawing.Point(121, 176)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(82, 23)
        Me.Label17.TabIndex = 652
        Me.Label17.Text = "主旨"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtT63
        '
        Me.txtT63.Location = New System.Drawing.Point(209, 210)
        Me.txtT63.Multiline = True
        Me.txtT63.Name = "txtT63"
        Me.txtT63.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtT63.Size = New System.Drawing.Size(665, 114)
        Me.txtT63.TabIndex = 647
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label18.Location = New System.Drawing.Point(61, 211)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(142, 23)
        Me.Label18.TabIndex = 648
        Me.Label18.Text = "卡片備註(限220字)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_sm
        '
        Me.Panel_sm.Controls.Add(Me.Label2)
        Me.Panel_sm.Controls.Add(Me.lkbuy)
        Me.Panel_sm.Controls.Add(Me.Label8)
        Me.Panel_sm.Location = New System.Drawing.Point(204, 436)
        Me.Panel_sm.Name = "Panel_sm"
        Me.Panel_sm.Size = New System.Drawing.Size(333, 35)
        Me.Panel_sm.TabIndex = 625
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Location = New System.Drawing.Point(190, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 23)
        Me.Label2.TabIndex = 625
        Me.Label2.Text = "筆簡訊"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lkbuy
        '
        Me.lkbuy.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lkbuy.LinkColor = System.Drawing.Color.Navy
        Me.lkbuy.Location = New System.Drawing.Point(66, 7)
        Me.lkbuy.Name = "lkbuy"
        Me.lkbuy.Size = New System.Drawing.Size(101, 23)
        Me.lkbuy.TabIndex = 624
        Me.lkbuy.TabStop = True
        Me.lkbuy.Text = "0"
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Location = New System.Drawing.Point(9, 5)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(51, 23)
        Me.Label8.TabIndex = 621
        Me.Label8.Text = "尚餘"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSendTest
        '
        Me.btnSendTest.BackColor = System.Drawing.Color.Transparent
        Me.btnSendTest.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnSendTest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSendTest.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSendTest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSendTest.ForeColor = System.Drawing.Color.Black
        Me.btnSendTest.Location = New System.Drawing.Point(831, 419)
        Me.btnSendTest.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSendTest.Name = "btnSendTest"
        Me.btnSendTest.Size = New System.Drawing.Size(122, 58)
        Me.btnSendTest.TabIndex = 352
        Me.btnSendTest.Text = "測試寄件"
        Me.btnSendTest.UseVisualStyleBackColor = False
        '
        'ckMsg
        '
        Me.ckMsg.ForeColor = System.Drawing.Color.Black
        Me.ckMsg.Location = New System.Drawing.Point(39, 436)
        Me.ckMsg.Name = "ckMsg"
        Me.ckMsg.Size = New System.Drawing.Size(171, 27)
        Me.ckMsg.TabIndex = 622
        Me.ckMsg.Text = "同時傳送手機簡訊"
        Me.ckMsg.UseVisualStyleBackColor = True
        '
        'panMail
        '
        Me.panMail.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMail.Controls.Add(Me.lblSend)
        Me.panMail.Controls.Add(Me.TextBoxCELL)
        Me.panMail.Controls.Add(Me.LabelCELL)
        Me.panMail.Controls.Add(Me.btnSMsg)
        Me.panMail.Controls.Add(Me.Label9)
        Me.panMail.Controls.Add(Me.txtTestMail)
        Me.panMail.Controls.Add(Me.btnBC)
        Me.panMail.Location = New System.Drawing.Point(290, 505)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(362, 213)
        Me.panMail.TabIndex = 432
        Me.panMail.Visible = False
        '
        'lblSend
        '
        Me.lblSend.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblSend.ForeColor = System.Drawing.Color.Black
        Me.lblSend.Location = New System.Drawing.Point(111, 100)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(147, 19)
        Me.lblSend.TabIndex = 618
        Me.lblSend.Text = "測試郵件傳送中..."
        Me.lblSend.Visible = False
        '
        'TextBoxCELL
        '
        Me.TextBoxCELL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBoxCELL.Location = New System.Drawing.Point(16, 109)
        Me.TextBoxCELL.Multiline = True
        Me.TextBoxCELL.Name = "TextBoxCELL"
        Me.TextBoxCELL.Size = New System.Drawing.Size(329, 32)
        Me.TextBoxCELL.TabIndex = 620
        '
        'LabelCELL
        '
        Me.LabelCELL.BackColor = System.Drawing.Color.Transparent
        Me.LabelCELL.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCELL.ForeColor = System.Drawing.Color.Black
        Me.LabelCELL.Location = New System.Drawing.Point(13, 82)
        Me.LabelCELL.Name = "LabelCELL"
        Me.LabelCELL.Size = New System.Drawing.Size(133, 24)
        Me.LabelCELL.TabIndex = 619
        Me.LabelCELL.Text = "手機號碼"
        Me.LabelCELL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnSMsg
        '
        Me.btnSMsg.BackColor = System.Drawing.Color.Transparent
        Me.btnSMsg.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnSMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSMsg.FlatAppearance.BorderSize = 0
        Me.btnSMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMsg.ForeColor = System.Drawing.Color.Black
        Me.btnSMsg.Location = New System.Drawing.Point(243, 156)
        Me.btnSMsg.Name = "btnSMsg"
        Me.btnSMsg.Size = New System.Drawing.Size(102, 40)
        Me.btnSMsg.TabIndex = 357
        Me.btnSMsg.Text = "寄送"
        Me.btnSMsg.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(13, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(133, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "收件EMail地址"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtTestMail
        '
        Me.txtTestMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTestMail.Location = New System.Drawing.Point(16, 44)
        Me.txtTestMail.Multiline = True
        Me.txtTestMail.Name = "txtTestMail"
        Me.txtTestMail.Size = New System.Drawing.Size(329, 32)
        Me.txtTestMail.TabIndex = 356
        '
        'btnBC
        '
        Me.btnBC.BackColor = System.Drawing.Color.Transparent
        Me.btnBC.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.btnBC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBC.FlatAppearance.BorderSize = 0
        Me.btnBC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBC.ForeColor = System.Drawing.Color.Black
        Me.btnBC.Location = New System.Drawing.Point(304, 7)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(41, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'txtC215
        '
        Me.txtC215.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC215.Location = New System.Drawing.Point(135, 675)
        Me.txtC215.Name = "txtC215"
        Me.txtC215.Size = New System.Drawing.Size(367, 26)
        Me.txtC215.TabIndex = 629
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Location = New System.Drawing.Point(25, 675)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(104, 23)
        Me.Label11.TabIndex = 628
        Me.Label11.Text = "公司網址連結"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckRemail
        '
        Me.ckRemail.BackColor = System.Drawing.Color.Transparent
        Me.ckRemail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckRemail.ForeColor = System.Drawing.Color.Black
        Me.ckRemail.Location = New System.Drawing.Point(530, 675)
        Me.ckRemail.Name = "ckRemail"
        Me.ckRemail.Size = New System.Drawing.Size(171, 27)
        Me.ckRemail.TabIndex = 627
        Me.ckRemail.Text = "允許用戶回覆信件"
        Me.ckRemail.UseVisualStyleBackColor = False
        '
        'gpSet
        '
        Me.gpSet.BackColor = System.Drawing.Color.Transparent
        Me.gpSet.Controls.Add(Me.LinkLabel2)
        Me.gpSet.Controls.Add(Me.LinkLabel3)
        Me.gpSet.Controls.Add(Me.ckEzSend)
        Me.gpSet.Controls.Add(Me.txtUSN)
        Me.gpSet.Controls.Add(Me.Label6)
        Me.gpSet.Controls.Add(Me.txtUPW)
        Me.gpSet.Controls.Add(Me.lblUPW)
        Me.gpSet.Controls.Add(Me.txtEmail)
        Me.gpSet.Controls.Add(Me.lblEmail)
        Me.gpSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.gpSet.ForeColor = System.Drawing.Color.Black
        Me.gpSet.Location = New System.Drawing.Point(12, 3)
        Me.gpSet.Name = "gpSet"
        Me.gpSet.Size = New System.Drawing.Size(803, 132)
        Me.gpSet.TabIndex = 348
        Me.gpSet.TabStop = False
        Me.gpSet.Text = " gmail 寄件者"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(483, 18)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(87, 23)
        Me.LinkLabel2.TabIndex = 627
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "無法寄送?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel3.Location = New System.Drawing.Point(567, 18)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel3.TabIndex = 626
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "設定連結"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ckEzSend
        '
        Me.ckEzSend.ForeColor = System.Drawing.Color.Black
        Me.ckEzSend.Location = New System.Drawing.Point(18, 34)
        Me.ckEzSend.Name = "ckEzSend"
        Me.ckEzSend.Size = New System.Drawing.Size(192, 27)
        Me.ckEzSend.TabIndex = 624
        Me.ckEzSend.Text = "由 DorroVia 幫您寄送"
        Me.ckEzSend.UseVisualStyleBackColor = True
        '
        'txtUSN
        '
        Me.txtUSN.ForeColor = System.Drawing.Color.Black
        Me.txtUSN.Location = New System.Drawing.Point(142, 76)
        Me.txtUSN.Name = "txtUSN"
        Me.txtUSN.Size = New System.Drawing.Size(183, 26)
        Me.txtUSN.TabIndex = 622
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Location = New System.Drawing.Point(6, 77)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(130, 23)
        Me.Label6.TabIndex = 621
        Me.Label6.Text = "寄件者顯示名稱"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUPW
        '
        Me.txtUPW.ForeColor = System.Drawing.Color.Black
        Me.txtUPW.Location = New System.Drawing.Point(486, 89)
        Me.txtUPW.Name = "txtUPW"
        Me.txtUPW.Size = New System.Drawing.Size(162, 26)
        Me.txtUPW.TabIndex = 620
        Me.txtUPW.UseSystemPasswordChar = True
        '
        'lblUPW
        '
        Me.lblUPW.ForeColor = System.Drawing.Color.Black
        Me.lblUPW.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblUPW.Location = New System.Drawing.Point(429, 89)
        Me.lblUPW.Name = "lblUPW"
        Me.lblUPW.Size = New System.Drawing.Size(51, 23)
        Me.lblUPW.TabIndex = 617
        Me.lblUPW.Text = "密碼"
        Me.lblUPW.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtEmail
        '
        Me.txtEmail.ForeColor = System.Drawing.Color.Black
        Me.txtEmail.Location = New System.Drawing.Point(486, 49)
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.Size = New System.Drawing.Size(295, 26)
        Me.txtEmail.TabIndex = 616
        '
        'lblEmail
        '
        Me.lblEmail.ForeColor = System.Drawing.Color.Black
        Me.lblEmail.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblEmail.Location = New System.Drawing.Point(298, 50)
        Me.lblEmail.Name = "lblEmail"
        Me.lblEmail.Size = New System.Drawing.Size(182, 23)
        Me.lblEmail.TabIndex = 615
        Me.lblEmail.Text = "Email  ( 限用gmail )"
        Me.lblEmail.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtUID
        '
        Me.txtUID.Location = New System.Drawing.Point(1077, 111)
        Me.txtUID.Name = "txtUID"
        Me.txtUID.Size = New System.Drawing.Size(116, 21)
        Me.txtUID.TabIndex = 619
        Me.txtUID.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Location = New System.Drawing.Point(1014, 112)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 23)
        Me.Label5.TabIndex = 618
        Me.Label5.Text = "帳號"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.Transparent
        Me.btnSet.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSet.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.Black
        Me.btnSet.Location = New System.Drawing.Point(765, 660)
        Me.btnSet.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(122, 58)
        Me.btnSet.TabIndex = 613
        Me.btnSet.Text = "確認設定"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel1.Location = New System.Drawing.Point(830, 21)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(89, 23)
        Me.LinkLabel1.TabIndex = 614
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "使用教學"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PictureBox13
        '
        Me.PictureBox13.Location = New System.Drawing.Point(209, 60)
        Me.PictureBox13.Name = "PictureBox13"
        Me.PictureBox13.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox13.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox13.TabIndex = 661
        Me.PictureBox13.TabStop = False
        '
        'PictureBox14
        '
        Me.PictureBox14.Location = New System.Drawing.Point(549, 60)
        Me.PictureBox14.Name = "PictureBox14"
        Me.PictureBox14.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox14.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox14.TabIndex = 660
        Me.PictureBox14.TabStop = False
        '
        'PictureBox15
        '
        Me.PictureBox15.Location = New System.Drawing.Point(209, 60)
        Me.PictureBox15.Name = "PictureBox15"
        Me.PictureBox15.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox15.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox15.TabIndex = 661
        Me.PictureBox15.TabStop = False
        '
        'PictureBox16
        '
        Me.PictureBox16.Location = New System.Drawing.Point(549, 60)
        Me.PictureBox16.Name = "PictureBox16"
        Me.PictureBox16.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox16.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox16.TabIndex = 660
        Me.PictureBox16.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(833, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(132, 83)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 632
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'frmSMailCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1016, 730)
        Me.ControlBox = False
        Me.Controls.Add(Me.panMail)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtC215)
        Me.Controls.Add(Me.ckRemail)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.btnCLS)
        Me.Controls.Add(Me.txtUID)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.gpSet)
        Me.Controls.Add(Me.gpMail)
        Me.Controls.Add(Me.btnSet)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSMailCard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "自動Email"
        Me.gpMail.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PB1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB14, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.PB21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB24, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.PB31, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB34, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.PB41, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB44, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PB51, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB54, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.PB61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PB64, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_sm.ResumeLayout(False)
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
        Me.gpSet.ResumeLayout(False)
        Me.gpSet.PerformLayout()
        CType(Me.PictureBox13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
