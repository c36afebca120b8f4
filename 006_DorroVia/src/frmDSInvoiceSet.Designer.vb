Partial Class frmDSInvoiceSet
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ComboC112 = New System.Windows.Forms.ComboBox()
        Me.ComboC111 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboC73 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboC74 = New System.Windows.Forms.ComboBox()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.btnSet = New System.Windows.Forms.Button()
        Me.ComboC233 = New System.Windows.Forms.ComboBox()
        Me.LabelC233 = New System.Windows.Forms.Label()
        Me.ComboC761 = New System.Windows.Forms.ComboBox()
        Me.lblC761 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Panel_2 = New System.Windows.Forms.Panel()
        Me.ComboC313 = New System.Windows.Forms.ComboBox()
        Me.Lab313 = New System.Windows.Forms.Label()
        Me.ComboC243 = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel_3 = New System.Windows.Forms.Panel()
        Me.CK_SN = New System.Windows.Forms.CheckBox()
        Me.ComboINV3 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.ComboC800 = New System.Windows.Forms.ComboBox()
        Me.LabelC800 = New System.Windows.Forms.Label()
        Me.Panel_B = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel_INV = New System.Windows.Forms.Panel()
        Me.ComboC400 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboC399 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboC324 = New System.Windows.Forms.ComboBox()
        Me.CKC312 = New System.Windows.Forms.CheckBox()
        Me.ComboPDFType = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboC276 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CKC279 = New System.Windows.Forms.CheckBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC285 = New System.Windows.Forms.ComboBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.ComboC277 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboC278 = New System.Windows.Forms.ComboBox()
        Me.TxtC283 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LabC278_277 = New System.Windows.Forms.Label()
        Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
        Me.Panel_光貿 = New System.Windows.Forms.Panel()
        Me.ComboC423 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.CKC279S = New System.Windows.Forms.CheckBox()
        Me.ComboC278S = New System.Windows.Forms.ComboBox()
        Me.ComboC277S = New System.Windows.Forms.ComboBox()
        Me.LabC278_277S = New System.Windows.Forms.Label()
        Me.ComboC421 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboC420 = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.ComboC418 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.ComboC417 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.ComboC416 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtC395 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtC394 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtC393 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel_2.SuspendLayout()
        Me.Panel_3.SuspendLayout()
        Me.Panel_B.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel_INV.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_光貿.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboC112
        '
        Me.ComboC112.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC112.FormattingEnabled = True
        Me.ComboC112.Location = New System.Drawing.Point(173, 88)
        Me.ComboC112.Name = "ComboC112"
        Me.ComboC112.Size = New System.Drawing.Size(122, 24)
        Me.ComboC112.TabIndex = 442
        Me.ComboC112.Visible = False
        '
        'ComboC111
        '
        Me.ComboC111.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC111.FormattingEnabled = True
        Me.ComboC111.Location = New System.Drawing.Point(92, 4)
        Me.ComboC111.Name = "ComboC111"
        Me.ComboC111.Size = New System.Drawing.Size(169, 24)
        Me.ComboC111.TabIndex = 441
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Location = New System.Drawing.Point(4, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(82, 47)
        Me.Label10.TabIndex = 440
        Me.Label10.Text = "類型"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(278, 99)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(77, 30)
        Me.Button3.TabIndex = 439
        Me.Button3.Text = "測印"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(175, 140)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(77, 30)
        Me.Button2.TabIndex = 438
        Me.Button2.Text = "測印"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ComboC73
        '
        Me.ComboC73.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC73.FormattingEnabled = True
        Me.ComboC73.Location = New System.Drawing.Point(6, 49)
        Me.ComboC73.Name = "ComboC73"
        Me.ComboC73.Size = New System.Drawing.Size(266, 24)
        Me.ComboC73.TabIndex = 434
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 20)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(158, 24)
        Me.Label8.TabIndex = 437
        Me.Label8.Text = "三聯發票機"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 118)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(158, 24)
        Me.Label9.TabIndex = 436
        Me.Label9.Text = "二聯發票機接孔"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC74
        '
        Me.ComboC74.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC74.FormattingEnabled = True
        Me.ComboC74.Location = New System.Drawing.Point(12, 145)
        Me.ComboC74.Name = "ComboC74"
        Me.ComboC74.Size = New System.Drawing.Size(155, 24)
        Me.ComboC74.TabIndex = 435
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(167, 20)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 443
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.Transparent
        Me.btnSet.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSet.FlatAppearance.BorderSize = 0
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSet.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.Black
        Me.btnSet.Location = New System.Drawing.Point(278, 63)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(98, 40)
        Me.btnSet.TabIndex = 444
        Me.btnSet.Tag = ""
        Me.btnSet.Text = "設定"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'ComboC233
        '
        Me.ComboC233.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC233.FormattingEnabled = True
        Me.ComboC233.Location = New System.Drawing.Point(12, 88)
        Me.ComboC233.Name = "ComboC233"
        Me.ComboC233.Size = New System.Drawing.Size(155, 24)
        Me.ComboC233.TabIndex = 616
        '
        'LabelC233
        '
        Me.LabelC233.BackColor = System.Drawing.Color.Transparent
        Me.LabelC233.ForeColor = System.Drawing.Color.Black
        Me.LabelC233.Location = New System.Drawing.Point(9, 61)
        Me.LabelC233.Name = "LabelC233"
        Me.LabelC233.Size = New System.Drawing.Size(86, 24)
        Me.LabelC233.TabIndex = 617
        Me.LabelC233.Text = "驅動指令"
        Me.LabelC233.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC761
        '
        Me.ComboC761.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC761.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC761.FormattingEnabled = True
        Me.ComboC761.Location = New System.Drawing.Point(92, 51)
        Me.ComboC761.Name = "ComboC761"
        Me.ComboC761.Size = New System.Drawing.Size(169, 24)
        Me.ComboC761.TabIndex = 618
        '
        'lblC761
        '
        Me.lblC761.BackColor = System.Drawing.Color.Transparent
        Me.lblC761.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC761.ForeColor = System.Drawing.Color.Black
        Me.lblC761.Location = New System.Drawing.Point(-2, 54)
        Me.lblC761.Name = "lblC761"
        Me.lblC761.Size = New System.Drawing.Size(93, 21)
        Me.lblC761.TabIndex = 619
        Me.lblC761.Text = "稅額小數點"
        Me.lblC761.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(158, 24)
        Me.Label1.TabIndex = 620
        Me.Label1.Text = "增值稅列印機"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(7, 41)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(266, 24)
        Me.ComboBox1.TabIndex = 621
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(277, 36)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(77, 30)
        Me.Button1.TabIndex = 622
        Me.Button1.Text = "測印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(283, 4)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(97, 27)
        Me.LinkLabel2.TabIndex = 623
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "說明"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel_2
        '
        Me.Panel_2.BackColor = System.Drawing.Color.Transparent
        Me.Panel_2.Controls.Add(Me.ComboC313)
        Me.Panel_2.Controls.Add(Me.Lab313)
        Me.Panel_2.Controls.Add(Me.ComboC243)
        Me.Panel_2.Controls.Add(Me.Label2)
        Me.Panel_2.Controls.Add(Me.ComboC233)
        Me.Panel_2.Controls.Add(Me.LabelC233)
        Me.Panel_2.Controls.Add(Me.ComboC74)
        Me.Panel_2.Controls.Add(Me.Label9)
        Me.Panel_2.Controls.Add(Me.Button2)
        Me.Panel_2.Controls.Add(Me.ComboC112)
        Me.Panel_2.Location = New System.Drawing.Point(1, 109)
        Me.Panel_2.Name = "Panel_2"
        Me.Panel_2.Size = New System.Drawing.Size(325, 285)
        Me.Panel_2.TabIndex = 624
        '
        'ComboC313
        '
        Me.ComboC313.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC313.FormattingEnabled = True
        Me.ComboC313.Location = New System.Drawing.Point(12, 210)
        Me.ComboC313.Name = "ComboC313"
        Me.ComboC313.Size = New System.Drawing.Size(155, 24)
        Me.ComboC313.TabIndex = 620
        '
        'Lab313
        '
        Me.Lab313.BackColor = System.Drawing.Color.Transparent
        Me.Lab313.ForeColor = System.Drawing.Color.Black
        Me.Lab313.Location = New System.Drawing.Point(12, 183)
        Me.Lab313.Name = "Lab313"
        Me.Lab313.Size = New System.Drawing.Size(158, 24)
        Me.Lab313.TabIndex = 621
        Me.Lab313.Text = "印出時稅額"
        Me.Lab313.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC243
        '
        Me.ComboC243.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC243.FormattingEnabled = True
        Me.ComboC243.Location = New System.Drawing.Point(12, 36)
        Me.ComboC243.Name = "ComboC243"
        Me.ComboC243.Size = New System.Drawing.Size(155, 24)
        Me.ComboC243.TabIndex = 618
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(9, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(286, 24)
        Me.Label2.TabIndex = 619
        Me.Label2.Text = "抬頭,統編,地址,電話"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_3
        '
        Me.Panel_3.BackColor = System.Drawing.Color.Transparent
        Me.Panel_3.Controls.Add(Me.CK_SN)
        Me.Panel_3.Controls.Add(Me.ComboINV3)
        Me.Panel_3.Controls.Add(Me.Label20)
        Me.Panel_3.Controls.Add(Me.Label8)
        Me.Panel_3.Controls.Add(Me.ComboC73)
        Me.Panel_3.Controls.Add(Me.Button3)
        Me.Panel_3.Controls.Add(Me.lbl_B39)
        Me.Panel_3.Location = New System.Drawing.Point(469, 109)
        Me.Panel_3.Name = "Panel_3"
        Me.Panel_3.Size = New System.Drawing.Size(374, 199)
        Me.Panel_3.TabIndex = 625
        '
        'CK_SN
        '
        Me.CK_SN.AutoSize = True
        Me.CK_SN.BackColor = System.Drawing.Color.Transparent
        Me.CK_SN.Location = New System.Drawing.Point(6, 163)
        Me.CK_SN.Name = "CK_SN"
        Me.CK_SN.Size = New System.Drawing.Size(171, 20)
        Me.CK_SN.TabIndex = 983
        Me.CK_SN.Text = "無統一編號禁止開立"
        Me.CK_SN.UseVisualStyleBackColor = False
        Me.CK_SN.Visible = False
        '
        'ComboINV3
        '
        Me.ComboINV3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboINV3.FormattingEnabled = True
        Me.ComboINV3.Location = New System.Drawing.Point(6, 101)
        Me.ComboINV3.Name = "ComboINV3"
        Me.ComboINV3.Size = New System.Drawing.Size(266, 24)
        Me.ComboINV3.TabIndex = 448
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(3, 77)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(91, 23)
        Me.Label20.TabIndex = 447
        Me.Label20.Text = "三聯發票紙"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboC800
        '
        Me.ComboC800.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC800.FormattingEnabled = True
        Me.ComboC800.Location = New System.Drawing.Point(112, 79)
        Me.ComboC800.Name = "ComboC800"
        Me.ComboC800.Size = New System.Drawing.Size(149, 24)
        Me.ComboC800.TabIndex = 985
        '
        'LabelC800
        '
        Me.LabelC800.BackColor = System.Drawing.Color.Transparent
        Me.LabelC800.ForeColor = System.Drawing.Color.Black
        Me.LabelC800.Location = New System.Drawing.Point(2, 80)
        Me.LabelC800.Name = "LabelC800"
        Me.LabelC800.Size = New System.Drawing.Size(109, 23)
        Me.LabelC800.TabIndex = 984
        Me.LabelC800.Text = "商品名稱過長"
        Me.LabelC800.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_B
        '
        Me.Panel_B.BackColor = System.Drawing.Color.Transparent
        Me.Panel_B.Controls.Add(Me.Button1)
        Me.Panel_B.Controls.Add(Me.Label1)
        Me.Panel_B.Controls.Add(Me.ComboBox1)
        Me.Panel_B.Location = New System.Drawing.Point(469, 3)
        Me.Panel_B.Name = "Panel_B"
        Me.Panel_B.Size = New System.Drawing.Size(361, 100)
        Me.Panel_B.TabIndex = 626
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.Panel_INV)
        Me.Panel1.Location = New System.Drawing.Point(1, 324)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(378, 421)
        Me.Panel1.TabIndex = 627
        '
        'Panel_INV
        '
        Me.Panel_INV.Controls.Add(Me.ComboC400)
        Me.Panel_INV.Controls.Add(Me.Label14)
        Me.Panel_INV.Controls.Add(Me.ComboC399)
        Me.Panel_INV.Controls.Add(Me.Label13)
        Me.Panel_INV.Controls.Add(Me.Label12)
        Me.Panel_INV.Controls.Add(Me.ComboC324)
        Me.Panel_INV.Controls.Add(Me.CKC312)
        Me.Panel_INV.Controls.Add(Me.ComboPDFType)
        Me.Panel_INV.Controls.Add(Me.Label11)
        Me.Panel_INV.Controls.Add(Me.Label7)
        Me.Panel_INV.Controls.Add(Me.LinkLabel4)
        Me.Panel_INV.Controls.Add(Me.LinkLabel1)
        Me.Panel_INV.Controls.Add(Me.ComboC276)
        Me.Panel_INV.Controls.Add(Me.Label6)
        Me.Panel_INV.Controls.Add(Me.PictureBox1)
        Me.Panel_INV.Controls.Add(Me.CKC279)
        Me.Panel_INV.Controls.Add(Me.Button5)
        Me.Panel_INV.Controls.Add(Me.Label5)
        Me.Panel_INV.Controls.Add(Me.ComboC285)
        Me.Panel_INV.Controls.Add(Me.Button4)
        Me.Panel_INV.Controls.Add(Me.ComboC277)
        Me.Panel_INV.Controls.Add(Me.Label4)
        Me.Panel_INV.Controls.Add(Me.ComboC278)
        Me.Panel_INV.Controls.Add(Me.TxtC283)
        Me.Panel_INV.Controls.Add(Me.Label3)
        Me.Panel_INV.Controls.Add(Me.LinkLabel3)
        Me.Panel_INV.Controls.Add(Me.LabC278_277)
        Me.Panel_INV.Location = New System.Drawing.Point(6, 5)
        Me.Panel_INV.Name = "Panel_INV"
        Me.Panel_INV.Size = New System.Drawing.Size(365, 413)
        Me.Panel_INV.TabIndex = 980
        '
        'ComboC400
        '
        Me.ComboC400.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC400.FormattingEnabled = True
        Me.ComboC400.Location = New System.Drawing.Point(104, 371)
        Me.ComboC400.Name = "ComboC400"
        Me.ComboC400.Size = New System.Drawing.Size(138, 24)
        Me.ComboC400.TabIndex = 991
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(3, 373)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(101, 19)
        Me.Label14.TabIndex = 990
        Me.Label14.Text = "Mail寄送格式"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC399
        '
        Me.ComboC399.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC399.FormattingEnabled = True
        Me.ComboC399.Location = New System.Drawing.Point(104, 341)
        Me.ComboC399.Name = "ComboC399"
        Me.ComboC399.Size = New System.Drawing.Size(138, 24)
        Me.ComboC399.TabIndex = 989
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(9, 343)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(95, 19)
        Me.Label13.TabIndex = 988
        Me.Label13.Text = "折讓單格式"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(103, 292)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(186, 19)
        Me.Label12.TabIndex = 987
        Me.Label12.Text = "啟動A4、A5模式"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC324
        '
        Me.ComboC324.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC324.FormattingEnabled = True
        Me.ComboC324.Location = New System.Drawing.Point(105, 311)
        Me.ComboC324.Name = "ComboC324"
        Me.ComboC324.Size = New System.Drawing.Size(138, 24)
        Me.ComboC324.TabIndex = 986
        Me.ComboC324.Visible = False
        '
        'CKC312
        '
        Me.CKC312.AutoSize = True
        Me.CKC312.BackColor = System.Drawing.Color.Transparent
        Me.CKC312.Checked = True
        Me.CKC312.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKC312.Location = New System.Drawing.Point(249, 253)
        Me.CKC312.Name = "CKC312"
        Me.CKC312.Size = New System.Drawing.Size(107, 20)
        Me.CKC312.TabIndex = 985
        Me.CKC312.Text = "印公司資訊"
        Me.CKC312.UseVisualStyleBackColor = False
        '
        'ComboPDFType
        '
        Me.ComboPDFType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPDFType.FormattingEnabled = True
        Me.ComboPDFType.Location = New System.Drawing.Point(252, 59)
        Me.ComboPDFType.Name = "ComboPDFType"
        Me.ComboPDFType.Size = New System.Drawing.Size(101, 24)
        Me.ComboPDFType.TabIndex = 984
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(9, 58)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(237, 24)
        Me.Label11.TabIndex = 983
        Me.Label11.Text = "您安裝的 Adobe Acrobat Reader DC"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(199, 24)
        Me.Label7.TabIndex = 982
        Me.Label7.Text = "請依序進行設定 1. ~ 4."
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel4.Location = New System.Drawing.Point(7, 28)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(125, 27)
        Me.LinkLabel4.TabIndex = 981
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "1. 開啟測試發票"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(138, 28)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(151, 27)
        Me.LinkLabel1.TabIndex = 979
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "2.設定測試發票"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC276
        '
        Me.ComboC276.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC276.FormattingEnabled = True
        Me.ComboC276.Location = New System.Drawing.Point(105, 267)
        Me.ComboC276.Name = "ComboC276"
        Me.ComboC276.Size = New System.Drawing.Size(138, 24)
        Me.ComboC276.TabIndex = 606
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(102, 244)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(108, 24)
        Me.Label6.TabIndex = 605
        Me.Label6.Text = "發票列印模式"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(6, 219)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(89, 62)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 604
        Me.PictureBox1.TabStop = False
        '
        'CKC279
        '
        Me.CKC279.AutoSize = True
        Me.CKC279.BackColor = System.Drawing.Color.Transparent
        Me.CKC279.Checked = True
        Me.CKC279.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKC279.Location = New System.Drawing.Point(249, 231)
        Me.CKC279.Name = "CKC279"
        Me.CKC279.Size = New System.Drawing.Size(91, 20)
        Me.CKC279.TabIndex = 443
        Me.CKC279.Text = "列印明細"
        Me.CKC279.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(170, 163)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(70, 28)
        Me.Button5.TabIndex = 444
        Me.Button5.Text = "確認"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 197)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(85, 24)
        Me.Label5.TabIndex = 448
        Me.Label5.Text = "LOGO 圖"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC285
        '
        Me.ComboC285.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC285.FormattingEnabled = True
        Me.ComboC285.Location = New System.Drawing.Point(10, 111)
        Me.ComboC285.Name = "ComboC285"
        Me.ComboC285.Size = New System.Drawing.Size(260, 24)
        Me.ComboC285.TabIndex = 434
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(276, 106)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(77, 30)
        Me.Button4.TabIndex = 442
        Me.Button4.Text = "測印"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ComboC277
        '
        Me.ComboC277.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC277.FormattingEnabled = True
        Me.ComboC277.Location = New System.Drawing.Point(105, 220)
        Me.ComboC277.Name = "ComboC277"
        Me.ComboC277.Size = New System.Drawing.Size(138, 24)
        Me.ComboC277.TabIndex = 447
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(8, 139)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(345, 24)
        Me.Label4.TabIndex = 438
        Me.Label4.Text = "4.輸入通過申請的統一編號，按【確認】"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC278
        '
        Me.ComboC278.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC278.FormattingEnabled = True
        Me.ComboC278.Location = New System.Drawing.Point(105, 220)
        Me.ComboC278.Name = "ComboC278"
        Me.ComboC278.Size = New System.Drawing.Size(137, 24)
        Me.ComboC278.TabIndex = 445
        '
        'TxtC283
        '
        Me.TxtC283.Location = New System.Drawing.Point(9, 167)
        Me.TxtC283.Name = "TxtC283"
        Me.TxtC283.Size = New System.Drawing.Size(156, 22)
        Me.TxtC283.TabIndex = 440
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(7, 84)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(263, 24)
        Me.Label3.TabIndex = 437
        Me.Label3.Text = "3.選感熱式出單機，測印出正確結果"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(7, 281)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(92, 27)
        Me.LinkLabel3.TabIndex = 980
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "LOGO大小"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC278_277
        '
        Me.LabC278_277.BackColor = System.Drawing.Color.Transparent
        Me.LabC278_277.ForeColor = System.Drawing.Color.Black
        Me.LabC278_277.Location = New System.Drawing.Point(100, 197)
        Me.LabC278_277.Name = "LabC278_277"
        Me.LabC278_277.Size = New System.Drawing.Size(158, 24)
        Me.LabC278_277.TabIndex = 446
        Me.LabC278_277.Text = "發票開立給客戶模式"
        Me.LabC278_277.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel9
        '
        Me.LinkLabel9.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel9.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel9.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel9.Location = New System.Drawing.Point(162, 29)
        Me.LinkLabel9.Name = "LinkLabel9"
        Me.LinkLabel9.Size = New System.Drawing.Size(113, 22)
        Me.LinkLabel9.TabIndex = 978
        Me.LinkLabel9.TabStop = True
        Me.LinkLabel9.Text = "申請電子發票"
        Me.LinkLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel_光貿
        '
        Me.Panel_光貿.BackColor = System.Drawing.Color.Transparent
        Me.Panel_光貿.Controls.Add(Me.ComboC423)
        Me.Panel_光貿.Controls.Add(Me.Label24)
        Me.Panel_光貿.Controls.Add(Me.Button6)
        Me.Panel_光貿.Controls.Add(Me.CKC279S)
        Me.Panel_光貿.Controls.Add(Me.ComboC278S)
        Me.Panel_光貿.Controls.Add(Me.ComboC277S)
        Me.Panel_光貿.Controls.Add(Me.LabC278_277S)
        Me.Panel_光貿.Controls.Add(Me.ComboC421)
        Me.Panel_光貿.Controls.Add(Me.Label23)
        Me.Panel_光貿.Controls.Add(Me.ComboC420)
        Me.Panel_光貿.Controls.Add(Me.Label22)
        Me.Panel_光貿.Controls.Add(Me.ComboC418)
        Me.Panel_光貿.Controls.Add(Me.Label21)
        Me.Panel_光貿.Controls.Add(Me.ComboC417)
        Me.Panel_光貿.Controls.Add(Me.Label19)
        Me.Panel_光貿.Controls.Add(Me.ComboC416)
        Me.Panel_光貿.Controls.Add(Me.Label18)
        Me.Panel_光貿.Controls.Add(Me.TxtC395)
        Me.Panel_光貿.Controls.Add(Me.Label17)
        Me.Panel_光貿.Controls.Add(Me.TxtC394)
        Me.Panel_光貿.Controls.Add(Me.Label16)
        Me.Panel_光貿.Controls.Add(Me.TxtC393)
        Me.Panel_光貿.Controls.Add(Me.Label15)
        Me.Panel_光貿.Location = New System.Drawing.Point(469, 319)
        Me.Panel_光貿.Name = "Panel_光貿"
        Me.Panel_光貿.Size = New System.Drawing.Size(365, 413)
        Me.Panel_光貿.TabIndex = 986
        '
        'ComboC423
        '
        Me.ComboC423.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC423.FormattingEnabled = True
        Me.ComboC423.Location = New System.Drawing.Point(190, 332)
        Me.ComboC423.Name = "ComboC423"
        Me.ComboC423.Size = New System.Drawing.Size(156, 24)
        Me.ComboC423.TabIndex = 644
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(8, 307)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(338, 24)
        Me.Label24.TabIndex = 643
        Me.Label24.Text = "蝦皮API訂單開立使用會員載具開立"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(36, 372)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(77, 30)
        Me.Button6.TabIndex = 642
        Me.Button6.Text = "測印感熱"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'CKC279S
        '
        Me.CKC279S.AutoSize = True
        Me.CKC279S.BackColor = System.Drawing.Color.Transparent
        Me.CKC279S.Checked = True
        Me.CKC279S.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CKC279S.Location = New System.Drawing.Point(193, 117)
        Me.CKC279S.Name = "CKC279S"
        Me.CKC279S.Size = New System.Drawing.Size(91, 20)
        Me.CKC279S.TabIndex = 641
        Me.CKC279S.Text = "列印明細"
        Me.CKC279S.UseVisualStyleBackColor = False
        '
        'ComboC278S
        '
        Me.ComboC278S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC278S.FormattingEnabled = True
        Me.ComboC278S.Location = New System.Drawing.Point(190, 231)
        Me.ComboC278S.Name = "ComboC278S"
        Me.ComboC278S.Size = New System.Drawing.Size(156, 24)
        Me.ComboC278S.TabIndex = 640
        '
        'ComboC277S
        '
        Me.ComboC277S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC277S.FormattingEnabled = True
        Me.ComboC277S.Location = New System.Drawing.Point(190, 231)
        Me.ComboC277S.Name = "ComboC277S"
        Me.ComboC277S.Size = New System.Drawing.Size(156, 24)
        Me.ComboC277S.TabIndex = 639
        '
        'LabC278_277S
        '
        Me.LabC278_277S.BackColor = System.Drawing.Color.Transparent
        Me.LabC278_277S.ForeColor = System.Drawing.Color.Black
        Me.LabC278_277S.Location = New System.Drawing.Point(5, 228)
        Me.LabC278_277S.Name = "LabC278_277S"
        Me.LabC278_277S.Size = New System.Drawing.Size(179, 24)
        Me.LabC278_277S.TabIndex = 638
        Me.LabC278_277S.Text = "預設發票開立模式"
        Me.LabC278_277S.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC421
        '
        Me.ComboC421.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC421.FormattingEnabled = True
        Me.ComboC421.Location = New System.Drawing.Point(190, 281)
        Me.ComboC421.Name = "ComboC421"
        Me.ComboC421.Size = New System.Drawing.Size(156, 24)
        Me.ComboC421.TabIndex = 637
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 255)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(338, 24)
        Me.Label23.TabIndex = 636
        Me.Label23.Text = "Mail格式(有統編)(沒統編.開立通知光貿寄送)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC420
        '
        Me.ComboC420.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC420.FormattingEnabled = True
        Me.ComboC420.Location = New System.Drawing.Point(190, 200)
        Me.ComboC420.Name = "ComboC420"
        Me.ComboC420.Size = New System.Drawing.Size(156, 24)
        Me.ComboC420.TabIndex = 635
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(5, 200)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(179, 24)
        Me.Label22.TabIndex = 634
        Me.Label22.Text = "折讓單格式"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC418
        '
        Me.ComboC418.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC418.FormattingEnabled = True
        Me.ComboC418.Location = New System.Drawing.Point(190, 170)
        Me.ComboC418.Name = "ComboC418"
        Me.ComboC418.Size = New System.Drawing.Size(156, 24)
        Me.ComboC418.TabIndex = 633
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(5, 170)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(179, 24)
        Me.Label21.TabIndex = 632
        Me.Label21.Text = "開立有統編發票"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC417
        '
        Me.ComboC417.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC417.FormattingEnabled = True
        Me.ComboC417.Location = New System.Drawing.Point(190, 140)
        Me.ComboC417.Name = "ComboC417"
        Me.ComboC417.Size = New System.Drawing.Size(156, 24)
        Me.ComboC417.TabIndex = 631
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(28, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(156, 24)
        Me.Label19.TabIndex = 630
        Me.Label19.Text = "開立無統編發票"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC416
        '
        Me.ComboC416.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC416.FormattingEnabled = True
        Me.ComboC416.Location = New System.Drawing.Point(190, 88)
        Me.ComboC416.Name = "ComboC416"
        Me.ComboC416.Size = New System.Drawing.Size(156, 24)
        Me.ComboC416.TabIndex = 629
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(65, 88)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(119, 24)
        Me.Label18.TabIndex = 628
        Me.Label18.Text = "感熱紙機型"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC395
        '
        Me.TxtC395.Location = New System.Drawing.Point(190, 62)
        Me.TxtC395.Name = "TxtC395"
        Me.TxtC395.Size = New System.Drawing.Size(156, 22)
        Me.TxtC395.TabIndex = 627
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(65, 62)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(119, 24)
        Me.Label17.TabIndex = 626
        Me.Label17.Text = "熱感出單機IP"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC394
        '
        Me.TxtC394.Location = New System.Drawing.Point(190, 36)
        Me.TxtC394.Name = "TxtC394"
        Me.TxtC394.Size = New System.Drawing.Size(156, 22)
        Me.TxtC394.TabIndex = 624
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(105, 36)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 24)
        Me.Label16.TabIndex = 623
        Me.Label16.Text = "App Key"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC393
        '
        Me.TxtC393.Location = New System.Drawing.Point(190, 10)
        Me.TxtC393.Name = "TxtC393"
        Me.TxtC393.Size = New System.Drawing.Size(156, 22)
        Me.TxtC393.TabIndex = 622
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(105, 10)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 24)
        Me.Label15.TabIndex = 621
        Me.Label15.Text = "統編"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDSInvoiceSet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(884, 957)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ComboC800)
        Me.Controls.Add(Me.LabelC800)
        Me.Controls.Add(Me.LinkLabel9)
        Me.Controls.Add(Me.Panel_B)
        Me.Controls.Add(Me.Panel_3)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.ComboC761)
        Me.Controls.Add(Me.lblC761)
        Me.Controls.Add(Me.ComboC111)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Panel_2)
        Me.Controls.Add(Me.Panel_光貿)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDSInvoiceSet"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "發票機設定"
        Me.Panel_2.ResumeLayout(False)
        Me.Panel_3.ResumeLayout(False)
        Me.Panel_3.PerformLayout()
        Me.Panel_B.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel_INV.ResumeLayout(False)
        Me.Panel_INV.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_光貿.ResumeLayout(False)
        Me.Panel_光貿.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
