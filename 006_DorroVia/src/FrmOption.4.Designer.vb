Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為設計工具所需的程序
    'Windows Form 設計工具必須使用此程序。
    '請勿使用程式碼編輯器修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(201, 40)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(118, 21)
        Me.Label69.TabIndex = 419
        Me.Label69.Text = "銷售明細摘要"
        Me.Label69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC145
        '
        Me.ComboC145.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC145.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC145.FormattingEnabled = True
        Me.ComboC145.Location = New System.Drawing.Point(314, 14)
        Me.ComboC145.Name = "ComboC145"
        Me.ComboC145.Size = New System.Drawing.Size(132, 24)
        Me.ComboC145.TabIndex = 419
        '
        'lblC145
        '
        Me.lblC145.BackColor = System.Drawing.Color.Transparent
        Me.lblC145.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC145.ForeColor = System.Drawing.Color.Black
        Me.lblC145.Location = New System.Drawing.Point(244, 16)
        Me.lblC145.Name = "lblC145"
        Me.lblC145.Size = New System.Drawing.Size(61, 21)
        Me.lblC145.TabIndex = 418
        Me.lblC145.Text = "啟動時"
        Me.lblC145.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC141
        '
        Me.ComboC141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC141.FormattingEnabled = True
        Me.ComboC141.Location = New System.Drawing.Point(297, 45)
        Me.ComboC141.Name = "ComboC141"
        Me.ComboC141.Size = New System.Drawing.Size(87, 24)
        Me.ComboC141.TabIndex = 414
        '
        'ComboC140
        '
        Me.ComboC140.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC140.FormattingEnabled = True
        Me.ComboC140.Location = New System.Drawing.Point(223, 117)
        Me.ComboC140.Name = "ComboC140"
        Me.ComboC140.Size = New System.Drawing.Size(87, 24)
        Me.ComboC140.TabIndex = 412
        '
        'LabelC140
        '
        Me.LabelC140.BackColor = System.Drawing.Color.Transparent
        Me.LabelC140.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC140.ForeColor = System.Drawing.Color.Black
        Me.LabelC140.Location = New System.Drawing.Point(131, 119)
        Me.LabelC140.Name = "LabelC140"
        Me.LabelC140.Size = New System.Drawing.Size(83, 21)
        Me.LabelC140.TabIndex = 413
        Me.LabelC140.Text = "儲值功能"
        Me.LabelC140.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC118
        '
        Me.ComboC118.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC118.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC118.FormattingEnabled = True
        Me.ComboC118.Location = New System.Drawing.Point(89, 15)
        Me.ComboC118.Name = "ComboC118"
        Me.ComboC118.Size = New System.Drawing.Size(87, 24)
        Me.ComboC118.TabIndex = 409
        '
        'Label58
        '
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label58.ForeColor = System.Drawing.Color.Black
        Me.Label58.Location = New System.Drawing.Point(3, 17)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(79, 21)
        Me.Label58.TabIndex = 408
        Me.Label58.Text = "POS介面"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC107
        '
        Me.ComboC107.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC107.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC107.FormattingEnabled = True
        Me.ComboC107.Location = New System.Drawing.Point(89, 108)
        Me.ComboC107.Name = "ComboC107"
        Me.ComboC107.Size = New System.Drawing.Size(87, 24)
        Me.ComboC107.TabIndex = 92
        '
        'ComboC108
        '
        Me.ComboC108.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC108.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC108.FormattingEnabled = True
        Me.ComboC108.Location = New System.Drawing.Point(314, 77)
        Me.ComboC108.Name = "ComboC108"
        Me.ComboC108.Size = New System.Drawing.Size(87, 24)
        Me.ComboC108.TabIndex = 404
        '
        'Label52
        '
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label52.ForeColor = System.Drawing.Color.Black
        Me.Label52.Location = New System.Drawing.Point(188, 80)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(118, 21)
        Me.Label52.TabIndex = 405
        Me.Label52.Text = "物流貨運"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label53
        '
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.ForeColor = System.Drawing.Color.Black
        Me.Label53.Location = New System.Drawing.Point(6, 108)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(76, 21)
        Me.Label53.TabIndex = 393
        Me.Label53.Text = "報價單"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC22
        '
        Me.ComboC22.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC22.FormattingEnabled = True
        Me.ComboC22.Location = New System.Drawing.Point(100, 46)
        Me.ComboC22.Name = "ComboC22"
        Me.ComboC22.Size = New System.Drawing.Size(87, 24)
        Me.ComboC22.TabIndex = 402
        '
        'LabelC22
        '
        Me.LabelC22.BackColor = System.Drawing.Color.Transparent
        Me.LabelC22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC22.ForeColor = System.Drawing.Color.Black
        Me.LabelC22.Location = New System.Drawing.Point(8, 48)
        Me.LabelC22.Name = "LabelC22"
        Me.LabelC22.Size = New System.Drawing.Size(85, 21)
        Me.LabelC22.TabIndex = 403
        Me.LabelC22.Text = "使用預收"
        Me.LabelC22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC26
        '
        Me.ComboC26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC26.FormattingEnabled = True
        Me.ComboC26.Location = New System.Drawing.Point(89, 76)
        Me.ComboC26.Name = "ComboC26"
        Me.ComboC26.Size = New System.Drawing.Size(87, 24)
        Me.ComboC26.TabIndex = 92
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(6, 78)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 21)
        Me.Label20.TabIndex = 393
        Me.Label20.Text = "訂單"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC700
        '
        Me.ComboC700.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC700.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC700.FormattingEnabled = True
        Me.ComboC700.Location = New System.Drawing.Point(143, 44)
        Me.ComboC700.Name = "ComboC700"
        Me.ComboC700.Size = New System.Drawing.Size(154, 24)
        Me.ComboC700.TabIndex = 416
        '
        'lblC700
        '
        Me.lblC700.BackColor = System.Drawing.Color.Transparent
        Me.lblC700.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC700.ForeColor = System.Drawing.Color.Black
        Me.lblC700.Location = New System.Drawing.Point(42, 45)
        Me.lblC700.Name = "lblC700"
        Me.lblC700.Size = New System.Drawing.Size(93, 21)
        Me.lblC700.TabIndex = 417
        Me.lblC700.Text = "服務次數"
        Me.lblC700.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC123
        '
        Me.ComboC123.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC123.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC123.FormattingEnabled = True
        Me.ComboC123.Location = New System.Drawing.Point(124, 21)
        Me.ComboC123.Name = "ComboC123"
        Me.ComboC123.Size = New System.Drawing.Size(87, 24)
        Me.ComboC123.TabIndex = 410
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(6, 25)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(112, 21)
        Me.Label61.TabIndex = 411
        Me.Label61.Text = "預帶打單人員"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC110
        '
        Me.ComboC110.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC110.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC110.FormattingEnabled = True
        Me.ComboC110.Location = New System.Drawing.Point(381, 12)
        Me.ComboC110.Name = "ComboC110"
        Me.ComboC110.Size = New System.Drawing.Size(94, 24)
        Me.ComboC110.TabIndex = 406
        '
        'lblC110
        '
        Me.lblC110.BackColor = System.Drawing.Color.Transparent
        Me.lblC110.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC110.ForeColor = System.Drawing.Color.Black
        Me.lblC110.Location = New System.Drawing.Point(265, 14)
        Me.lblC110.Name = "lblC110"
        Me.lblC110.Size = New System.Drawing.Size(115, 21)
        Me.lblC110.TabIndex = 407
        Me.lblC110.Text = "是否販售服務"
        Me.lblC110.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanPos
        '
        Me.PanPos.Controls.Add(Me.LinkC121)
        Me.PanPos.Controls.Add(Me.ComboC121)
        Me.PanPos.Controls.Add(Me.Label44)
        Me.PanPos.Controls.Add(Me.ComboC120)
        Me.PanPos.Controls.Add(Me.Label60)
        Me.PanPos.Controls.Add(Me.ComboC119)
        Me.PanPos.Controls.Add(Me.Label59)
        Me.PanPos.Location = New System.Drawing.Point(785, 423)
        Me.PanPos.Name = "PanPos"
        Me.PanPos.Size = New System.Drawing.Size(472, 69)
        Me.PanPos.TabIndex = 410
        Me.PanPos.Visible = False
        '
        'LinkC121
        '
        Me.LinkC121.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkC121.BackColor = System.Drawing.Color.Transparent
        Me.LinkC121.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkC121.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkC121.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkC121.Location = New System.Drawing.Point(202, 38)
        Me.LinkC121.Name = "LinkC121"
        Me.LinkC121.Size = New System.Drawing.Size(72, 16)
        Me.LinkC121.TabIndex = 615
        Me.LinkC121.TabStop = True
        Me.LinkC121.Text = "位置設定"
        '
        'ComboC121
        '
        Me.ComboC121.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC121.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC121.FormattingEnabled = True
        Me.ComboC121.Location = New System.Drawing.Point(109, 33)
        Me.ComboC121.Name = "ComboC121"
        Me.ComboC121.Size = New System.Drawing.Size(87, 24)
        Me.ComboC121.TabIndex = 412
        '
        'Label44
        '
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label44.ForeColor = System.Drawing.Color.Black
        Me.Label44.Location = New System.Drawing.Point(3, 36)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(105, 21)
        Me.Label44.TabIndex = 411
        Me.Label44.Text = "銷費位置管控"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC120
        '
        Me.ComboC120.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC120.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC120.FormattingEnabled = True
        Me.ComboC120.Location = New System.Drawing.Point(299, 4)
        Me.ComboC120.Name = "ComboC120"
        Me.ComboC120.Size = New System.Drawing.Size(87, 24)
        Me.ComboC120.TabIndex = 413
        '
        'Label60
        '
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label60.ForeColor = System.Drawing.Color.Black
        Me.Label60.Location = New System.Drawing.Point(199, 6)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(104, 18)
        Me.Label60.TabIndex = 412
        Me.Label60.Text = "結帳列印發票"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC119
        '
        Me.ComboC119.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC119.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC119.FormattingEnabled = True
        Me.ComboC119.Location = New System.Drawing.Point(109, 3)
        Me.ComboC119.Name = "ComboC119"
        Me.ComboC119.Size = New System.Drawing.Size(87, 24)
        Me.ComboC119.TabIndex = 411
        '
        'Label59
        '
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label59.ForeColor = System.Drawing.Color.Black
        Me.Label59.Location = New System.Drawing.Point(9, 5)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(104, 18)
        Me.Label59.TabIndex = 410
        Me.Label59.Text = "結帳列印銷售單"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelINV
        '
        Me.LinkLabelINV.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelINV.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelINV.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelINV.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelINV.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelINV.Location = New System.Drawing.Point(212, 16)
        Me.LinkLabelINV.Name = "LinkLabelINV"
        Me.LinkLabelINV.Size = New System.Drawing.Size(84, 20)
        Me.LinkLabelINV.TabIndex = 614
        Me.LinkLabelINV.TabStop = True
        Me.LinkLabelINV.Text = "發票設定"
        '
        'Label43
        '
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(202, 680)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(74, 16)
        Me.Label43.TabIndex = 398
        Me.Label43.Text = "銷售貨款"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label43.Visible = False
        '
        'ComboC29
        '
        Me.ComboC29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC29.FormattingEnabled = True
        Me.ComboC29.Location = New System.Drawing.Point(319, 693)
        Me.ComboC29.Name = "ComboC29"
        Me.ComboC29.Size = New System.Drawing.Size(87, 24)
        Me.ComboC29.TabIndex = 400
        Me.ComboC29.Visible = False
        '
        'Label45
        '
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label45.ForeColor = System.Drawing.Color.Black
        Me.Label45.Location = New System.Drawing.Point(501, 696)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(72, 16)
        Me.Label45.TabIndex = 401
        Me.Label45.Text = "配對折扣"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 281)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(80, 21)
        Me.LinkLabel1.TabIndex = 407
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "安裝目錄"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel3
        '
        Me.LinkLabel3.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(96, 281)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(87, 21)
        Me.LinkLabel3.TabIndex = 601
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "系統公告"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelLAST
        '
        Me.LabelLAST.AutoSize = True
        Me.LabelLAST.BackColor = System.Drawing.Color.Transparent
        Me.LabelLAST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLAST.ForeColor = System.Drawing.Color.Black
        Me.LabelLAST.Location = New System.Drawing.Point(526, 12)
        Me.LabelLAST.Name = "LabelLAST"
        Me.LabelLAST.Size = New System.Drawing.Size(46, 16)
        Me.LabelLAST.TabIndex = 602
        Me.LabelLAST.Text = "NOOK"
        Me.LabelLAST.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelLAST.Visible = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel4.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel4.Location = New System.Drawing.Point(177, 628)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(60, 21)
        Me.LinkLabel4.TabIndex = 603
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "呼叫TV"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel4.Visible = False
        '
        'txtC23
        '
        Me.txtC23.Location = New System.Drawing.Point(753, 681)
        Me.txtC23.Name = "txtC23"
        Me.txtC23.Size = New System.Drawing.Size(100, 22)
        Me.txtC23.TabIndex = 605
        Me.txtC23.Visible = False
        '
        'txtC54
        '
        Me.txtC54.Location = New System.Drawing.Point(851, 568)
        Me.txtC54.Name = "txtC54"
        Me.txtC54.Size = New System.Drawing.Size(100, 22)
        Me.txtC54.TabIndex = 607
        Me.txtC54.Visible = False
        '
        'txtC67
        '
        Me.txtC67.Location = New System.Drawing.Point(956, 566)
        Me.txtC67.Name = "txtC67"
        Me.txtC67.Size = New System.Drawing.Size(100, 22)
        Me.txtC67.TabIndex = 608
        Me.txtC67.Visible = False
        '
        'TabControl3
        '
        Me.TabControl3.Controls.Add(Me.TabPage12)
        Me.TabControl3.Controls.Add(Me.TabPage13)
        Me.TabControl3.Controls.Add(Me.TabPage14)
        Me.TabControl3.Controls.Add(Me.TabPage15)
        Me.TabControl3.Controls.Add(Me.TabPage2)
        Me.TabControl3.Location = New System.Drawing.Point(6, 6)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(708, 465)
        Me.TabControl3.TabIndex = 415
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.Transparent
        Me.TabPage12.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage12.Controls.Add(Me.Panel1_1)
        Me.TabPage12.Location = New System.Drawing.Point(4, 25)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(700, 436)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "基本資料"
        '
        'Panel1_1
        '
        Me.Panel1_1.Controls.Add(Me.LabC280_3)
        Me.Panel1_1.Controls.Add(Me.txtC282)
        Me.Panel1_1.Controls.Add(Me.LabC280_2)
        Me.Panel1_1.Controls.Add(Me.ComboC280)
        Me.Panel1_1.Controls.Add(Me.LabC280_1)
        Me.Panel1_1.Controls.Add(Me.TxtZip)
        Me.Panel1_1.Controls.Add(Me.TxtAdd)
        Me.Panel1_1.Controls.Add(Me.Label15)
        Me.Panel1_1.Controls.Add(Me.GroupBox1)
        Me.Panel1_1.Controls.Add(Me.Label64)
        Me.Panel1_1.Controls.Add(Me.txtC37)
        Me.Panel1_1.Controls.Add(Me.Label63)
        Me.Panel1_1.Controls.Add(Me.txtC27)
        Me.Panel1_1.Controls.Add(Me.txtC716)
        Me.Panel1_1.Controls.Add(Me.Label41)
        Me.Panel1_1.Controls.Add(Me.Label62)
        Me.Panel1_1.Controls.Add(Me.Label17)
        Me.Panel1_1.Controls.Add(Me.txtC61)
        Me.Panel1_1.Controls.Add(Me.Label5)
        Me.Panel1_1.Controls.Add(Me.Label35)
        Me.Panel1_1.Controls.Add(Me.Label4)
        Me.Panel1_1.Controls.Add(Me.TxtC03)
        Me.Panel1_1.Controls.Add(Me.TxtC05)
        Me.Panel1_1.Controls.Add(Me.Label27)
        Me.Panel1_1.Controls.Add(Me.TxtC04)
        Me.Panel1_1.Controls.Add(Me.TxtC01)
        Me.Panel1_1.Controls.Add(Me.TxtC02)
        Me.Panel1_1.Controls.Add(Me.Label3)
        Me.Panel1_1.Controls.Add(Me.TxtA01)
        Me.Panel1_1.Controls.Add(Me.Label1)
        Me.Panel1_1.Controls.Add(Me.txtC72)
        Me.Panel1_1.Controls.Add(Me.Label2)
        Me.Panel1_1.Location = New System.Drawing.Point(6, 6)
        Me.Panel1_1.Name = "Panel1_1"
        Me.Panel1_1.Size = New System.Drawing.Size(691, 424)
        Me.Panel1_1.TabIndex = 0
        '
        'LabC280_3
        '
        Me.LabC280_3.BackColor = System.Drawing.Color.Transparent
        Me.LabC280_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC280_3.ForeColor = System.Drawing.Color.Black
        Me.LabC280_3.Location = New System.Drawing.Point(403, 320)
        Me.LabC280_3.Name = "LabC280_3"
        Me.LabC280_3.Size = New System.Drawing.Size(275, 29)
        Me.LabC280_3.TabIndex = 626
        Me.LabC280_3.Text = "以前的所有交易單據不能修改(含當日)"
        Me.LabC280_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC282
        '
        Me.txtC282.ForeColor = System.Drawing.Color.Black
        Me.txtC282.Location = New System.Drawing.Point(276, 323)
        Me.txtC282.Name = "txtC282"
        Me.txtC282.Size = New System.Drawing.Size(121, 22)
        Me.txtC282.TabIndex = 625
        '
        'LabC280_2
        '
        Me.LabC280_2.BackColor = System.Drawing.Color.Transparent
        Me.LabC280_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC280_2.ForeColor = System.Drawing.Color.Black
        Me.LabC280_2.Location = New System.Drawing.Point(229, 320)
        Me.LabC280_2.Name = "LabC280_2"
        Me.LabC280_2.Size = New System.Drawing.Size(41, 29)
        Me.LabC280_2.TabIndex = 624
        Me.LabC280_2.Text = "在"
        Me.LabC280_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC280
        '
        Me.ComboC280.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC280.FormattingEnabled = True
        Me.ComboC280.Location = New System.Drawing.Point(136, 323)
        Me.ComboC280.Name = "ComboC280"
        Me.ComboC280.Size = New System.Drawing.Size(87, 24)
        Me.ComboC280.TabIndex = 622
        '
        'LabC280_1
        '
        Me.LabC280_1.BackColor = System.Drawing.Color.Transparent
        Me.LabC280_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC280_1.ForeColor = System.Drawing.Color.Black
        Me.LabC280_1.Location = New System.Drawing.Point(12, 320)
        Me.LabC280_1.Name = "LabC280_1"
        Me.LabC280_1.Size = New System.Drawing.Size(116, 29)
        Me.LabC280_1.TabIndex = 623
        Me.LabC280_1.Text = "系統關帳日期"
        Me.LabC280_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtZip
        '
        Me.TxtZip.Location = New System.Drawing.Point(137, 293)
        Me.TxtZip.Name = "TxtZip"
        Me.TxtZip.Size = New System.Drawing.Size(52, 22)
        Me.TxtZip.TabIndex = 619
        '
        'TxtAdd
        '
        Me.TxtAdd.Location = New System.Drawing.Point(193, 293)
        Me.TxtAdd.Name = "TxtAdd"
        Me.TxtAdd.Size = New System.Drawing.Size(394, 22)
        Me.TxtAdd.TabIndex = 620
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(9, 293)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(122, 22)
        Me.Label15.TabIndex = 621
        Me.Label15.Text = "發票登記地址"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label63
        '
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label63.ForeColor = System.Drawing.Color.Black
        Me.Label63.Location = New System.Drawing.Point(327, 232)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(160, 22)
        Me.Label63.TabIndex = 615
        Me.Label63.Text = "( 接收系統重要簡訊 )"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.Transparent
        Me.TabPage13.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage13.Controls.Add(Me.Panel1_2)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(700, 436)
        Me.TabPage13.TabIndex = 1
        Me.TabPage13.Text = "資料編碼"
        '
        'Panel1_2
        '
        Me.Panel1_2.Controls.Add(Me.LinkLabC950)
        Me.Panel1_2.Controls.Add(Me.LabC950)
        Me.Panel1_2.Controls.Add(Me.ComboC950)
        Me.Panel1_2.Controls.Add(Me.ComboC714)
        Me.Panel1_2.Controls.Add(Me.ComboC36)
        Me.Panel1_2.Controls.Add(Me.Label28)
        Me.Panel1_2.Controls.Add(Me.Label11)
        Me.Panel1_2.Controls.Add(Me.ComboC15)
        Me.Panel1_2.Controls.Add(Me.ComboC18)
        Me.Panel1_2.Controls.Add(Me.ComboC17)
        Me.Panel1_2.Controls.Add(Me.Label14)
        Me.Panel1_2.Controls.Add(Me.Label12)
        Me.Panel1_2.Controls.Add(Me.Label13)
        Me.Panel1_2.Controls.Add(Me.ComboC16)
        Me.Panel1_2.Controls.Add(Me.ComboC11)
        Me.Panel1_2.Controls.Add(Me.LabC11)
        Me.Panel1_2.Controls.Add(Me.LinkLabC11)
        Me.Panel1_2.Location = New System.Drawing.Point(6, 6)
        Me.Panel1_2.Name = "Panel1_2"
        Me.Panel1_2.Size = New System.Drawing.Size(688, 316)
        Me.Panel1_2.TabIndex = 0
        '
        'LinkLabC950
        '
        Me.LinkLabC950.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabC950.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC950.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabC950.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabC950.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabC950.Location = New System.Drawing.Point(270, 83)
        Me.LinkLabC950.Name = "LinkLabC950"
        Me.LinkLabC950.Size = New System.Drawing.Size(53, 21)
        Me.LinkLabC950.TabIndex = 920
        Me.LinkLabC950.TabStop = True
        Me.LinkLabC950.Text = "說明"
        '
        'LabC950
        '
        Me.LabC950.BackColor = System.Drawing.Color.Transparent
        Me.LabC950.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC950.ForeColor = System.Drawing.Color.Black
        Me.LabC950.Location = New System.Drawing.Point(-5, 81)
        Me.LabC950.Name = "LabC950"
        Me.LabC950.Size = New System.Drawing.Size(123, 21)
        Me.LabC950.TabIndex = 919
        Me.LabC950.Text = "銷售明細金額"
        Me.LabC950.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC950
        '
        Me.ComboC950.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC950.FormattingEnabled = True
        Me.ComboC950.Location = New System.Drawing.Point(126, 79)
        Me.ComboC950.Name = "ComboC950"
        Me.ComboC950.Size = New System.Drawing.Size(136, 24)
        Me.ComboC950.TabIndex = 918
        '
        'ComboC714
        '
        Me.ComboC714.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC714.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC714.FormattingEnabled = True
        Me.ComboC714.Location = New System.Drawing.Point(268, 47)
        Me.ComboC714.Name = "ComboC714"
        Me.ComboC714.Size = New System.Drawing.Size(187, 24)
        Me.ComboC714.TabIndex = 398
        '
        'LinkLabC11
        '
        Me.LinkLabC11.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC11.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC11.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC11.Location = New System.Drawing.Point(17, 48)
        Me.LinkLabC11.Name = "LinkLabC11"
        Me.LinkLabC11.Size = New System.Drawing.Size(105, 21)
        Me.LinkLabC11.TabIndex = 917
        Me.LinkLabC11.TabStop = True
        Me.LinkLabC11.Text = "數值小數位"
        Me.LinkLabC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabC11.Visible = False
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.Transparent
        Me.TabPage14.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage14.Controls.Add(Me.Panel1_3)
        Me.TabPage14.Location = New System.Drawing.Point(4, 25)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Size = New System.Drawing.Size(700, 436)
        Me.TabPage14.TabIndex = 2
        Me.TabPage14.Text = "功能使用"
        '
        'Panel1_3
        '
        Me.Panel1_3.Controls.Add(Me.ComboC836)
        Me.Panel1_3.Controls.Add(Me.Label69)
        Me.Panel1_3.Controls.Add(Me.ComboC156)
        Me.Panel1_3.Controls.Add(Me.LabC836)
        Me.Panel1_3.Controls.Add(Me.LabC764)
        Me.Panel1_3.Controls.Add(Me.ComboC764)
        Me.Panel1_3.Controls.Add(Me.ComboC162)
        Me.Panel1_3.Controls.Add(Me.Label42)
        Me.Panel1_3.Controls.Add(Me.ComboC09)
        Me.Panel1_3.Controls.Add(Me.panC162)
        Me.Panel1_3.Controls.Add(Me.Label7)
        Me.Panel1_3.Location = New System.Drawing.Point(6, 11)
        Me.Panel1_3.Name = "Panel1_3"
        Me.Panel1_3.Size = New System.Drawing.Size(688, 316)
        Me.Panel1_3.TabIndex = 1
        '
        'ComboC836
        '
        Me.ComboC836.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC836.FormattingEnabled = True
        Me.ComboC836.Location = New System.Drawing.Point(506, 10)
        Me.ComboC836.Name = "ComboC836"
        Me.ComboC836.Size = New System.Drawing.Size(87, 24)
        Me.ComboC836.TabIndex = 624
        '
        'LabC836
        '
        Me.LabC836.BackColor = System.Drawing.Color.Transparent
        Me.LabC836.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC836.ForeColor = System.Drawing.Color.Black
        Me.LabC836.Location = New System.Drawing.Point(425, 12)
        Me.LabC836.Name = "LabC836"
        Me.LabC836.Size = New System.Drawing.Size(77, 21)
        Me.LabC836.TabIndex = 625
        Me.LabC836.Text = "會計系統"
        Me.LabC836.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC764
        '
        Me.LabC764.BackColor = System.Drawing.Color.Transparent
        Me.LabC764.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC764.ForeColor = System.Drawing.Color.Black
        Me.LabC764.Location = New System.Drawing.Point(243, 12)
        Me.LabC764.Name = "LabC764"
        Me.LabC764.Size = New System.Drawing.Size(76, 21)
        Me.LabC764.TabIndex = 623
        Me.LabC764.Text = "出勤打卡"
        Me.LabC764.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC764
        '
        Me.ComboC764.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC764.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC764.FormattingEnabled = True
        Me.ComboC764.Location = New System.Drawing.Point(328, 10)
        Me.ComboC764.Name = "ComboC764"
        Me.ComboC764.Size = New System.Drawing.Size(87, 24)
        Me.ComboC764.TabIndex = 622
        '
        'ComboC162
        '
        Me.ComboC162.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC162.FormattingEnabled = True
        Me.ComboC162.Location = New System.Drawing.Point(102, 41)
        Me.ComboC162.Name = "ComboC162"
        Me.ComboC162.Size = New System.Drawing.Size(87, 24)
        Me.ComboC162.TabIndex = 409
        '
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(6, 41)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(88, 21)
        Me.Label42.TabIndex = 410
        Me.Label42.Text = "使用預約"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.Transparent
        Me.TabPage15.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage15.Controls.Add(Me.Panel1_4)
        Me.TabPage15.Location = New System.Drawing.Point(4, 25)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Size = New System.Drawing.Size(700, 436)
        Me.TabPage15.TabIndex = 3
        Me.TabPage15.Text = "操作習慣"
        '
        'Panel1_4
        '
        Me.Panel1_4.Controls.Add(Me.ComboBIG)
        Me.Panel1_4.Controls.Add(Me.Label106)
        Me.Panel1_4.Controls.Add(Me.GroupBox3)
        Me.Panel1_4.Controls.Add(Me.ComboC767)
        Me.Panel1_4.Controls.Add(Me.lblC767)
        Me.Panel1_4.Controls.Add(Me.ComboC203)
        Me.Panel1_4.Controls.Add(Me.ComboC104)
        Me.Panel1_4.Controls.Add(Me.lblC203)
        Me.Panel1_4.Controls.Add(Me.Label50)
        Me.Panel1_4.Location = New System.Drawing.Point(6, 11)
        Me.Panel1_4.Name = "Panel1_4"
        Me.Panel1_4.Size = New System.Drawing.Size(688, 316)
        Me.Panel1_4.TabIndex = 2
        '
        'ComboBIG
        '
        Me.ComboBIG.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBIG.FormattingEnabled = True
        Me.ComboBIG.Location = New System.Drawing.Point(298, 8)
        Me.ComboBIG.Name = "ComboBIG"
        Me.ComboBIG.Size = New System.Drawing.Size(90, 24)
        Me.ComboBIG.TabIndex = 650
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(206, 10)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(85, 21)
        Me.Label106.TabIndex = 649
        Me.Label106.Text = "字體大小"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label104)
        Me.GroupBox3.Controls.Add(Me.ComboC779Type)
        Me.GroupBox3.Controls.Add(Me.LabC779)
        Me.GroupBox3.Controls.Add(Me.ComboC783)
        Me.GroupBox3.Controls.Add(Me.ComboC779)
        Me.GroupBox3.Controls.Add(Me.Label102)
        Me.GroupBox3.Controls.Add(Me.LabC780)
        Me.GroupBox3.Controls.Add(Me.ComboC782)
        Me.GroupBox3.Controls.Add(Me.ComboC780)
        Me.GroupBox3.Controls.Add(Me.LabC782)
        Me.GroupBox3.Controls.Add(Me.LabC781)
        Me.GroupBox3.Controls.Add(Me.ComboC781)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 113)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(660, 101)
        Me.GroupBox3.TabIndex = 648
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "主畫面提醒"
        '
        'Label104
        '
        Me.Label104.BackColor = System.Drawing.Color.Transparent
        Me.Label104.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.ForeColor = System.Drawing.Color.Black
        Me.Label104.Location = New System.Drawing.Point(6, 60)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(108, 21)
        Me.Label104.TabIndex = 430
        Me.Label104.Text = "訂單提醒內容"
        Me.Label104.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC779Type
        '
        Me.ComboC779Type.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC779Type.FormattingEnabled = True
        Me.ComboC779Type.Location = New System.Drawing.Point(117, 58)
        Me.ComboC779Type.Name = "ComboC779Type"
        Me.ComboC779Type.Size = New System.Drawing.Size(155, 24)
        Me.ComboC779Type.TabIndex = 431
        '
        'LabC779
        '
        Me.LabC779.BackColor = System.Drawing.Color.Transparent
        Me.LabC779.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC779.ForeColor = System.Drawing.Color.Black
        Me.LabC779.Location = New System.Drawing.Point(60, 28)
        Me.LabC779.Name = "LabC779"
        Me.LabC779.Size = New System.Drawing.Size(54, 21)
        Me.LabC779.TabIndex = 419
        Me.LabC779.Text = "訂單"
        Me.LabC779.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC783
        '
        Me.ComboC783.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC783.FormattingEnabled = True
        Me.ComboC783.Location = New System.Drawing.Point(561, 24)
        Me.ComboC783.Name = "ComboC783"
        Me.ComboC783.Size = New System.Drawing.Size(89, 24)
        Me.ComboC783.TabIndex = 428
        '
        'ComboC779
        '
        Me.ComboC779.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC779.FormattingEnabled = True
        Me.ComboC779.Location = New System.Drawing.Point(117, 25)
        Me.ComboC779.Name = "ComboC779"
        Me.ComboC779.Size = New System.Drawing.Size(89, 24)
        Me.ComboC779.TabIndex = 429
        '
        'Label102
        '
        Me.Label102.BackColor = System.Drawing.Color.Transparent
        Me.Label102.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label102.ForeColor = System.Drawing.Color.Black
        Me.Label102.Location = New System.Drawing.Point(476, 25)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(79, 21)
        Me.Label102.TabIndex = 427
        Me.Label102.Text = "應收應付"
        Me.Label102.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC780
        '
        Me.LabC780.BackColor = System.Drawing.Color.Transparent
        Me.LabC780.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC780.ForeColor = System.Drawing.Color.Black
        Me.LabC780.Location = New System.Drawing.Point(307, 28)
        Me.LabC780.Name = "LabC780"
        Me.LabC780.Size = New System.Drawing.Size(69, 21)
        Me.LabC780.TabIndex = 421
        Me.LabC780.Text = "報價單"
        Me.LabC780.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC782
        '
        Me.ComboC782.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC782.FormattingEnabled = True
        Me.ComboC782.Location = New System.Drawing.Point(561, 54)
        Me.ComboC782.Name = "ComboC782"
        Me.ComboC782.Size = New System.Drawing.Size(89, 24)
        Me.ComboC782.TabIndex = 426
        '
        'ComboC780
        '
        Me.ComboC780.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC780.FormattingEnabled = True
        Me.ComboC780.Location = New System.Drawing.Point(381, 25)
        Me.ComboC780.Name = "ComboC780"
        Me.ComboC780.Size = New System.Drawing.Size(89, 24)
        Me.ComboC780.TabIndex = 422
        '
        'LabC782
        '
        Me.LabC782.BackColor = System.Drawing.Color.Transparent
        Me.LabC782.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC782.ForeColor = System.Drawing.Color.Black
        Me.LabC782.Location = New System.Drawing.Point(476, 57)
        Me.LabC782.Name = "LabC782"
        Me.LabC782.Size = New System.Drawing.Size(79, 21)
        Me.LabC782.TabIndex = 425
        Me.LabC782.Text = "採購建議單"
        Me.LabC782.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC781
        '
        Me.LabC781.BackColor = System.Drawing.Color.Transparent
        Me.LabC781.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC781.ForeColor = System.Drawing.Color.Black
        Me.LabC781.Location = New System.Drawing.Point(288, 58)
        Me.LabC781.Name = "LabC781"
        Me.LabC781.Size = New System.Drawing.Size(89, 21)
        Me.LabC781.TabIndex = 423
        Me.LabC781.Text = "國外報價單"
        Me.LabC781.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC781
        '
        Me.ComboC781.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC781.FormattingEnabled = True
        Me.ComboC781.Location = New System.Drawing.Point(381, 55)
        Me.ComboC781.Name = "ComboC781"
        Me.ComboC781.Size = New System.Drawing.Size(89, 24)
        Me.ComboC781.TabIndex = 424
        '
        'ComboC767
        '
        Me.ComboC767.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC767.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC767.FormattingEnabled = True
        Me.ComboC767.Location = New System.Drawing.Point(254, 282)
        Me.ComboC767.Name = "ComboC767"
        Me.ComboC767.Size = New System.Drawing.Size(106, 24)
        Me.ComboC767.TabIndex = 417
        '
        'lblC767
        '
        Me.lblC767.BackColor = System.Drawing.Color.Transparent
        Me.lblC767.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC767.ForeColor = System.Drawing.Color.Black
        Me.lblC767.Location = New System.Drawing.Point(-16, 285)
        Me.lblC767.Name = "lblC767"
        Me.lblC767.Size = New System.Drawing.Size(269, 21)
        Me.lblC767.TabIndex = 418
        Me.lblC767.Text = "系統關閉時，是否讓企業帳號登出"
        Me.lblC767.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC203
        '
        Me.ComboC203.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC203.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC203.FormattingEnabled = True
        Me.ComboC203.Location = New System.Drawing.Point(259, 42)
        Me.ComboC203.Name = "ComboC203"
        Me.ComboC203.Size = New System.Drawing.Size(130, 24)
        Me.ComboC203.TabIndex = 415
        '
        'lblC203
        '
        Me.lblC203.BackColor = System.Drawing.Color.Transparent
        Me.lblC203.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC203.ForeColor = System.Drawing.Color.Black
        Me.lblC203.Location = New System.Drawing.Point(5, 45)
        Me.lblC203.Name = "lblC203"
        Me.lblC203.Size = New System.Drawing.Size(254, 21)
        Me.lblC203.TabIndex = 416
        Me.lblC203.Text = "打單時，用條碼掃描輸入同一商品"
        Me.lblC203.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage2.Controls.Add(Me.Panel1_5)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(700, 436)
        Me.TabPage2.TabIndex = 4
        Me.TabPage2.Text = "系統相關"
        '
        'Panel1_5
        '
        Me.Panel1_5.Controls.Add(Me.ComboC153)
        Me.Panel1_5.Controls.Add(Me.Label153)
        Me.Panel1_5.Controls.Add(Me.LinkLabelACC)
        Me.Panel1_5.Controls.Add(Me.panEZ)
        Me.Panel1_5.Controls.Add(Me.LinkLabel_new)
        Me.Panel1_5.Controls.Add(Me.LinkReset)
        Me.Panel1_5.Controls.Add(Me.LinkLabel3)
        Me.Panel1_5.Controls.Add(Me.LinkLabel1)
        Me.Panel1_5.Controls.Add(Me.LinkLabelpic)
        Me.Panel1_5.Controls.Add(Me.LinkLabelpicall)
        Me.Panel1_5.Controls.Add(Me.Labelpic_show)
        Me.Panel1_5.Location = New System.Drawing.Point(6, 11)
        Me.Panel1_5.Name = "Panel1_5"
        Me.Panel1_5.Size = New System.Drawing.Size(688, 402)
        Me.Panel1_5.TabIndex = 3
        '
        'ComboC153
        '
        Me.ComboC153.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC153.FormattingEnabled = True
        Me.ComboC153.Location = New System.Drawing.Point(580, 9)
        Me.ComboC153.Name = "ComboC153"
        Me.ComboC153.Size = New System.Drawing.Size(90, 24)
        Me.ComboC153.TabIndex = 652
        '
        'Label153
        '
        Me.Label153.BackColor = System.Drawing.Color.Transparent
        Me.Label153.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label153.ForeColor = System.Drawing.Color.Black
        Me.Label153.Location = New System.Drawing.Point(488, 11)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(85, 21)
        Me.Label153.TabIndex = 651
        Me.Label153.Text = "系統語系"
        Me.Label153.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelACC
        '
        Me.LinkLabelACC.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelACC.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelACC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelACC.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelACC.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelACC.Location = New System.Drawing.Point(13, 9)
        Me.LinkLabelACC.Name = "LinkLabelACC"
        Me.LinkLabelACC.Size = New System.Drawing.Size(256, 21)
        Me.LinkLabelACC.TabIndex = 621
        Me.LinkLabelACC.TabStop = True
        Me.LinkLabelACC.Text = "設定登入帳號密碼、及權限"
        Me.LinkLabelACC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panEZ
        '
        Me.panEZ.BackColor = System.Drawing.Color.Gray
        Me.panEZ.BackgroundImage = My.Resources.Resources.bg1
        Me.panEZ.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panEZ.Controls.Add(Me.Label83)
        Me.panEZ.Controls.Add(Me.btnX)
        Me.panEZ.Controls.Add(Me.Labelmsg)
        Me.panEZ.Controls.Add(Me.btnRun)
        Me.panEZ.Controls.Add(Me.txtPathName)
        Me.panEZ.Controls.Add(Me.lblPath)
        Me.panEZ.Controls.Add(Me.ckPath)
        Me.panEZ.Controls.Add(Me.btnSet)
        Me.panEZ.Controls.Add(Me.txtPath)
        Me.panEZ.Controls.Add(Me.Label76)
        Me.panEZ.Location = New System.Drawing.Point(99, 94)
        Me.panEZ.Name = "panEZ"
        Me.panEZ.Size = New System.Drawing.Size(544, 182)
        Me.panEZ.TabIndex = 614
        Me.panEZ.Visible = False
        '
        'Label83
        '
        Me.Label83.BackColor = System.Drawing.Color.Transparent
        Me.Label83.ForeColor = System.Drawing.Color.DarkRed
        Me.Label83.Location = New System.Drawing.Point(101, 19)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(316, 20)
        Me.Label83.TabIndex = 253
        Me.Label83.Text = "(請勿與其他EzTooL目錄相同)"
        Me.Label83.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnX
        '
        Me.btnX.BackColor = System.Drawing.Color.Transparent
        Me.btnX.ForeColor = System.Drawing.Color.Black
        Me.btnX.Location = New System.Drawing.Point(505, 3)
        Me.btnX.Name = "btnX"
        Me.btnX.Size = New System.Drawing.Size(36, 23)
        Me.btnX.TabIndex = 251
        Me.btnX.Text = "X"
        Me.btnX.UseVisualStyleBackColor = False
        '
        'Labelmsg
        '
        Me.Labelmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labelmsg.ForeColor = System.Drawing.Color.Black
        Me.Labelmsg.Location = New System.Drawing.Point(49, 134)
        Me.Labelmsg.Name = "Labelmsg"
        Me.Labelmsg.Size = New System.Drawing.Size(141, 20)
        Me.Labelmsg.TabIndex = 252
        Me.Labelmsg.Text = "執行中，請稍後..."
        '
        'btnRun
        '
        Me.btnRun.BackColor = System.Drawing.Color.Transparent
        Me.btnRun.ForeColor = System.Drawing.Color.Black
        Me.btnRun.Location = New System.Drawing.Point(441, 146)
        Me.btnRun.Name = "btnRun"
        Me.btnRun.Size = New System.Drawing.Size(100, 33)
        Me.btnRun.TabIndex = 250
        Me.btnRun.Text = "確定執行"
        Me.btnRun.UseVisualStyleBackColor = False
        '
        'txtPathName
        '
        Me.txtPathName.Location = New System.Drawing.Point(256, 80)
        Me.txtPathName.Name = "txtPathName"
        Me.txtPathName.Size = New System.Drawing.Size(161, 22)
        Me.txtPathName.TabIndex = 249
        '
        'lblPath
        '
        Me.lblPath.BackColor = System.Drawing.Color.Transparent
        Me.lblPath.ForeColor = System.Drawing.Color.Black
        Me.lblPath.Location = New System.Drawing.Point(175, 83)
        Me.lblPath.Name = "lblPath"
        Me.lblPath.Size = New System.Drawing.Size(75, 20)
        Me.lblPath.TabIndex = 248
        Me.lblPath.Text = "捷徑名稱"
        '
        'ckPath
        '
        Me.ckPath.BackColor = System.Drawing.Color.Transparent
        Me.ckPath.Checked = True
        Me.ckPath.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckPath.ForeColor = System.Drawing.Color.Black
        Me.ckPath.Location = New System.Drawing.Point(59, 82)
        Me.ckPath.Name = "ckPath"
        Me.ckPath.Size = New System.Drawing.Size(94, 21)
        Me.ckPath.TabIndex = 247
        Me.ckPath.Text = "建立捷徑"
        Me.ckPath.UseVisualStyleBackColor = False
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.Transparent
        Me.btnSet.ForeColor = System.Drawing.Color.Black
        Me.btnSet.Location = New System.Drawing.Point(423, 42)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(75, 28)
        Me.btnSet.TabIndex = 246
        Me.btnSet.Text = "瀏覽"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'txtPath
        '
        Me.txtPath.Enabled = False
        Me.txtPath.Location = New System.Drawing.Point(101, 45)
        Me.txtPath.Name = "txtPath"
        Me.txtPath.ReadOnly = True
        Me.txtPath.Size = New System.Drawing.Size(316, 22)
        Me.txtPath.TabIndex = 245
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.Transparent
        Me.Label76.ForeColor = System.Drawing.Color.Black
        Me.Label76.Location = New System.Drawing.Point(7, 48)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(88, 20)
        Me.Label76.TabIndex = 2
        Me.Label76.Text = "設置新目錄"
        '
        'LinkLabel_new
        '
        Me.LinkLabel_new.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel_new.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_new.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel_new.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel_new.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel_new.Location = New System.Drawing.Point(13, 86)
        Me.LinkLabel_new.Name = "LinkLabel_new"
        Me.LinkLabel_new.Size = New System.Drawing.Size(256, 21)
        Me.LinkLabel_new.TabIndex = 613
        Me.LinkLabel_new.TabStop = True
        Me.LinkLabel_new.Text = "安裝多套EzTooL於本部電腦"
        Me.LinkLabel_new.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkReset
        '
        Me.LinkReset.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkReset.BackColor = System.Drawing.Color.Transparent
        Me.LinkReset.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkReset.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkReset.LinkColor = System.Drawing.Color.Navy
        Me.LinkReset.Location = New System.Drawing.Point(13, 47)
        Me.LinkReset.Name = "LinkReset"
        Me.LinkReset.Size = New System.Drawing.Size(87, 21)
        Me.LinkReset.TabIndex = 612
        Me.LinkReset.TabStop = True
        Me.LinkReset.Text = "重置系統"
        Me.LinkReset.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelpic
        '
        Me.LinkLabelpic.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelpic.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelpic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelpic.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelpic.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelpic.Location = New System.Drawing.Point(13, 128)
        Me.LinkLabelpic.Name = "LinkLabelpic"
        Me.LinkLabelpic.Size = New System.Drawing.Size(336, 21)
        Me.LinkLabelpic.TabIndex = 616
        Me.LinkLabelpic.TabStop = True
        Me.LinkLabelpic.Text = "將本機圖片同步至其他電腦(上傳)"
        Me.LinkLabelpic.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelpicall
        '
        Me.LinkLabelpicall.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabelpicall.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelpicall.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelpicall.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabelpicall.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelpicall.Location = New System.Drawing.Point(13, 171)
        Me.LinkLabelpicall.Name = "LinkLabelpicall"
        Me.LinkLabelpicall.Size = New System.Drawing.Size(353, 21)
        Me.LinkLabelpicall.TabIndex = 622
        Me.LinkLabelpicall.TabStop = True
        Me.LinkLabelpicall.Text = "將其他電腦圖片同步至本機(下載)"
        Me.LinkLabelpicall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelpic_show
        '
        Me.Labelpic_show.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Labelpic_show.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelpic_show.ForeColor = System.Drawing.Color.Black
        Me.Labelpic_show.Location = New System.Drawing.Point(13, 200)
    End Sub

End Class
