Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    '注意: 下列程序是 Windows Form 設計工具所需的
    '可以使用 Windows Form 設計工具修改這個程序。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        ComboC144.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC144.FormattingEnabled = True
        ComboC144.Location = New System.Drawing.Point(84, 79)
        ComboC144.Name = "ComboC144"
        ComboC144.Size = New System.Drawing.Size(150, 24)
        ComboC144.TabIndex = 621
        '
        'Label66
        '
        Label66.BackColor = System.Drawing.Color.Transparent
        Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label66.ForeColor = System.Drawing.Color.Black
        Label66.Location = New System.Drawing.Point(6, 82)
        Label66.Name = "Label66"
        Label66.Size = New System.Drawing.Size(73, 21)
        Label66.TabIndex = 622
        Label66.Text = "數據格式"
        Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Label47.BackColor = System.Drawing.Color.Transparent
        Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label47.ForeColor = System.Drawing.Color.Black
        Label47.Location = New System.Drawing.Point(463, 52)
        Label47.Name = "Label47"
        Label47.Size = New System.Drawing.Size(109, 21)
        Label47.TabIndex = 613
        Label47.Text = "顧客發票抬頭"
        Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC159
        '
        ComboC159.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC159.FormattingEnabled = True
        ComboC159.Location = New System.Drawing.Point(84, 109)
        ComboC159.Name = "ComboC159"
        ComboC159.Size = New System.Drawing.Size(108, 24)
        ComboC159.TabIndex = 625
        '
        'lblC159
        '
        lblC159.BackColor = System.Drawing.Color.Transparent
        lblC159.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblC159.ForeColor = System.Drawing.Color.Black
        lblC159.Location = New System.Drawing.Point(6, 110)
        lblC159.Name = "lblC159"
        lblC159.Size = New System.Drawing.Size(73, 21)
        lblC159.TabIndex = 626
        lblC159.Text = "物流商"
        lblC159.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        lblC159.Visible = False
        '
        'ComboC31
        '
        ComboC31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC31.FormattingEnabled = True
        ComboC31.Location = New System.Drawing.Point(334, 82)
        ComboC31.Name = "ComboC31"
        ComboC31.Size = New System.Drawing.Size(108, 24)
        ComboC31.TabIndex = 75
        '
        'Label21
        '
        Label21.BackColor = System.Drawing.Color.Transparent
        Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label21.ForeColor = System.Drawing.Color.Black
        Label21.Location = New System.Drawing.Point(245, 84)
        Label21.Name = "Label21"
        Label21.Size = New System.Drawing.Size(82, 21)
        Label21.TabIndex = 243
        Label21.Text = "交易備註"
        Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC59
        '
        ComboC59.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC59.FormattingEnabled = True
        ComboC59.Location = New System.Drawing.Point(284, 53)
        ComboC59.Name = "ComboC59"
        ComboC59.Size = New System.Drawing.Size(158, 24)
        ComboC59.TabIndex = 415
        '
        'Label48
        '
        Label48.BackColor = System.Drawing.Color.Transparent
        Label48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label48.ForeColor = System.Drawing.Color.Black
        Label48.Location = New System.Drawing.Point(169, 55)
        Label48.Name = "Label48"
        Label48.Size = New System.Drawing.Size(109, 21)
        Label48.TabIndex = 615
        Label48.Text = "顧客聯絡地址"
        Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC117
        '
        ComboC117.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC117.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC117.FormattingEnabled = True
        ComboC117.Location = New System.Drawing.Point(343, 672)
        ComboC117.Name = "ComboC117"
        ComboC117.Size = New System.Drawing.Size(150, 24)
        ComboC117.TabIndex = 619
        ComboC117.Visible = False
        '
        'Label57
        '
        Label57.BackColor = System.Drawing.Color.Transparent
        Label57.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label57.ForeColor = System.Drawing.Color.Black
        Label57.Location = New System.Drawing.Point(229, 674)
        Label57.Name = "Label57"
        Label57.Size = New System.Drawing.Size(109, 21)
        Label57.TabIndex = 620
        Label57.Text = "商品列印順序"
        Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label57.Visible = False
        '
        'panC162
        '
        panC162.BackColor = System.Drawing.Color.Transparent
        panC162.Controls.Add(TxtC32)
        panC162.Controls.Add(Label25)
        panC162.Controls.Add(Label22)
        panC162.Controls.Add(Label23)
        panC162.Controls.Add(TxtC33)
        panC162.Controls.Add(Label24)
        panC162.Controls.Add(Label26)
        panC162.Controls.Add(TxtC34)
        panC162.Controls.Add(TxtC35)
        panC162.Location = New System.Drawing.Point(0, 69)
        panC162.Name = "panC162"
        panC162.Size = New System.Drawing.Size(558, 41)
        panC162.TabIndex = 408
        '
        'TxtC32
        '
        TxtC32.Location = New System.Drawing.Point(324, 7)
        TxtC32.Name = "TxtC32"
        TxtC32.Size = New System.Drawing.Size(32, 22)
        TxtC32.TabIndex = 99
        '
        'Label25
        '
        Label25.BackColor = System.Drawing.Color.Transparent
        Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label25.ForeColor = System.Drawing.Color.Black
        Label25.Location = New System.Drawing.Point(22, 9)
        Label25.Name = "Label25"
        Label25.Size = New System.Drawing.Size(72, 19)
        Label25.TabIndex = 400
        Label25.Text = "預約時間"
        Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Label22.BackColor = System.Drawing.Color.Transparent
        Label22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label22.ForeColor = System.Drawing.Color.Black
        Label22.Location = New System.Drawing.Point(243, 9)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(72, 19)
        Label22.TabIndex = 395
        Label22.Text = "時間間隔"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Label23.BackColor = System.Drawing.Color.Transparent
        Label23.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label23.ForeColor = System.Drawing.Color.Black
        Label23.Location = New System.Drawing.Point(366, 9)
        Label23.Name = "Label23"
        Label23.Size = New System.Drawing.Size(88, 19)
        Label23.TabIndex = 397
        Label23.Text = "分鐘，預帶"
        Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC33
        '
        TxtC33.Location = New System.Drawing.Point(461, 7)
        TxtC33.Name = "TxtC33"
        TxtC33.Size = New System.Drawing.Size(32, 22)
        TxtC33.TabIndex = 100
        '
        'Label24
        '
        Label24.BackColor = System.Drawing.Color.Transparent
        Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label24.ForeColor = System.Drawing.Color.Black
        Label24.Location = New System.Drawing.Point(503, 9)
        Label24.Name = "Label24"
        Label24.Size = New System.Drawing.Size(24, 19)
        Label24.TabIndex = 399
        Label24.Text = "天"
        Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Label26.BackColor = System.Drawing.Color.Transparent
        Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label26.ForeColor = System.Drawing.Color.Black
        Label26.Location = New System.Drawing.Point(157, 9)
        Label26.Name = "Label26"
        Label26.Size = New System.Drawing.Size(16, 19)
        Label26.TabIndex = 402
        Label26.Text = "~"
        Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC34
        '
        TxtC34.Culture = New System.Globalization.CultureInfo("zh-HK")
        TxtC34.Location = New System.Drawing.Point(102, 7)
        TxtC34.Mask = "00:00"
        TxtC34.Name = "TxtC34"
        TxtC34.Size = New System.Drawing.Size(50, 22)
        TxtC34.TabIndex = 97
        TxtC34.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC35
        '
        TxtC35.Culture = New System.Globalization.CultureInfo("zh-HK")
        TxtC35.Location = New System.Drawing.Point(173, 7)
        TxtC35.Mask = "00:00"
        TxtC35.Name = "TxtC35"
        TxtC35.Size = New System.Drawing.Size(50, 22)
        TxtC35.TabIndex = 98
        TxtC35.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'ComboC104
        '
        ComboC104.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC104.FormattingEnabled = True
        ComboC104.Location = New System.Drawing.Point(104, 8)
        ComboC104.Name = "ComboC104"
        ComboC104.Size = New System.Drawing.Size(89, 24)
        ComboC104.TabIndex = 407
        '
        'Label50
        '
        Label50.BackColor = System.Drawing.Color.Transparent
        Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label50.ForeColor = System.Drawing.Color.Black
        Label50.Location = New System.Drawing.Point(5, 10)
        Label50.Name = "Label50"
        Label50.Size = New System.Drawing.Size(88, 21)
        Label50.TabIndex = 406
        Label50.Text = "全螢幕操作"
        Label50.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC41
        '
        ComboC41.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC41.FormattingEnabled = True
        ComboC41.Location = New System.Drawing.Point(840, 158)
        ComboC41.Name = "ComboC41"
        ComboC41.Size = New System.Drawing.Size(89, 24)
        ComboC41.TabIndex = 405
        '
        'Label31
        '
        Label31.BackColor = System.Drawing.Color.Transparent
        Label31.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label31.ForeColor = System.Drawing.Color.Black
        Label31.Location = New System.Drawing.Point(755, 160)
        Label31.Name = "Label31"
        Label31.Size = New System.Drawing.Size(79, 21)
        Label31.TabIndex = 404
        Label31.Text = "異動記錄"
        Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC51
        '
        LKC51.ActiveLinkColor = System.Drawing.Color.Red
        LKC51.BackColor = System.Drawing.Color.Transparent
        LKC51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LKC51.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LKC51.LinkColor = System.Drawing.Color.Navy
        LKC51.Location = New System.Drawing.Point(510, 105)
        LKC51.Name = "LKC51"
        LKC51.Size = New System.Drawing.Size(72, 21)
        LKC51.TabIndex = 625
        LKC51.TabStop = True
        LKC51.Text = "公式設定"
        '
        'ComboC51
        '
        ComboC51.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC51.FormattingEnabled = True
        ComboC51.Location = New System.Drawing.Point(92, 72)
        ComboC51.Name = "ComboC51"
        ComboC51.Size = New System.Drawing.Size(138, 24)
        ComboC51.TabIndex = 623
        '
        'lblC51
        '
        lblC51.BackColor = System.Drawing.Color.Transparent
        lblC51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblC51.ForeColor = System.Drawing.Color.Black
        lblC51.Location = New System.Drawing.Point(13, 73)
        lblC51.Name = "lblC51"
        lblC51.Size = New System.Drawing.Size(76, 21)
        lblC51.TabIndex = 624
        lblC51.Text = "採購建議"
        lblC51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC710
        '
        ComboC710.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC710.FormattingEnabled = True
        ComboC710.Location = New System.Drawing.Point(851, 218)
        ComboC710.Name = "ComboC710"
        ComboC710.Size = New System.Drawing.Size(137, 24)
        ComboC710.TabIndex = 622
        ComboC710.Visible = False
        '
        'Label710
        '
        Label710.BackColor = System.Drawing.Color.Transparent
        Label710.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label710.ForeColor = System.Drawing.Color.Black
        Label710.Location = New System.Drawing.Point(754, 219)
        Label710.Name = "Label710"
        Label710.Size = New System.Drawing.Size(89, 21)
        Label710.TabIndex = 621
        Label710.Text = "進貨貨款"
        Label710.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label710.Visible = False
        '
        'ComboC199
        '
        ComboC199.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC199.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC199.FormattingEnabled = True
        ComboC199.Location = New System.Drawing.Point(92, 12)
        ComboC199.Name = "ComboC199"
        ComboC199.Size = New System.Drawing.Size(138, 24)
        ComboC199.TabIndex = 619
        '
        'lblC199
        '
        lblC199.BackColor = System.Drawing.Color.Transparent
        lblC199.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblC199.ForeColor = System.Drawing.Color.Black
        lblC199.Location = New System.Drawing.Point(1, 15)
        lblC199.Name = "lblC199"
        lblC199.Size = New System.Drawing.Size(89, 21)
        lblC199.TabIndex = 620
        lblC199.Text = "傳送採購單"
        lblC199.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC704
        '
        ComboC704.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC704.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC704.FormattingEnabled = True
        ComboC704.Location = New System.Drawing.Point(102, 17)
        ComboC704.Name = "ComboC704"
        ComboC704.Size = New System.Drawing.Size(136, 24)
        ComboC704.TabIndex = 618
        '
        'Label55
        '
        Label55.BackColor = System.Drawing.Color.Transparent
        Label55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label55.ForeColor = System.Drawing.Color.Black
        Label55.Location = New System.Drawing.Point(29, 19)
        Label55.Name = "Label55"
        Label55.Size = New System.Drawing.Size(69, 20)
        Label55.TabIndex = 617
        Label55.Text = "採購單"
        Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC725
        '
        txtC725.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        txtC725.Location = New System.Drawing.Point(165, 76)
        txtC725.Name = "txtC725"
        txtC725.Size = New System.Drawing.Size(50, 22)
        txtC725.TabIndex = 615
        txtC725.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabelcost
        '
        LinkLabelcost.ActiveLinkColor = System.Drawing.Color.Red
        LinkLabelcost.BackColor = System.Drawing.Color.Transparent
        LinkLabelcost.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabelcost.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LinkLabelcost.LinkColor = System.Drawing.Color.Navy
        LinkLabelcost.Location = New System.Drawing.Point(320, 16)
        LinkLabelcost.Name = "LinkLabelcost"
        LinkLabelcost.Size = New System.Drawing.Size(88, 21)
        LinkLabelcost.TabIndex = 613
        LinkLabelcost.TabStop = True
        LinkLabelcost.Text = "計算說明"
        '
        'ComboC116
        '
        ComboC116.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC116.FormattingEnabled = True
        ComboC116.Location = New System.Drawing.Point(99, 13)
        ComboC116.Name = "ComboC116"
        ComboC116.Size = New System.Drawing.Size(219, 24)
        ComboC116.TabIndex = 401
        '
        'Label56
        '
        Label56.BackColor = System.Drawing.Color.Transparent
        Label56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label56.ForeColor = System.Drawing.Color.Black
        Label56.Location = New System.Drawing.Point(12, 15)
        Label56.Name = "Label56"
        Label56.Size = New System.Drawing.Size(78, 21)
        Label56.TabIndex = 402
        Label56.Text = "商品成本"
        Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC56
        '
        ComboC56.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC56.FormattingEnabled = True
        ComboC56.Location = New System.Drawing.Point(352, 12)
        ComboC56.Name = "ComboC56"
        ComboC56.Size = New System.Drawing.Size(136, 24)
        ComboC56.TabIndex = 396
        '
        'lblC56
        '
        lblC56.BackColor = System.Drawing.Color.Transparent
        lblC56.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblC56.ForeColor = System.Drawing.Color.Black
        lblC56.Location = New System.Drawing.Point(255, 14)
        lblC56.Name = "lblC56"
        lblC56.Size = New System.Drawing.Size(88, 20)
        lblC56.TabIndex = 395
        lblC56.Text = "進貨單列印"
        lblC56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Label33.BackColor = System.Drawing.Color.Transparent
        Label33.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label33.ForeColor = System.Drawing.Color.Black
        Label33.Location = New System.Drawing.Point(764, 290)
        Label33.Name = "Label33"
        Label33.Size = New System.Drawing.Size(78, 20)
        Label33.TabIndex = 394
        Label33.Text = "進貨費用"
        Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Label33.Visible = False
        '
        'Label72
        '
        Label72.BackColor = System.Drawing.Color.Transparent
        Label72.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label72.ForeColor = System.Drawing.Color.Black
        Label72.Location = New System.Drawing.Point(14, 77)
        Label72.Name = "Label72"
        Label72.Size = New System.Drawing.Size(144, 21)
        Label72.TabIndex = 616
        Label72.Text = "進貨稅率( 例:0.05 )"
        Label72.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel4_0
        '
        Panel4_0.BackColor = System.Drawing.Color.Transparent
        Panel4_0.Controls.Add(ComboC952)
        Panel4_0.Controls.Add(LabC952)
        Panel4_0.Controls.Add(ComboC920)
        Panel4_0.Controls.Add(LinkLabel28)
        Panel4_0.Controls.Add(LabC921)
        Panel4_0.Controls.Add(LabC837)
        Panel4_0.Controls.Add(LabC929)
        Panel4_0.Controls.Add(ComboC837)
        Panel4_0.Controls.Add(ComboC884)
        Panel4_0.Controls.Add(ComboC921)
        Panel4_0.Controls.Add(ComboC929)
        Panel4_0.Controls.Add(LabC884)
        Panel4_0.Controls.Add(Panel8402)
        Panel4_0.Controls.Add(LinkLabel10)
        Panel4_0.Controls.Add(LL08)
        Panel4_0.Controls.Add(ComboC776)
        Panel4_0.Controls.Add(LinkLabel840)
        Panel4_0.Controls.Add(Label97)
        Panel4_0.Controls.Add(Panel4_1)
        Panel4_0.Controls.Add(LinkLabel8)
        Panel4_0.Controls.Add(LabelC840)
        Panel4_0.Controls.Add(lkC724)
        Panel4_0.Controls.Add(lblC101)
        Panel4_0.Controls.Add(ComboC840)
        Panel4_0.Controls.Add(LKC708)
        Panel4_0.Controls.Add(ComboC57)
        Panel4_0.Controls.Add(Label40)
        Panel4_0.Controls.Add(ComboC708)
        Panel4_0.Controls.Add(Label74)
        Panel4_0.Controls.Add(ComboC24)
        Panel4_0.Controls.Add(Label18)
        Panel4_0.Controls.Add(ComboC101)
        Panel4_0.Controls.Add(Label34)
        Panel4_0.Controls.Add(LL08_1)
        Panel4_0.Location = New System.Drawing.Point(3, 6)
        Panel4_0.Name = "Panel4_0"
        Panel4_0.Size = New System.Drawing.Size(714, 430)
        Panel4_0.TabIndex = 412
        '
        'ComboC952
        '
        ComboC952.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC952.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC952.FormattingEnabled = True
        ComboC952.Location = New System.Drawing.Point(448, 127)
        ComboC952.Name = "ComboC952"
        ComboC952.Size = New System.Drawing.Size(166, 24)
        ComboC952.TabIndex = 672
        '
        'LabC952
        '
        LabC952.BackColor = System.Drawing.Color.Transparent
        LabC952.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabC952.ForeColor = System.Drawing.Color.Black
        LabC952.Location = New System.Drawing.Point(366, 130)
        LabC952.Name = "LabC952"
        LabC952.Size = New System.Drawing.Size(76, 21)
        LabC952.TabIndex = 671
        LabC952.Text = "加工完工"
        LabC952.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC920
        '
        ComboC920.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC920.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC920.FormattingEnabled = True
        ComboC920.Location = New System.Drawing.Point(554, 34)
        ComboC920.Name = "ComboC920"
        ComboC920.Size = New System.Drawing.Size(135, 24)
        ComboC920.TabIndex = 670
        '
        'LinkLabel28
        '
        LinkLabel28.ActiveLinkColor = System.Drawing.Color.Red
        LinkLabel28.BackColor = System.Drawing.Color.Transparent
        LinkLabel28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabel28.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LinkLabel28.LinkColor = System.Drawing.Color.DarkRed
        LinkLabel28.Location = New System.Drawing.Point(618, 99)
        LinkLabel28.Name = "LinkLabel28"
        LinkLabel28.Size = New System.Drawing.Size(22, 18)
        LinkLabel28.TabIndex = 669
        LinkLabel28.TabStop = True
        LinkLabel28.Text = "?"
        '
        'LabC921
        '
        LabC921.BackColor = System.Drawing.Color.Transparent
        LabC921.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabC921.ForeColor = System.Drawing.Color.Black
        LabC921.Location = New System.Drawing.Point(331, 98)
        LabC921.Name = "LabC921"
        LabC921.Size = New System.Drawing.Size(111, 21)
        LabC921.TabIndex = 629
        LabC921.Text = "銷售自動加工"
        LabC921.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC837
        '
        LabC837.BackColor = System.Drawing.Color.Transparent
        LabC837.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabC837.ForeColor = System.Drawing.Color.Black
        LabC837.Location = New System.Drawing.Point(366, 69)
        LabC837.Name = "LabC837"
        LabC837.Size = New System.Drawing.Size(76, 21)
        LabC837.TabIndex = 627
        LabC837.Text = "加工作業"
        LabC837.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC929
        '
        LabC929.BackColor = System.Drawing.Color.Transparent
        LabC929.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabC929.ForeColor = System.Drawing.Color.Black
        LabC929.Location = New System.Drawing.Point(3, 127)
        LabC929.Name = "LabC929"
        LabC929.Size = New System.Drawing.Size(104, 21)
        LabC929.TabIndex = 668
        LabC929.Text = "商品"
        LabC929.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC837
        '
        ComboC837.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC837.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC837.FormattingEnabled = True
        ComboC837.Location = New System.Drawing.Point(448, 66)
        ComboC837.Name = "ComboC837"
        ComboC837.Size = New System.Drawing.Size(87, 24)
        ComboC837.TabIndex = 626
        '
        'ComboC884
        '
        ComboC884.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC884.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC884.FormattingEnabled = True
        ComboC884.Location = New System.Drawing.Point(413, 34)
        ComboC884.Name = "ComboC884"
        ComboC884.Size = New System.Drawing.Size(135, 24)
        ComboC884.TabIndex = 666
        '
        'ComboC921
        '
        ComboC921.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC921.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC921.FormattingEnabled = True
        ComboC921.Location = New System.Drawing.Point(448, 96)
        ComboC921.Name = "ComboC921"
        ComboC921.Size = New System.Drawing.Size(166, 24)
        ComboC921.TabIndex = 628
        '
        'ComboC929
        '
        ComboC929.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC929.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC929.FormattingEnabled = True
        ComboC929.Location = New System.Drawing.Point(114, 124)
        ComboC929.Name = "ComboC929"
        ComboC929.Size = New System.Drawing.Size(135, 24)
        ComboC929.TabIndex = 667
        '
        'LabC884
        '
        LabC884.BackColor = System.Drawing.Color.Transparent
        LabC884.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabC884.ForeColor = System.Drawing.Color.Black
        LabC884.Location = New System.Drawing.Point(303, 37)
        LabC884.Name = "LabC884"
        LabC884.Size = New System.Drawing.Size(104, 21)
        LabC884.TabIndex = 665
        LabC884.Text = "調撥申請單"
        LabC884.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel8402
        '
        Panel8402.Controls.Add(ComboC842)
        Panel8402.Controls.Add(LabelC842)
        Panel8402.Controls.Add(ComboC841)
        Panel8402.Controls.Add(LabelC841)
        Panel8402.Location = New System.Drawing.Point(312, 377)
        Panel8402.Name = "Panel8402"
        Panel8402.Size = New System.Drawing.Size(371, 38)
        Panel8402.TabIndex = 663
        Panel8402.Visible = False
        '
        'ComboC842
        '
        ComboC842.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC842.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC842.FormattingEnabled = True
        ComboC842.Location = New System.Drawing.Point(269, 11)
        ComboC842.Name = "ComboC842"
        ComboC842.Size = New System.Drawing.Size(87, 24)
        ComboC842.TabIndex = 662
        '
        'LabelC842
        '
        LabelC842.BackColor = System.Drawing.Color.Transparent
        LabelC842.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelC842.ForeColor = System.Drawing.Color.Black
        LabelC842.Location = New System.Drawing.Point(194, 13)
        LabelC842.Name = "LabelC842"
        LabelC842.Size = New System.Drawing.Size(75, 21)
        LabelC842.TabIndex = 661
        LabelC842.Text = "商品期限"
        LabelC842.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC841
        '
        ComboC841.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC841.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC841.FormattingEnabled = True
        ComboC841.Location = New System.Drawing.Point(79, 12)
        ComboC841.Name = "ComboC841"
        ComboC841.Size = New System.Drawing.Size(87, 24)
        ComboC841.TabIndex = 660
        '
        'LabelC841
        '
        LabelC841.BackColor = System.Drawing.Color.Transparent
        LabelC841.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelC841.ForeColor = System.Drawing.Color.Black
        LabelC841.Location = New System.Drawing.Point(4, 13)
        LabelC841.Name = "LabelC841"
        LabelC841.Size = New System.Drawing.Size(75, 21)
        LabelC841.TabIndex = 659
        LabelC841.Text = "商品批號"
        LabelC841.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel10
        '
        LinkLabel10.ActiveLinkColor = System.Drawing.Color.Red
        LinkLabel10.BackColor = System.Drawing.Color.Transparent
        LinkLabel10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabel10.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LinkLabel10.LinkColor = System.Drawing.Color.DarkRed
        LinkLabel10.Location = New System.Drawing.Point(205, 158)
        LinkLabel10.Name = "LinkLabel10"
        LinkLabel10.Size = New System.Drawing.Size(22, 18)
        LinkLabel10.TabIndex = 655
        LinkLabel10.TabStop = True
        LinkLabel10.Text = "?"
        '
        'LL08
        '
        LL08.BackColor = System.Drawing.Color.Transparent
        LL08.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        LL08.ForeColor = System.Drawing.Color.Red
        LL08.Location = New System.Drawing.Point(226, 154)
        LL08.Name = "LL08"
        LL08.Size = New System.Drawing.Size(73, 24)
        LL08.TabIndex = 654
        LL08.Text = "編輯↓"
        LL08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        LL08.Visible = False
        '
        'ComboC776
        '
        ComboC776.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC776.FormattingEnabled = True
        ComboC776.Location = New System.Drawing.Point(114, 152)
        ComboC776.Name = "ComboC776"
        ComboC776.Size = New System.Drawing.Size(87, 24)
        ComboC776.TabIndex = 652
        '
        'LinkLabel840
        '
        LinkLabel840.ActiveLinkColor = System.Drawing.Color.Red
        LinkLabel840.BackColor = System.Drawing.Color.Transparent
        LinkLabel840.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabel840.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LinkLabel840.LinkColor = System.Drawing.Color.Navy
        LinkLabel840.Location = New System.Drawing.Point(254, 97)
        LinkLabel840.Name = "LinkLabel840"
        LinkLabel840.Size = New System.Drawing.Size(74, 21)
        LinkLabel840.TabIndex = 664
        LinkLabel840.TabStop = True
        LinkLabel840.Text = "架位設定"
        LinkLabel840.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label97
        '
        Label97.BackColor = System.Drawing.Color.Transparent
        Label97.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label97.ForeColor = System.Drawing.Color.Black
        Label97.Location = New System.Drawing.Point(15, 154)
        Label97.Name = "Label97"
        Label97.Size = New System.Drawing.Size(93, 21)
        Label97.TabIndex = 653
        Label97.Text = "網購庫存圖"
        Label97.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel4_1
        '
        Panel4_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel4_1.Controls.Add(ComboC887)
        Panel4_1.Controls.Add(LabelC887)
        Panel4_1.Controls.Add(ComboC886)
        Panel4_1.Controls.Add(LabelC886)
        Panel4_1.Controls.Add(ComboC784)
        Panel4_1.Controls.Add(Label37)
        Panel4_1.Controls.Add(txtC741)
        Panel4_1.Controls.Add(Label96)
        Panel4_1.Controls.Add(txtC740)
        Panel4_1.Controls.Add(Label95)
        Panel4_1.Controls.Add(txtC802)
        Panel4_1.Controls.Add(Label94)
        Panel4_1.Controls.Add(txtC739)
        Panel4_1.Controls.Add(txtC738)
        Panel4_1.Controls.Add(Label93)
        Panel4_1.Controls.Add(Label92)
        Panel4_1.Controls.Add(txtC801)
        Panel4_1.Controls.Add(Label91)
        Panel4_1.Controls.Add(ComboC775)
        Panel4_1.Controls.Add(Label90)
        Panel4_1.Controls.Add(ComboC774)
        Panel4_1.Controls.Add(Label85)
        Panel4_1.Controls.Add(ComboC773)
        Panel4_1.Controls.Add(Label84)
        Panel4_1.Location = New System.Drawing.Point(6, 182)
        Panel4_1.Name = "Panel4_1"
        Panel4_1.Size = New System.Drawing.Size(685, 186)
        Panel4_1.TabIndex = 651
        '
        'ComboC887
        '
        ComboC887.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC887.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC887.FormattingEnabled = True
        ComboC887.Location = New System.Drawing.Point(455, 146)
        ComboC887.Name = "ComboC887"
        ComboC887.Size = New System.Drawing.Size(216, 24)
        ComboC887.TabIndex = 666
        '
        'LabelC887
        '
        LabelC887.BackColor = System.Drawing.Color.Transparent
        LabelC887.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelC887.ForeColor = System.Drawing.Color.Black
        LabelC887.Location = New System.Drawing.Point(380, 146)
        LabelC887.Name = "LabelC887"
        LabelC887.Size = New System.Drawing.Size(75, 21)
        LabelC887.TabIndex = 665
        LabelC887.Text = "商品名稱"
        LabelC887.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC886
        '
        ComboC886.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC886.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC886.FormattingEnabled = True
        ComboC886.Location = New System.Drawing.Point(455, 111)
        ComboC886.Name = "ComboC886"
        ComboC886.Size = New System.Drawing.Size(216, 24)
        ComboC886.TabIndex = 664
        '
        'LabelC886
        '
        LabelC886.BackColor = System.Drawing.Color.Transparent
        LabelC886.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelC886.ForeColor = System.Drawing.Color.Black
        LabelC886.Location = New System.Drawing.Point(380, 112)
        LabelC886.Name = "LabelC886"
        LabelC886.Size = New System.Drawing.Size(75, 21)
        LabelC886.TabIndex = 663
        LabelC886.Text = "商品代碼"
        LabelC886.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC784
        '
        ComboC784.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC784.FormattingEnabled = True
        ComboC784.Location = New System.Drawing.Point(91, 45)
        ComboC784.Name = "ComboC784"
        ComboC784.Size = New System.Drawing.Size(169, 24)
        ComboC784.TabIndex = 626
        '
        'Label37
        '
        Label37.BackColor = System.Drawing.Color.Transparent
        Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label37.ForeColor = System.Drawing.Color.Black
        Label37.Location = New System.Drawing.Point(5, 44)
        Label37.Name = "Label37"
        Label37.Size = New System.Drawing.Size(111, 24)
        Label37.TabIndex = 627
        Label37.Text = "庫存顯示"
        Label37.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC741
        '
        txtC741.Location = New System.Drawing.Point(374, 45)
        txtC741.Multiline = True
        txtC741.Name = "txtC741"
        txtC741.Size = New System.Drawing.Size(297, 58)
        txtC741.TabIndex = 625
        '
        'Label96
        '
        Label96.BackColor = System.Drawing.Color.Transparent
        Label96.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label96.ForeColor = System.Drawing.Color.Black
        Label96.Location = New System.Drawing.Point(295, 44)
        Label96.Name = "Label96"
        Label96.Size = New System.Drawing.Size(73, 22)
        Label96.TabIndex = 624
        Label96.Text = "備註說明"
        Label96.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC740
        '
        txtC740.Location = New System.Drawing.Point(218, 146)
        txtC740.Name = "txtC740"
        txtC740.Size = New System.Drawing.Size(150, 22)
        txtC740.TabIndex = 620
        '
        'Label95
        '
        Label95.BackColor = System.Drawing.Color.Transparent
        Label95.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label95.ForeColor = System.Drawing.Color.Black
        Label95.Location = New System.Drawing.Point(141, 146)
        Label95.Name = "Label95"
        Label95.Size = New System.Drawing.Size(81, 22)
        Label95.TabIndex = 623
        Label95.Text = "時，顯示"
        Label95.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC802
        '
        txtC802.Location = New System.Drawing.Point(75, 146)
        txtC802.Name = "txtC802"
        txtC802.Size = New System.Drawing.Size(59, 22)
        txtC802.TabIndex = 617
        '
        'Label94
        '
        Label94.BackColor = System.Drawing.Color.Transparent
        Label94.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label94.ForeColor = System.Drawing.Color.Black
        Label94.Location = New System.Drawing.Point(5, 146)
        Label94.Name = "Label94"
        Label94.Size = New System.Drawing.Size(73, 22)
        Label94.TabIndex = 622
        Label94.Text = "庫存大於"
        Label94.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC739
        '
        txtC739.Location = New System.Drawing.Point(218, 111)
        txtC739.Name = "txtC739"
        txtC739.Size = New System.Drawing.Size(150, 22)
        txtC739.TabIndex = 616
        '
        'txtC738
        '
        txtC738.Location = New System.Drawing.Point(128, 81)
        txtC738.Name = "txtC738"
        txtC738.Size = New System.Drawing.Size(150, 22)
        txtC738.TabIndex = 615
        '
        'Label93
        '
        Label93.BackColor = System.Drawing.Color.Transparent
        Label93.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label93.ForeColor = System.Drawing.Color.Black
        Label93.Location = New System.Drawing.Point(5, 81)
        Label93.Name = "Label93"
        Label93.Size = New System.Drawing.Size(127, 21)
        Label93.TabIndex = 621
        Label93.Text = "庫存為零時顯示"
        Label93.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label92
        '
        Label92.BackColor = System.Drawing.Color.Transparent
        Label92.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label92.ForeColor = System.Drawing.Color.Black
        Label92.Location = New System.Drawing.Point(141, 111)
        Label92.Name = "Label92"
        Label92.Size = New System.Drawing.Size(81, 22)
        Label92.TabIndex = 618
        Label92.Text = "時，顯示"
        Label92.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC801
        '
        txtC801.Location = New System.Drawing.Point(75, 111)
        txtC801.Name = "txtC801"
        txtC801.Size = New System.Drawing.Size(59, 22)
        txtC801.TabIndex = 612
        '
        'Label91
        '
        Label91.BackColor = System.Drawing.Color.Transparent
        Label91.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label91.ForeColor = System.Drawing.Color.Black
        Label91.Location = New System.Drawing.Point(5, 111)
        Label91.Name = "Label91"
        Label91.Size = New System.Drawing.Size(73, 22)
        Label91.TabIndex = 613
        Label91.Text = "庫存小於"
        Label91.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC775
        '
        ComboC775.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC775.FormattingEnabled = True
        ComboC775.Location = New System.Drawing.Point(460, 10)
        ComboC775.Name = "ComboC775"
        ComboC775.Size = New System.Drawing.Size(87, 24)
        ComboC775.TabIndex = 405
        '
        'Label90
        '
        Label90.BackColor = System.Drawing.Color.Transparent
        Label90.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label90.ForeColor = System.Drawing.Color.Black
        Label90.Location = New System.Drawing.Point(366, 11)
        Label90.Name = "Label90"
        Label90.Size = New System.Drawing.Size(97, 21)
        Label90.TabIndex = 406
        Label90.Text = "商品規格三"
        Label90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC774
        '
        ComboC774.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC774.FormattingEnabled = True
        ComboC774.Location = New System.Drawing.Point(273, 9)
        ComboC774.Name = "ComboC774"
        ComboC774.Size = New System.Drawing.Size(87, 24)
        ComboC774.TabIndex = 403
        '
        'Label85
        '
        Label85.BackColor = System.Drawing.Color.Transparent
        Label85.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label85.ForeColor = System.Drawing.Color.Black
        Label85.Location = New System.Drawing.Point(187, 11)
        Label85.Name = "Label85"
        Label85.Size = New System.Drawing.Size(96, 21)
        Label85.TabIndex = 404
        Label85.Text = "商品規格二"
        Label85.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC773
        '
        ComboC773.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC773.FormattingEnabled = True
        ComboC773.Location = New System.Drawing.Point(91, 8)
        ComboC773.Name = "ComboC773"
        ComboC773.Size = New System.Drawing.Size(87, 24)
        ComboC773.TabIndex = 401
        '
        'Label84
        '
        Label84.BackColor = System.Drawing.Color.Transparent
        Label84.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label84.ForeColor = System.Drawing.Color.Black
        Label84.Location = New System.Drawing.Point(3, 9)
        Label84.Name = "Label84"
        Label84.Size = New System.Drawing.Size(98, 21)
        Label84.TabIndex = 402
        Label84.Text = "商品規格一"
        Label84.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel8
        '
        LinkLabel8.ActiveLinkColor = System.Drawing.Color.Red
        LinkLabel8.BackColor = System.Drawing.Color.Transparent
        LinkLabel8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabel8.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LinkLabel8.LinkColor = System.Drawing.Color.Navy
        LinkLabel8.Location = New System.Drawing.Point(0, 394)
        LinkLabel8.Name = "LinkLabel8"
        LinkLabel8.Size = New System.Drawing.Size(203, 21)
        LinkLabel8.TabIndex = 650
        LinkLabel8.TabStop = True
        LinkLabel8.Text = "將商品代碼位數修改到26碼"
        LinkLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelC840
        '
        LabelC840.BackColor = System.Drawing.Color.Transparent
        LabelC840.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelC840.ForeColor = System.Drawing.Color.Black
        LabelC840.Location = New System.Drawing.Point(17, 97)
        LabelC840.Name = "LabelC840"
        LabelC840.Size = New System.Drawing.Size(91, 21)
        LabelC840.TabIndex = 657
        LabelC840.Text = "使用架位"
        LabelC840.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkC724
        '
        lkC724.ActiveLinkColor = System.Drawing.Color.Red
        lkC724.BackColor = System.Drawing.Color.Transparent
        lkC724.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lkC724.ForeColor = System.Drawing.SystemColors.AppWorkspace
        lkC724.LinkColor = System.Drawing.Color.Navy
        lkC724.Location = New System.Drawing.Point(3, 371)
        lkC724.Name = "lkC724"
        lkC724.Size = New System.Drawing.Size(178, 21)
        lkC724.TabIndex = 648
        lkC724.TabStop = True
        lkC724.Text = "修改出庫入庫用途分類"
        lkC724.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC101
        '
        lblC101.ActiveLinkColor = System.Drawing.Color.Red
        lblC101.BackColor = System.Drawing.Color.Transparent
        lblC101.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        lblC101.ForeColor = System.Drawing.SystemColors.AppWorkspace
        lblC101.LinkColor = System.Drawing.Color.Navy
        lblC101.Location = New System.Drawing.Point(207, 5)
        lblC101.Name = "lblC101"
        lblC101.Size = New System.Drawing.Size(46, 21)
        lblC101.TabIndex = 647
        lblC101.TabStop = True
        lblC101.Text = "設定"
        lblC101.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC840
        '
        ComboC840.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC840.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC840.FormattingEnabled = True
        ComboC840.Location = New System.Drawing.Point(114, 95)
        ComboC840.Name = "ComboC840"
        ComboC840.Size = New System.Drawing.Size(135, 24)
        ComboC840.TabIndex = 658
        '
        'LKC708
        '
        LKC708.ActiveLinkColor = System.Drawing.Color.Red
        LKC708.BackColor = System.Drawing.Color.Transparent
        LKC708.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LKC708.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LKC708.LinkColor = System.Drawing.Color.Navy
        LKC708.Location = New System.Drawing.Point(507, 5)
        LKC708.Name = "LKC708"
        LKC708.Size = New System.Drawing.Size(74, 21)
        LKC708.TabIndex = 646
        LKC708.TabStop = True
        LKC708.Text = "排序設定"
        LKC708.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC57
        '
        ComboC57.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC57.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC57.FormattingEnabled = True
        ComboC57.Location = New System.Drawing.Point(114, 66)
        ComboC57.Name = "ComboC57"
        ComboC57.Size = New System.Drawing.Size(135, 24)
        ComboC57.TabIndex = 398
        '
        'Label40
        '
        Label40.BackColor = System.Drawing.Color.Transparent
        Label40.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label40.ForeColor = System.Drawing.Color.Black
        Label40.Location = New System.Drawing.Point(4, 69)
        Label40.Name = "Label40"
        Label40.Size = New System.Drawing.Size(104, 21)
        Label40.TabIndex = 397
        Label40.Text = "庫存單據列印"
        Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC708
        '
        ComboC708.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC708.FormattingEnabled = True
        ComboC708.Location = New System.Drawing.Point(413, 4)
        ComboC708.Name = "ComboC708"
        ComboC708.Size = New System.Drawing.Size(87, 24)
        ComboC708.TabIndex = 401
        '
        'Label74
        '
        Label74.BackColor = System.Drawing.Color.Transparent
        Label74.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label74.ForeColor = System.Drawing.Color.Black
        Label74.Location = New System.Drawing.Point(333, 5)
        Label74.Name = "Label74"
        Label74.Size = New System.Drawing.Size(74, 21)
        Label74.TabIndex = 402
        Label74.Text = "規格排序"
        Label74.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC101
        '
        ComboC101.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC101.FormattingEnabled = True
        ComboC101.Location = New System.Drawing.Point(114, 4)
        ComboC101.Name = "ComboC101"
        ComboC101.Size = New System.Drawing.Size(87, 24)
        ComboC101.TabIndex = 399
        '
        'Label34
        '
        Label34.BackColor = System.Drawing.Color.Transparent
        Label34.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label34.ForeColor = System.Drawing.Color.Black
        Label34.Location = New System.Drawing.Point(20, 5)
        Label34.Name = "Label34"
        Label34.Size = New System.Drawing.Size(88, 21)
        Label34.TabIndex = 400
        Label34.Text = "商品單位"
        Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LL08_1
        '
        LL08_1.BackColor = System.Drawing.Color.Transparent
        LL08_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        LL08_1.ForeColor = System.Drawing.Color.Red
        LL08_1.Location = New System.Drawing.Point(259, 3)
        LL08_1.Name = "LL08_1"
        LL08_1.Size = New System.Drawing.Size(70, 24)
        LL08_1.TabIndex = 656
        LL08_1.Text = "設定→"
        LL08_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        LL08_1.Visible = False
        '
        'LabelC141
        '
        LabelC141.BackColor = System.Drawing.Color.Transparent
        LabelC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LabelC141.ForeColor = System.Drawing.Color.Black
        LabelC141.Location = New System.Drawing.Point(219, 46)
        LabelC141.Name = "LabelC141"
        LabelC141.Size = New System.Drawing.Size(69, 21)
        LabelC141.TabIndex = 415
        LabelC141.Text = "回數券"
        LabelC141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel5
        '
        LinkLabel5.ActiveLinkColor = System.Drawing.Color.Red
        LinkLabel5.BackColor = System.Drawing.Color.Transparent
        LinkLabel5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        LinkLabel5.ForeColor = System.Drawing.SystemColors.AppWorkspace
        LinkLabel5.LinkColor = System.Drawing.Color.DarkRed
        LinkLabel5.Location = New System.Drawing.Point(938, 162)
        LinkLabel5.Name = "LinkLabel5"
        LinkLabel5.Size = New System.Drawing.Size(85, 21)
        LinkLabel5.TabIndex = 615
        LinkLabel5.TabStop = True
        LinkLabel5.Text = "說明"
        '
        'ComboC705
        '
        ComboC705.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC705.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC705.FormattingEnabled = True
        ComboC705.Location = New System.Drawing.Point(536, 46)
        ComboC705.Name = "ComboC705"
        ComboC705.Size = New System.Drawing.Size(108, 24)
        ComboC705.TabIndex = 424
        '
        'Label71
        '
        Label71.BackColor = System.Drawing.Color.Transparent
        Label71.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = System.Drawing.Color.Black
        Label71.Location = New System.Drawing.Point(423, 47)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(107, 21)
        Label71.TabIndex = 425
        Label71.Text = "顧客卡片"
        Label71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC703
        '
        ComboC703.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC703.FormattingEnabled = True
        ComboC703.Location = New System.Drawing.Point(297, 9)
        ComboC703.Name = "ComboC703"
        ComboC703.Size = New System.Drawing.Size(87, 24)
        ComboC703.TabIndex = 422
        '
        'Label703
        '
        Label703.BackColor = System.Drawing.Color.Transparent
        Label703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label703.ForeColor = System.Drawing.Color.Black
        Label703.Location = New System.Drawing.Point(209, 10)
        Label703.Name = "Label703"
        Label703.Size = New System.Drawing.Size(79, 21)
        Label703.TabIndex = 423
        Label703.Text = "組合商品"
        Label703.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC156
        '
        ComboC156.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC156.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC156.FormattingEnabled = True
        ComboC156.Location = New System.Drawing.Point(328, 41)
        ComboC156.Name = "ComboC156"
        ComboC156.Size = New System.Drawing.Size(87, 24)
        ComboC156.TabIndex = 418
        '
        'ComboC151
        '
        ComboC151.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        ComboC151.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ComboC151.FormattingEnabled = True
        ComboC151.Location = New System.Drawing.Point(89, 46)
        ComboC151.Name = "ComboC151"
        ComboC151.Size = New System.Drawing.Size(87, 24)
        ComboC151.TabIndex = 421
        '
        'Label67
        '
        Label67.BackColor = System.Drawing.Color.Transparent
        Label67.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label67.ForeColor = System.Drawing.Color.Black
        Label67.Location = New System.Drawing.Point(3, 46)
        Label67.Name = "Label67"
        Label67.Size = New System.Drawing.Size(80, 21)
        Label67.TabIndex = 420
        Label67.Text = "銷售圖片"
        Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label69
        '
        Label69.BackColor = System.Drawing.Color.Transparent
        Label69.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label69.ForeColor = System.Drawing.Color.Black
    End Sub

End Class
