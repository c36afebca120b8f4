Partial Class prnARLIst
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LabC04 = New System.Windows.Forms.Label()
        Me.lblC04 = New System.Windows.Forms.Label()
        Me.txtC04 = New System.Windows.Forms.TextBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.ComType = New System.Windows.Forms.ComboBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.ckPrnPs = New System.Windows.Forms.CheckBox()
        Me.cKprn0 = New System.Windows.Forms.CheckBox()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.txtC02 = New System.Windows.Forms.TextBox()
        Me.rbC04 = New System.Windows.Forms.RadioButton()
        Me.rbC02 = New System.Windows.Forms.RadioButton()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdprn1_2 = New System.Windows.Forms.Button()
        Me.lblDayE2 = New System.Windows.Forms.Label()
        Me.lblDayE = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ckMemo = New System.Windows.Forms.CheckBox()
        Me.ckPrnSign = New System.Windows.Forms.CheckBox()
        Me.LabelC05 = New System.Windows.Forms.Label()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.LabTypeIn = New System.Windows.Forms.Label()
        Me.ComTypeIn = New System.Windows.Forms.ComboBox()
        Me.LabPrnType = New System.Windows.Forms.Label()
        Me.ComboPrnType = New System.Windows.Forms.ComboBox()
        Me.TxtC308 = New System.Windows.Forms.TextBox()
        Me.LabeC308 = New System.Windows.Forms.Label()
        Me.cmdprn3 = New System.Windows.Forms.Button()
        Me.LinkLabCoLs = New System.Windows.Forms.LinkLabel()
        Me.panB = New System.Windows.Forms.Panel()
        Me.CheckCol_應退已清 = New System.Windows.Forms.CheckBox()
        Me.CheckCol_應收未清 = New System.Windows.Forms.CheckBox()
        Me.CheckCol_應退 = New System.Windows.Forms.CheckBox()
        Me.CheckCol_折數 = New System.Windows.Forms.CheckBox()
        Me.CheckCol_單價 = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.ckpay = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.comboCustType = New System.Windows.Forms.ComboBox()
        Me.LabCustType = New System.Windows.Forms.Label()
        Me.ckpay2 = New System.Windows.Forms.CheckBox()
        Me.Ckpage = New System.Windows.Forms.CheckBox()
        Me.Panel_顧客請款單 = New System.Windows.Forms.Panel()
        Me.CheckCol_應退已清_2 = New System.Windows.Forms.CheckBox()
        Me.CheckCol_應收未清_2 = New System.Windows.Forms.CheckBox()
        Me.CheckCol_應退_2 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CheckCol_直印_2 = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.panB.SuspendLayout()
        Me.Panel_顧客請款單.SuspendLayout()
        Me.SuspendLayout()
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(40, 589)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(63, 24)
        Me.LinkLabel1.TabIndex = 354
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(229, 34)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(87, 22)
        Me.TxtDay2.TabIndex = 351
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(119, 34)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(87, 22)
        Me.TxtDay1.TabIndex = 349
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(26, 606)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(264, 32)
        Me.ProgressBar1.TabIndex = 347
        Me.ProgressBar1.Visible = False
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(117, 254)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(193, 22)
        Me.txtKW.TabIndex = 357
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(19, 254)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 355
        Me.Label1.Text = "關鍵字"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(117, 279)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(199, 23)
        Me.Label3.TabIndex = 356
        Me.Label3.Text = "(顧客名稱、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(117, 139)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(180, 24)
        Me.LabC04.TabIndex = 390
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC04
        '
        Me.lblC04.BackColor = System.Drawing.Color.Transparent
        Me.lblC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC04.ForeColor = System.Drawing.Color.Black
        Me.lblC04.Location = New System.Drawing.Point(25, 113)
        Me.lblC04.Name = "lblC04"
        Me.lblC04.Size = New System.Drawing.Size(80, 24)
        Me.lblC04.TabIndex = 388
        Me.lblC04.Text = "顧客代碼"
        Me.lblC04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC04
        '
        Me.txtC04.Location = New System.Drawing.Point(117, 114)
        Me.txtC04.Name = "txtC04"
        Me.txtC04.Size = New System.Drawing.Size(193, 22)
        Me.txtC04.TabIndex = 389
        '
        'lblType
        '
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.ForeColor = System.Drawing.Color.Black
        Me.lblType.Location = New System.Drawing.Point(19, 224)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(88, 24)
        Me.lblType.TabIndex = 391
        Me.lblType.Text = "收款方式"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComType
        '
        Me.ComType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComType.FormattingEnabled = True
        Me.ComType.Location = New System.Drawing.Point(117, 225)
        Me.ComType.Name = "ComType"
        Me.ComType.Size = New System.Drawing.Size(193, 24)
        Me.ComType.TabIndex = 392
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(21, 7)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(88, 24)
        Me.LabWarehouse.TabIndex = 427
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(119, 7)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(193, 24)
        Me.ComboWarehouse.TabIndex = 426
        '
        'ckPrnPs
        '
        Me.ckPrnPs.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnPs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnPs.Location = New System.Drawing.Point(117, 450)
        Me.ckPrnPs.Name = "ckPrnPs"
        Me.ckPrnPs.Size = New System.Drawing.Size(168, 22)
        Me.ckPrnPs.TabIndex = 428
        Me.ckPrnPs.Text = "列印交易備註"
        Me.ckPrnPs.UseVisualStyleBackColor = False
        '
        'cKprn0
        '
        Me.cKprn0.BackColor = System.Drawing.Color.Transparent
        Me.cKprn0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKprn0.Location = New System.Drawing.Point(117, 469)
        Me.cKprn0.Name = "cKprn0"
        Me.cKprn0.Size = New System.Drawing.Size(168, 22)
        Me.cKprn0.TabIndex = 429
        Me.cKprn0.Text = "列印應收金額為零"
        Me.cKprn0.UseVisualStyleBackColor = False
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(121, 139)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(193, 22)
        Me.LabC02.TabIndex = 432
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(25, 113)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(80, 24)
        Me.lblC02.TabIndex = 430
        Me.lblC02.Text = "廠商代號"
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC02
        '
        Me.txtC02.Location = New System.Drawing.Point(117, 114)
        Me.txtC02.Name = "txtC02"
        Me.txtC02.Size = New System.Drawing.Size(180, 22)
        Me.txtC02.TabIndex = 431
        '
        'rbC04
        '
        Me.rbC04.BackColor = System.Drawing.Color.Transparent
        Me.rbC04.Checked = True
        Me.rbC04.Location = New System.Drawing.Point(117, 85)
        Me.rbC04.Name = "rbC04"
        Me.rbC04.Size = New System.Drawing.Size(66, 28)
        Me.rbC04.TabIndex = 433
        Me.rbC04.TabStop = True
        Me.rbC04.Text = "顧客"
        Me.rbC04.UseVisualStyleBackColor = False
        '
        'rbC02
        '
        Me.rbC02.BackColor = System.Drawing.Color.Transparent
        Me.rbC02.Location = New System.Drawing.Point(199, 85)
        Me.rbC02.Name = "rbC02"
        Me.rbC02.Size = New System.Drawing.Size(66, 28)
        Me.rbC02.TabIndex = 434
        Me.rbC02.Text = "廠商"
        Me.rbC02.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(210, 606)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 436
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'cmdprn1_2
        '
        Me.cmdprn1_2.BackColor = System.Drawing.Color.Transparent
        Me.cmdprn1_2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.cmdprn1_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdprn1_2.FlatAppearance.BorderSize = 0
        Me.cmdprn1_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdprn1_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprn1_2.ForeColor = System.Drawing.Color.Black
        Me.cmdprn1_2.Location = New System.Drawing.Point(117, 606)
        Me.cmdprn1_2.Name = "cmdprn1_2"
        Me.cmdprn1_2.Size = New System.Drawing.Size(87, 32)
        Me.cmdprn1_2.TabIndex = 435
        Me.cmdprn1_2.Text = "列印"
        Me.cmdprn1_2.UseVisualStyleBackColor = False
        '
        'lblDayE2
        '
        Me.lblDayE2.BackColor = System.Drawing.Color.Transparent
        Me.lblDayE2.ForeColor = System.Drawing.Color.Black
        Me.lblDayE2.Location = New System.Drawing.Point(209, 33)
        Me.lblDayE2.Name = "lblDayE2"
        Me.lblDayE2.Size = New System.Drawing.Size(19, 24)
        Me.lblDayE2.TabIndex = 437
        Me.lblDayE2.Text = "~"
        Me.lblDayE2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblDayE
        '
        Me.lblDayE.BackColor = System.Drawing.Color.Transparent
        Me.lblDayE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayE.ForeColor = System.Drawing.Color.Black
        Me.lblDayE.Location = New System.Drawing.Point(25, 34)
        Me.lblDayE.Name = "lblDayE"
        Me.lblDayE.Size = New System.Drawing.Size(88, 24)
        Me.lblDayE.TabIndex = 350
        Me.lblDayE.Text = "日期起迄"
        Me.lblDayE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(119, 59)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(197, 22)
        Me.CheckBox1.TabIndex = 438
        Me.CheckBox1.Text = "只列出超過收款期限"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'ckMemo
        '
        Me.ckMemo.BackColor = System.Drawing.Color.Transparent
        Me.ckMemo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMemo.Location = New System.Drawing.Point(117, 430)
        Me.ckMemo.Name = "ckMemo"
        Me.ckMemo.Size = New System.Drawing.Size(168, 22)
        Me.ckMemo.TabIndex = 439
        Me.ckMemo.Text = "列印購買摘要"
        Me.ckMemo.UseVisualStyleBackColor = False
        '
        'ckPrnSign
        '
        Me.ckPrnSign.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnSign.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnSign.Location = New System.Drawing.Point(117, 488)
        Me.ckPrnSign.Name = "ckPrnSign"
        Me.ckPrnSign.Size = New System.Drawing.Size(111, 22)
        Me.ckPrnSign.TabIndex = 440
        Me.ckPrnSign.Text = "列印簽收欄"
        Me.ckPrnSign.UseVisualStyleBackColor = False
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(29, 196)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(80, 22)
        Me.LabelC05.TabIndex = 463
        Me.LabelC05.Text = "打單人員"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(117, 195)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, 24)
        Me.ComboC05.TabIndex = 461
        '
        'LabTypeIn
        '
        Me.LabTypeIn.BackColor = System.Drawing.Color.Transparent
        Me.LabTypeIn.ForeColor = System.Drawing.Color.Black
        Me.LabTypeIn.Location = New System.Drawing.Point(23, 308)
        Me.LabTypeIn.Name = "LabTypeIn"
        Me.LabTypeIn.Size = New System.Drawing.Size(88, 22)
        Me.LabTypeIn.TabIndex = 560
        Me.LabTypeIn.Text = "帳款類別"
        Me.LabTypeIn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComTypeIn
        '
        Me.ComTypeIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComTypeIn.FormattingEnabled = True
        Me.ComTypeIn.Location = New System.Drawing.Point(117, 308)
        Me.ComTypeIn.Name = "ComTypeIn"
        Me.ComTypeIn.Size = New System.Drawing.Size(193, 24)
        Me.ComTypeIn.TabIndex = 559
        '
        'LabPrnType
        '
        Me.LabPrnType.BackColor = System.Drawing.Color.Transparent
        Me.LabPrnType.ForeColor = System.Drawing.Color.Black
        Me.LabPrnType.Location = New System.Drawing.Point(24, 375)
        Me.LabPrnType.Name = "LabPrnType"
        Me.LabPrnType.Size = New System.Drawing.Size(88, 22)
        Me.LabPrnType.TabIndex = 562
        Me.LabPrnType.Text = "列印格式"
        Me.LabPrnType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboPrnType
        '
        Me.ComboPrnType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrnType.FormattingEnabled = True
        Me.ComboPrnType.Location = New System.Drawing.Point(117, 375)
        Me.ComboPrnType.Name = "ComboPrnType"
        Me.ComboPrnType.Size = New System.Drawing.Size(193, 24)
        Me.ComboPrnType.TabIndex = 561
        '
        'TxtC308
        '
        Me.TxtC308.ForeColor = System.Drawing.Color.Black
        Me.TxtC308.Location = New System.Drawing.Point(117, 554)
        Me.TxtC308.Multiline = True
        Me.TxtC308.Name = "TxtC308"
        Me.TxtC308.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC308.Size = New System.Drawing.Size(199, 46)
        Me.TxtC308.TabIndex = 563
        Me.TxtC308.Visible = False
        '
        'LabeC308
        '
        Me.LabeC308.BackColor = System.Drawing.Color.Transparent
        Me.LabeC308.ForeColor = System.Drawing.Color.Black
        Me.LabeC308.Location = New System.Drawing.Point(19, 568)
        Me.LabeC308.Name = "LabeC308"
        Me.LabeC308.Size = New System.Drawing.Size(88, 22)
        Me.LabeC308.TabIndex = 564
        Me.LabeC308.Text = "結尾說明文字"
        Me.LabeC308.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabeC308.Visible = False
        '
        'cmdprn3
        '
        Me.cmdprn3.BackColor = System.Drawing.Color.Transparent
        Me.cmdprn3.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.cmdprn3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdprn3.FlatAppearance.BorderSize = 0
        Me.cmdprn3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdprn3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprn3.ForeColor = System.Drawing.Color.Black
        Me.cmdprn3.Location = New System.Drawing.Point(28, 606)
        Me.cmdprn3.Name = "cmdprn3"
        Me.cmdprn3.Size = New System.Drawing.Size(87, 32)
        Me.cmdprn3.TabIndex = 565
        Me.cmdprn3.Text = "列印"
        Me.cmdprn3.UseVisualStyleBackColor = False
        '
        'LinkLabCoLs
        '
        Me.LinkLabCoLs.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabCoLs.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabCoLs.Location = New System.Drawing.Point(22, 476)
        Me.LinkLabCoLs.Name = "LinkLabCoLs"
        Me.LinkLabCoLs.Size = New System.Drawing.Size(83, 25)
        Me.LinkLabCoLs.TabIndex = 566
        Me.LinkLabCoLs.TabStop = True
        Me.LinkLabCoLs.Text = "欄位選擇"
        Me.LinkLabCoLs.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panB
        '
        Me.panB.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panB.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panB.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panB.Controls.Add(Me.CheckCol_應退已清)
        Me.panB.Controls.Add(Me.CheckCol_應收未清)
        Me.panB.Controls.Add(Me.CheckCol_應退)
        Me.panB.Controls.Add(Me.CheckCol_折數)
        Me.panB.Controls.Add(Me.CheckCol_單價)
        Me.panB.Controls.Add(Me.Label9)
        Me.panB.Controls.Add(Me.btnBC)
        Me.panB.Location = New System.Drawing.Point(348, 351)
        Me.panB.Name = "panB"
        Me.panB.Size = New System.Drawing.Size(211, 180)
        Me.panB.TabIndex = 567
        Me.panB.Visible = False
        '
        'CheckCol_應退已清
        '
        Me.CheckCol_應退已清.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_應退已清.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_應退已清.Location = New System.Drawing.Point(12, 125)
        Me.CheckCol_應退已清.Name = "CheckCol_應退已清"
        Me.CheckCol_應退已清.Size = New System.Drawing.Size(126, 22)
        Me.CheckCol_應退已清.TabIndex = 444
        Me.CheckCol_應退已清.Text = "應退已結清"
        Me.CheckCol_應退已清.UseVisualStyleBackColor = False
        '
        'CheckCol_應收未清
        '
        Me.CheckCol_應收未清.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_應收未清.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_應收未清.Location = New System.Drawing.Point(12, 97)
        Me.CheckCol_應收未清.Name = "CheckCol_應收未清"
        Me.CheckCol_應收未清.Size = New System.Drawing.Size(126, 22)
        Me.CheckCol_應收未清.TabIndex = 443
        Me.CheckCol_應收未清.Text = "應收未結清"
        Me.CheckCol_應收未清.UseVisualStyleBackColor = False
        '
        'CheckCol_應退
        '
        Me.CheckCol_應退.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_應退.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_應退.Location = New System.Drawing.Point(12, 69)
        Me.CheckCol_應退.Name = "CheckCol_應退"
        Me.CheckCol_應退.Size = New System.Drawing.Size(97, 22)
        Me.CheckCol_應退.TabIndex = 442
        Me.CheckCol_應退.Text = "應退帳款"
        Me.CheckCol_應退.UseVisualStyleBackColor = False
        '
        'CheckCol_折數
        '
        Me.CheckCol_折數.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_折數.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_折數.Location = New System.Drawing.Point(111, 41)
        Me.CheckCol_折數.Name = "CheckCol_折數"
        Me.CheckCol_折數.Size = New System.Drawing.Size(74, 22)
        Me.CheckCol_折數.TabIndex = 441
        Me.CheckCol_折數.Text = "折數"
        Me.CheckCol_折數.UseVisualStyleBackColor = False
        '
        'CheckCol_單價
        '
        Me.CheckCol_單價.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_單價.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_單價.Location = New System.Drawing.Point(12, 41)
        Me.CheckCol_單價.Name = "CheckCol_單價"
        Me.CheckCol_單價.Size = New System.Drawing.Size(74, 22)
        Me.CheckCol_單價.TabIndex = 440
        Me.CheckCol_單價.Text = "單價"
        Me.CheckCol_單價.UseVisualStyleBackColor = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 4)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(156, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "勾選不顯示報表欄位"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnBC.Location = New System.Drawing.Point(177, -1)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(31, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(8, 404)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(99, 25)
        Me.lkSort.TabIndex = 630
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序方式A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(117, 404)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(193, 24)
        Me.ComboSort.TabIndex = 629
        '
        'ckpay
        '
        Me.ckpay.BackColor = System.Drawing.Color.Transparent
        Me.ckpay.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckpay.Location = New System.Drawing.Point(117, 508)
        Me.ckpay.Name = "ckpay"
        Me.ckpay.Size = New System.Drawing.Size(100, 22)
        Me.ckpay.TabIndex = 631
        Me.ckpay.Text = "列印稅額"
        Me.ckpay.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(8, 111)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(99, 25)
        Me.LinkLabel2.TabIndex = 634
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "顧客代碼"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'comboCustType
        '
        Me.comboCustType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.comboCustType.FormattingEnabled = True
        Me.comboCustType.Location = New System.Drawing.Point(117, 167)
        Me.comboCustType.Name = "comboCustType"
        Me.comboCustType.Size = New System.Drawing.Size(193, 24)
        Me.comboCustType.TabIndex = 636
        '
        'LabCustType
        '
        Me.LabCustType.BackColor = System.Drawing.Color.Transparent
        Me.LabCustType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabCustType.ForeColor = System.Drawing.Color.Black
        Me.LabCustType.Location = New System.Drawing.Point(19, 166)
        Me.LabCustType.Name = "LabCustType"
        Me.LabCustType.Size = New System.Drawing.Size(88, 24)
        Me.LabCustType.TabIndex = 635
        Me.LabCustType.Text = "顧客身分"
        Me.LabCustType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ckpay2
        '
        Me.ckpay2.BackColor = System.Drawing.Color.Transparent
        Me.ckpay2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckpay2.Location = New System.Drawing.Point(232, 509)
        Me.ckpay2.Name = "ckpay2"
        Me.ckpay2.Size = New System.Drawing.Size(100, 22)
        Me.ckpay2.TabIndex = 637
        Me.ckpay2.Text = "其他費用"
        Me.ckpay2.UseVisualStyleBackColor = False
        '
        'Ckpage
        '
        Me.Ckpage.BackColor = System.Drawing.Color.Transparent
        Me.Ckpage.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ckpage.Location = New System.Drawing.Point(117, 530)
        Me.Ckpage.Name = "Ckpage"
        Me.Ckpage.Size = New System.Drawing.Size(100, 22)
        Me.Ckpage.TabIndex = 638
        Me.Ckpage.Text = "列印分頁"
        Me.Ckpage.UseVisualStyleBackColor = False
        '
        'Panel_顧客請款單
        '
        Me.Panel_顧客請款單.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.Panel_顧客請款單.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel_顧客請款單.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_顧客請款單.Controls.Add(Me.CheckCol_應退已清_2)
        Me.Panel_顧客請款單.Controls.Add(Me.CheckCol_應收未清_2)
        Me.Panel_顧客請款單.Controls.Add(Me.CheckCol_應退_2)
        Me.Panel_顧客請款單.Controls.Add(Me.Label2)
        Me.Panel_顧客請款單.Controls.Add(Me.Button1)
        Me.Panel_顧客請款單.Location = New System.Drawing.Point(346, 152)
        Me.Panel_顧客請款單.Name = "Panel_顧客請款單"
        Me.Panel_顧客請款單.Size = New System.Drawing.Size(211, 180)
        Me.Panel_顧客請款單.TabIndex = 639
        Me.Panel_顧客請款單.Visible = False
        '
        'CheckCol_應退已清_2
        '
        Me.CheckCol_應退已清_2.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_應退已清_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_應退已清_2.Location = New System.Drawing.Point(12, 91)
        Me.CheckCol_應退已清_2.Name = "CheckCol_應退已清_2"
        Me.CheckCol_應退已清_2.Size = New System.Drawing.Size(126, 22)
        Me.CheckCol_應退已清_2.TabIndex = 444
        Me.CheckCol_應退已清_2.Text = "應退已結清"
        Me.CheckCol_應退已清_2.UseVisualStyleBackColor = False
        '
        'CheckCol_應收未清_2
        '
        Me.CheckCol_應收未清_2.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_應收未清_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_應收未清_2.Location = New System.Drawing.Point(12, 63)
        Me.CheckCol_應收未清_2.Name = "CheckCol_應收未清_2"
        Me.CheckCol_應收未清_2.Size = New System.Drawing.Size(126, 22)
        Me.CheckCol_應收未清_2.TabIndex = 443
        Me.CheckCol_應收未清_2.Text = "應收未結清"
        Me.CheckCol_應收未清_2.UseVisualStyleBackColor = False
        '
        'CheckCol_應退_2
        '
        Me.CheckCol_應退_2.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_應退_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_應退_2.Location = New System.Drawing.Point(12, 35)
        Me.CheckCol_應退_2.Name = "CheckCol_應退_2"
        Me.CheckCol_應退_2.Size = New System.Drawing.Size(97, 22)
        Me.CheckCol_應退_2.TabIndex = 442
        Me.CheckCol_應退_2.Text = "應退帳款"
        Me.CheckCol_應退_2.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(9, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(156, 24)
        Me.Label2.TabIndex = 355
        Me.Label2.Text = "勾選不顯示報表欄位"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(177, -1)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 36)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'CheckCol_直印_2
        '
        Me.CheckCol_直印_2.BackColor = System.Drawing.Color.Transparent
        Me.CheckCol_直印_2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckCol_直印_2.Location = New System.Drawing.Point(232, 488)
        Me.CheckCol_直印_2.Name = "CheckCol_直印_2"
        Me.CheckCol_直印_2.Size = New System.Drawing.Size(100, 22)
        Me.CheckCol_直印_2.TabIndex = 445
        Me.CheckCol_直印_2.Text = "直式列印"
        Me.CheckCol_直印_2.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(23, 340)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 22)
        Me.Label5.TabIndex = 642
        Me.Label5.Text = "立帳單據"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(117, 340)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(192, 24)
        Me.ComboType.TabIndex = 641
        '
        'prnARLIst
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(321, 644)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.panB)
        Me.Controls.Add(Me.Panel_顧客請款單)
        Me.Controls.Add(Me.CheckCol_直印_2)
        Me.Controls.Add(Me.Ckpage)
        Me.Controls.Add(Me.comboCustType)
        Me.Controls.Add(Me.LabCustType)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.cKprn0)
        Me.Controls.Add(Me.ckpay)
        Me.Controls.Add(Me.lkSort)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.LinkLabCoLs)
        Me.Controls.Add(Me.cmdprn3)
        Me.Controls.Add(Me.LabeC308)
        Me.Controls.Add(Me.TxtC308)
        Me.Controls.Add(Me.LabPrnType)
        Me.Controls.Add(Me.ComboPrnType)
        Me.Controls.Add(Me.LabTypeIn)
        Me.Controls.Add(Me.ComTypeIn)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.ckPrnSign)
        Me.Controls.Add(Me.ckMemo)
        Me.Controls.Add(Me.lblDayE2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdprn1_2)
        Me.Controls.Add(Me.rbC02)
        Me.Controls.Add(Me.rbC04)
        Me.Controls.Add(Me.ckPrnPs)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.ComType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblC04)
        Me.Controls.Add(Me.txtC04)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblDayE)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.txtC02)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.LabC04)
        Me.Controls.Add(Me.ckpay2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnARLIst"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "應收帳款表"
        Me.panB.ResumeLayout(False)
        Me.Panel_顧客請款單.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
