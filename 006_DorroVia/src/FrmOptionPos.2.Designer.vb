Partial Class FrmOptionPos
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()

        '
        'ComboC757
        '
        Me.ComboC757.Location = New System.Drawing.Point(124, 51)
        Me.ComboC757.Name = "ComboC757"
        Me.ComboC757.Size = New System.Drawing.Size(129, 24)
        Me.ComboC757.TabIndex = 640
        '
        'lblC757
        '
        Me.lblC757.BackColor = System.Drawing.Color.Transparent
        Me.lblC757.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC757.ForeColor = System.Drawing.Color.Black
        Me.lblC757.Location = New System.Drawing.Point(-26, 53)
        Me.lblC757.Name = "lblC757"
        Me.lblC757.Size = New System.Drawing.Size(141, 21)
        Me.lblC757.TabIndex = 641
        Me.lblC757.Text = "輸入打單人員"
        Me.lblC757.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label61.ForeColor = System.Drawing.Color.Black
        Me.Label61.Location = New System.Drawing.Point(6, 23)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(117, 21)
        Me.Label61.TabIndex = 635
        Me.Label61.Text = "預帶打單人員"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(7, 87)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(149, 21)
        Me.Label24.TabIndex = 643
        Me.Label24.Text = "收款方式只限使用"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC246
        '
        Me.ComboC246.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC246.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC246.FormattingEnabled = True
        Me.ComboC246.Location = New System.Drawing.Point(157, 87)
        Me.ComboC246.Name = "ComboC246"
        Me.ComboC246.Size = New System.Drawing.Size(183, 24)
        Me.ComboC246.TabIndex = 642
        '
        'ComboC203
        '
        Me.ComboC203.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC203.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC203.FormattingEnabled = True
        Me.ComboC203.Location = New System.Drawing.Point(503, 51)
        Me.ComboC203.Name = "ComboC203"
        Me.ComboC203.Size = New System.Drawing.Size(87, 24)
        Me.ComboC203.TabIndex = 638
        '
        'lblC203
        '
        Me.lblC203.BackColor = System.Drawing.Color.Transparent
        Me.lblC203.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC203.ForeColor = System.Drawing.Color.Black
        Me.lblC203.Location = New System.Drawing.Point(361, 53)
        Me.lblC203.Name = "lblC203"
        Me.lblC203.Size = New System.Drawing.Size(141, 21)
        Me.lblC203.TabIndex = 639
        Me.lblC203.Text = "掃描輸入同一商品"
        Me.lblC203.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC216
        '
        Me.lblC216.BackColor = System.Drawing.Color.Transparent
        Me.lblC216.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC216.ForeColor = System.Drawing.Color.Black
        Me.lblC216.Location = New System.Drawing.Point(359, 86)
        Me.lblC216.Name = "lblC216"
        Me.lblC216.Size = New System.Drawing.Size(143, 21)
        Me.lblC216.TabIndex = 637
        Me.lblC216.Text = "POS常用收款方式"
        Me.lblC216.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC304
        '
        Me.ComboC304.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC304.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC304.FormattingEnabled = True
        Me.ComboC304.Location = New System.Drawing.Point(503, 86)
        Me.ComboC304.Name = "ComboC304"
        Me.ComboC304.Size = New System.Drawing.Size(165, 24)
        Me.ComboC304.TabIndex = 636
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(58, 123)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 21)
        Me.Label1.TabIndex = 632
        Me.Label1.Text = "顧客輸入"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(46, 15)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(108, 21)
        Me.Label5.TabIndex = 628
        Me.Label5.Text = "主畫面全螢幕"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC146
        '
        Me.ComboC146.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC146.FormattingEnabled = True
        Me.ComboC146.Location = New System.Drawing.Point(157, 122)
        Me.ComboC146.Name = "ComboC146"
        Me.ComboC146.Size = New System.Drawing.Size(183, 24)
        Me.ComboC146.TabIndex = 633
        '
        'ComboC133
        '
        Me.ComboC133.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC133.FormattingEnabled = True
        Me.ComboC133.Location = New System.Drawing.Point(157, 12)
        Me.ComboC133.Name = "ComboC133"
        Me.ComboC133.Size = New System.Drawing.Size(87, 24)
        Me.ComboC133.TabIndex = 629
        '
        'ComboC104
        '
        Me.ComboC104.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC104.FormattingEnabled = True
        Me.ComboC104.Location = New System.Drawing.Point(503, 11)
        Me.ComboC104.Name = "ComboC104"
        Me.ComboC104.Size = New System.Drawing.Size(87, 24)
        Me.ComboC104.TabIndex = 407
        '
        'Label50
        '
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label50.ForeColor = System.Drawing.Color.Black
        Me.Label50.Location = New System.Drawing.Point(377, 14)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(125, 21)
        Me.Label50.TabIndex = 406
        Me.Label50.Text = "其他畫面全螢幕"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Transparent
        Me.TabPage4.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.TabPage4.Controls.Add(Me.TabControl2)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(716, 412)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "列印、硬體設備"
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Controls.Add(Me.TabPage9)
        Me.TabControl2.Controls.Add(Me.TabPage10)
        Me.TabControl2.Location = New System.Drawing.Point(17, 14)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(696, 395)
        Me.TabControl2.TabIndex = 415
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Transparent
        Me.TabPage7.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage7.Controls.Add(Me.PanelS21)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(688, 366)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "帳單列印"
        '
        'PanelS21
        '
        Me.PanelS21.BackColor = System.Drawing.Color.Transparent
        Me.PanelS21.Controls.Add(Me.ComboC345)
        Me.PanelS21.Controls.Add(Me.Label120)
        Me.PanelS21.Controls.Add(Me.LinkLabel29)
        Me.PanelS21.Controls.Add(Me.Label118)
        Me.PanelS21.Controls.Add(Me.ComboC321)
        Me.PanelS21.Controls.Add(Me.txtC44)
        Me.PanelS21.Controls.Add(Me.ComboC244)
        Me.PanelS21.Controls.Add(Me.ComboC70)
        Me.PanelS21.Controls.Add(Me.lblC70)
        Me.PanelS21.Controls.Add(Me.LabelC119)
        Me.PanelS21.Controls.Add(Me.ComboC119)
        Me.PanelS21.Controls.Add(Me.lblC55)
        Me.PanelS21.Controls.Add(Me.ComboC55)
        Me.PanelS21.Controls.Add(Me.ComboC71)
        Me.PanelS21.Controls.Add(Me.ComboC53)
        Me.PanelS21.Controls.Add(Me.ComboC13)
        Me.PanelS21.Controls.Add(Me.ComboC14)
        Me.PanelS21.Controls.Add(Me.Label9)
        Me.PanelS21.Controls.Add(Me.lblC14)
        Me.PanelS21.Controls.Add(Me.lblC53)
        Me.PanelS21.Controls.Add(Me.lblC71)
        Me.PanelS21.Controls.Add(Me.lblC44)
        Me.PanelS21.Controls.Add(Me.lblC44R)
        Me.PanelS21.Location = New System.Drawing.Point(4, 6)
        Me.PanelS21.Name = "PanelS21"
        Me.PanelS21.Size = New System.Drawing.Size(678, 354)
        Me.PanelS21.TabIndex = 71
        '
        'ComboC345
        '
        Me.ComboC345.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC345.FormattingEnabled = True
        Me.ComboC345.Location = New System.Drawing.Point(430, 204)
        Me.ComboC345.Name = "ComboC345"
        Me.ComboC345.Size = New System.Drawing.Size(213, 24)
        Me.ComboC345.TabIndex = 659
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Black
        Me.Label120.Location = New System.Drawing.Point(324, 206)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(98, 21)
        Me.Label120.TabIndex = 658
        Me.Label120.Text = "標籤印表機"
        Me.Label120.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel29
        '
        Me.LinkLabel29.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel29.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel29.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel29.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel29.Location = New System.Drawing.Point(247, 207)
        Me.LinkLabel29.Name = "LinkLabel29"
        Me.LinkLabel29.Size = New System.Drawing.Size(82, 20)
        Me.LinkLabel29.TabIndex = 657
        Me.LinkLabel29.TabStop = True
        Me.LinkLabel29.Text = "商品標籤"
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Black
        Me.Label118.Location = New System.Drawing.Point(12, 205)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(139, 21)
        Me.Label118.TabIndex = 656
        Me.Label118.Text = "商品標籤同步列印"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC321
        '
        Me.ComboC321.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC321.FormattingEnabled = True
        Me.ComboC321.Location = New System.Drawing.Point(156, 204)
        Me.ComboC321.Name = "ComboC321"
        Me.ComboC321.Size = New System.Drawing.Size(81, 24)
        Me.ComboC321.TabIndex = 655
        '
        'txtC44
        '
        Me.txtC44.Location = New System.Drawing.Point(236, 69)
        Me.txtC44.Name = "txtC44"
        Me.txtC44.Size = New System.Drawing.Size(32, 22)
        Me.txtC44.TabIndex = 247
        Me.txtC44.Visible = False
        '
        'ComboC244
        '
        Me.ComboC244.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC244.FormattingEnabled = True
        Me.ComboC244.Location = New System.Drawing.Point(369, 42)
        Me.ComboC244.Name = "ComboC244"
        Me.ComboC244.Size = New System.Drawing.Size(115, 24)
        Me.ComboC244.TabIndex = 616
        '
        'ComboC70
        '
        Me.ComboC70.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC70.FormattingEnabled = True
        Me.ComboC70.Location = New System.Drawing.Point(382, 133)
        Me.ComboC70.Name = "ComboC70"
        Me.ComboC70.Size = New System.Drawing.Size(213, 24)
        Me.ComboC70.TabIndex = 256
        '
        'lblC70
        '
        Me.lblC70.BackColor = System.Drawing.Color.Transparent
        Me.lblC70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC70.ForeColor = System.Drawing.Color.Black
        Me.lblC70.Location = New System.Drawing.Point(275, 136)
        Me.lblC70.Name = "lblC70"
        Me.lblC70.Size = New System.Drawing.Size(98, 18)
        Me.lblC70.TabIndex = 254
        Me.lblC70.Text = "第二印表機"
        Me.lblC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC119
        '
        Me.LabelC119.BackColor = System.Drawing.Color.Transparent
        Me.LabelC119.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC119.ForeColor = System.Drawing.Color.Black
        Me.LabelC119.Location = New System.Drawing.Point(5, 13)
        Me.LabelC119.Name = "LabelC119"
        Me.LabelC119.Size = New System.Drawing.Size(124, 18)
        Me.LabelC119.TabIndex = 410
        Me.LabelC119.Text = "結帳後列印帳單"
        Me.LabelC119.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC119
        '
        Me.ComboC119.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC119.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC119.FormattingEnabled = True
        Me.ComboC119.Location = New System.Drawing.Point(134, 10)
        Me.ComboC119.Name = "ComboC119"
        Me.ComboC119.Size = New System.Drawing.Size(87, 24)
        Me.ComboC119.TabIndex = 411
        '
        'lblC55
        '
        Me.lblC55.BackColor = System.Drawing.Color.Transparent
        Me.lblC55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC55.ForeColor = System.Drawing.Color.Black
        Me.lblC55.Location = New System.Drawing.Point(51, 136)
        Me.lblC55.Name = "lblC55"
        Me.lblC55.Size = New System.Drawing.Size(72, 18)
        Me.lblC55.TabIndex = 259
        Me.lblC55.Text = "單據列印"
        Me.lblC55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC55
        '
        Me.ComboC55.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC55.FormattingEnabled = True
        Me.ComboC55.Location = New System.Drawing.Point(133, 133)
        Me.ComboC55.Name = "ComboC55"
        Me.ComboC55.Size = New System.Drawing.Size(119, 24)
        Me.ComboC55.TabIndex = 258
        '
        'ComboC71
        '
        Me.ComboC71.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC71.FormattingEnabled = True
        Me.ComboC71.Location = New System.Drawing.Point(382, 167)
        Me.ComboC71.Name = "ComboC71"
        Me.ComboC71.Size = New System.Drawing.Size(213, 24)
        Me.ComboC71.TabIndex = 257
        '
        'ComboC53
        '
        Me.ComboC53.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC53.FormattingEnabled = True
        Me.ComboC53.Location = New System.Drawing.Point(164, 100)
        Me.ComboC53.Name = "ComboC53"
        Me.ComboC53.Size = New System.Drawing.Size(88, 24)
        Me.ComboC53.TabIndex = 252
        '
        'ComboC13
        '
        Me.ComboC13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC13.FormattingEnabled = True
        Me.ComboC13.Location = New System.Drawing.Point(133, 42)
        Me.ComboC13.Name = "ComboC13"
        Me.ComboC13.Size = New System.Drawing.Size(230, 24)
        Me.ComboC13.TabIndex = 72
        '
        'ComboC14
        '
        Me.ComboC14.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC14.FormattingEnabled = True
        Me.ComboC14.Location = New System.Drawing.Point(382, 100)
        Me.ComboC14.Name = "ComboC14"
        Me.ComboC14.Size = New System.Drawing.Size(213, 24)
        Me.ComboC14.TabIndex = 73
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(52, 45)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(72, 18)
        Me.Label9.TabIndex = 241
        Me.Label9.Text = "列印格式"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC14
        '
        Me.lblC14.BackColor = System.Drawing.Color.Transparent
        Me.lblC14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC14.ForeColor = System.Drawing.Color.Black
        Me.lblC14.Location = New System.Drawing.Point(276, 103)
        Me.lblC14.Name = "lblC14"
        Me.lblC14.Size = New System.Drawing.Size(98, 18)
        Me.lblC14.TabIndex = 253
        Me.lblC14.Text = "第一印表機"
        Me.lblC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC53
        '
        Me.lblC53.BackColor = System.Drawing.Color.Transparent
        Me.lblC53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC53.ForeColor = System.Drawing.Color.Black
        Me.lblC53.Location = New System.Drawing.Point(2, 103)
        Me.lblC53.Name = "lblC53"
        Me.lblC53.Size = New System.Drawing.Size(156, 18)
        Me.lblC53.TabIndex = 251
        Me.lblC53.Text = "從多部印表機印出"
        Me.lblC53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC71
        '
        Me.lblC71.BackColor = System.Drawing.Color.Transparent
        Me.lblC71.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC71.ForeColor = System.Drawing.Color.Black
        Me.lblC71.Location = New System.Drawing.Point(275, 170)
        Me.lblC71.Name = "lblC71"
        Me.lblC71.Size = New System.Drawing.Size(98, 18)
        Me.lblC71.TabIndex = 255
        Me.lblC71.Text = "第三印表機"
        Me.lblC71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC44
        '
        Me.lblC44.BackColor = System.Drawing.Color.Transparent
        Me.lblC44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC44.ForeColor = System.Drawing.Color.Black
        Me.lblC44.Location = New System.Drawing.Point(131, 68)
        Me.lblC44.Name = "lblC44"
        Me.lblC44.Size = New System.Drawing.Size(104, 25)
        Me.lblC44.TabIndex = 617
        Me.lblC44.Text = "每頁列印明細"
        Me.lblC44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblC44.Visible = False
        '
        'lblC44R
        '
        Me.lblC44R.BackColor = System.Drawing.Color.Transparent
        Me.lblC44R.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC44R.ForeColor = System.Drawing.Color.Black
        Me.lblC44R.Location = New System.Drawing.Point(275, 70)
        Me.lblC44R.Name = "lblC44R"
        Me.lblC44R.Size = New System.Drawing.Size(239, 21)
        Me.lblC44R.TabIndex = 618
        Me.lblC44R.Text = "筆(A4為54筆，分頁異常在此調整)"
        Me.lblC44R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblC44R.Visible = False
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.Transparent
        Me.TabPage8.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage8.Controls.Add(Me.PanelS22)
        Me.TabPage8.Controls.Add(Me.Button3)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(688, 366)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "帳單列印格式、內容"
        '
        'PanelS22
        '
        Me.PanelS22.BackColor = System.Drawing.Color.Transparent
        Me.PanelS22.Controls.Add(Me.GroupBox1)
        Me.PanelS22.Controls.Add(Me.GroupBox3)
        Me.PanelS22.Location = New System.Drawing.Point(3, 6)
        Me.PanelS22.Name = "PanelS22"
        Me.PanelS22.Size = New System.Drawing.Size(679, 354)
        Me.PanelS22.TabIndex = 609
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ComboC43)
        Me.GroupBox1.Controls.Add(Me.ComboC242)
        Me.GroupBox1.Controls.Add(Me.Label89)
        Me.GroupBox1.Controls.Add(Me.ComboC172)
        Me.GroupBox1.Controls.Add(Me.lblC172)
        Me.GroupBox1.Controls.Add(Me.Label30)
        Me.GroupBox1.Controls.Add(Me.ComboC102)
        Me.GroupBox1.Controls.Add(Me.ComboC171)
        Me.GroupBox1.Controls.Add(Me.Label75)
        Me.GroupBox1.Controls.Add(Me.Label49)
        Me.GroupBox1.Controls.Add(Me.ComboC206)
        Me.GroupBox1.Controls.Add(Me.ComboC160)
        Me.GroupBox1.Controls.Add(Me.lblC160)
        Me.GroupBox1.Controls.Add(Me.LabelC206)
        Me.GroupBox1.Controls.Add(Me.ComboC25)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 241)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(668, 112)
        Me.GroupBox1.TabIndex = 611
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "明細項目"
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(89, 21)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(106, 24)
        Me.ComboC43.TabIndex = 244
        '
        'ComboC242
        '
        Me.ComboC242.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC242.FormattingEnabled = True
        Me.ComboC242.Location = New System.Drawing.Point(89, 50)
        Me.ComboC242.Name = "ComboC242"
        Me.ComboC242.Size = New System.Drawing.Size(106, 24)
        Me.ComboC242.TabIndex = 647
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Location = New System.Drawing.Point(-6, 52)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(90, 21)
        Me.Label89.TabIndex = 648
        Me.Label89.Text = "明細序號"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC172
        '
        Me.ComboC172.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC172.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC172.FormattingEnabled = True
        Me.ComboC172.Location = New System.Drawing.Point(574, 78)
        Me.ComboC172.Name = "ComboC172"
        Me.ComboC172.Size = New System.Drawing.Size(87, 24)
        Me.ComboC172.TabIndex = 637
        '
        'lblC172
        '
        Me.lblC172.BackColor = System.Drawing.Color.Transparent
        Me.lblC172.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC172.ForeColor = System.Drawing.Color.Black
        Me.lblC172.Location = New System.Drawing.Point(486, 81)
        Me.lblC172.Name = "lblC172"
        Me.lblC172.Size = New System.Drawing.Size(82, 21)
        Me.lblC172.TabIndex = 638
        Me.lblC172.Text = "服務員"
        Me.lblC172.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(2, 23)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(82, 21)
        Me.Label30.TabIndex = 245
        Me.Label30.Text = "商品顯示"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC102
        '
        Me.ComboC102.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC102.FormattingEnabled = True
        Me.ComboC102.Location = New System.Drawing.Point(290, 20)
        Me.ComboC102.Name = "ComboC102"
        Me.ComboC102.Size = New System.Drawing.Size(106, 24)
        Me.ComboC102.TabIndex = 616
        '
        'ComboC171
        '
        Me.ComboC171.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC171.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC171.FormattingEnabled = True
        Me.ComboC171.Location = New System.Drawing.Point(574, 49)
        Me.ComboC171.Name = "ComboC171"
        Me.ComboC171.Size = New System.Drawing.Size(87, 24)
        Me.ComboC171.TabIndex = 635
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(486, 51)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(82, 21)
        Me.Label75.TabIndex = 636
        Me.Label75.Text = "折扣%"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(203, 22)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(82, 21)
        Me.Label49.TabIndex = 617
        Me.Label49.Text = "商品單位"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC206
        '
        Me.ComboC206.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC206.FormattingEnabled = True
        Me.ComboC206.Location = New System.Drawing.Point(574, 19)
        Me.ComboC206.Name = "ComboC206"
        Me.ComboC206.Size = New System.Drawing.Size(88, 24)
        Me.ComboC206.TabIndex = 640
        '
        'ComboC160
        '
        Me.ComboC160.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC160.FormattingEnabled = True
        Me.ComboC160.Location = New System.Drawing.Point(89, 76)
        Me.ComboC160.Name = "ComboC160"
        Me.ComboC160.Size = New System.Drawing.Size(106, 24)
        Me.ComboC160.TabIndex = 629
        '
        'lblC160
        '
        Me.lblC160.BackColor = System.Drawing.Color.Transparent
        Me.lblC160.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC160.ForeColor = System.Drawing.Color.Black
        Me.lblC160.Location = New System.Drawing.Point(2, 79)
        Me.lblC160.Name = "lblC160"
        Me.lblC160.Size = New System.Drawing.Size(82, 21)
        Me.lblC160.TabIndex = 630
        Me.lblC160.Text = "組合商品"
        Me.lblC160.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC206
        '
        Me.LabelC206.BackColor = System.Drawing.Color.Transparent
        Me.LabelC206.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC206.ForeColor = System.Drawing.Color.Black
        Me.LabelC206.Location = New System.Drawing.Point(429, 22)
        Me.LabelC206.Name = "LabelC206"
        Me.LabelC206.Size = New System.Drawing.Size(146, 21)
        Me.LabelC206.TabIndex = 639
        Me.LabelC206.Text = "商品名稱字數過長"
        Me.LabelC206.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC25
        '
        Me.ComboC25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC25.FormattingEnabled = True
        Me.ComboC25.Location = New System.Drawing.Point(290, 49)
        Me.ComboC25.Name = "ComboC25"
        Me.ComboC25.Size = New System.Drawing.Size(106, 24)
        Me.ComboC25.TabIndex = 93
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(176, 51)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(109, 20)
        Me.Label19.TabIndex = 391
        Me.Label19.Text = "折扣備註"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ComboC264)
        Me.GroupBox3.Controls.Add(Me.Labelc179)
        Me.GroupBox3.Controls.Add(Me.ComboC179)
        Me.GroupBox3.Controls.Add(Me.ComboC255)
        Me.GroupBox3.Controls.Add(Me.Label99)
        Me.GroupBox3.Controls.Add(Me.ComboC168)
        Me.GroupBox3.Controls.Add(Me.btnPrnS)
        Me.GroupBox3.Controls.Add(Me.ComboC207)
        Me.GroupBox3.Controls.Add(Me.txtC76)
        Me.GroupBox3.Controls.Add(Me.LabelC76)
        Me.GroupBox3.Controls.Add(Me.LabelC207)
        Me.GroupBox3.Controls.Add(Me.ComboC58)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.ComboC166)
        Me.GroupBox3.Controls.Add(Me.Label73)
        Me.GroupBox3.Controls.Add(Me.ComboC144)
        Me.GroupBox3.Controls.Add(Me.ComboC31)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Label66)
        Me.GroupBox3.Controls.Add(Me.ComboC47)
        Me.GroupBox3.Controls.Add(Me.lblC58)
        Me.GroupBox3.Controls.Add(Me.Label21x)
        Me.GroupBox3.Controls.Add(Me.ComboC30)
        Me.GroupBox3.Controls.Add(Me.ComboC59)
        Me.GroupBox3.Controls.Add(Me.ComboC38)
        Me.GroupBox3.Controls.Add(Me.Label46)
        Me.GroupBox3.Controls.Add(Me.Label47)
        Me.GroupBox3.Controls.Add(Me.Label48)
        Me.GroupBox3.Controls.Add(Me.LabelC264)
        Me.GroupBox3.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(668, 232)
        Me.GroupBox3.TabIndex = 643
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "表頭表尾設定"
        '
        'ComboC264
        '
        Me.ComboC264.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC264.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC264.FormattingEnabled = True
        Me.ComboC264.Location = New System.Drawing.Point(343, 111)
        Me.ComboC264.Name = "ComboC264"
        Me.ComboC264.Size = New System.Drawing.Size(101, 24)
        Me.ComboC264.TabIndex = 651
        '
        'Labelc179
        '
        Me.Labelc179.BackColor = System.Drawing.Color.Transparent
        Me.Labelc179.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelc179.ForeColor = System.Drawing.Color.Black
        Me.Labelc179.Location = New System.Drawing.Point(424, 111)
        Me.Labelc179.Name = "Labelc179"
        Me.Labelc179.Size = New System.Drawing.Size(142, 21)
        Me.Labelc179.TabIndex = 647
        Me.Labelc179.Text = "感熱式每行幾字"
        Me.Labelc179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC179
        '
        Me.ComboC179.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC179.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC179.FormattingEnabled = True
        Me.ComboC179.Location = New System.Drawing.Point(573, 109)
        Me.ComboC179.Name = "ComboC179"
        Me.ComboC179.Size = New System.Drawing.Size(87, 24)
        Me.ComboC179.TabIndex = 648
        '
        'ComboC255
        '
        Me.ComboC255.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC255.FormattingEnabled = True
        Me.ComboC255.Location = New System.Drawing.Point(49, 51)
        Me.ComboC255.Name = "ComboC255"
        Me.ComboC255.Size = New System.Drawing.Size(183, 24)
        Me.ComboC255.TabIndex = 643
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(-35, 53)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(82, 21)
        Me.Label99.TabIndex = 644
        Me.Label99.Text = "表頭"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC168
        '
        Me.ComboC168.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC168.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC168.FormattingEnabled = True
        Me.ComboC168.Location = New System.Drawing.Point(49, 21)
        Me.ComboC168.Name = "ComboC168"
        Me.ComboC168.Size = New System.Drawing.Size(106, 24)
        Me.ComboC168.TabIndex = 633
        '
        'btnPrnS
        '
        Me.btnPrnS.Location = New System.Drawing.Point(3, 166)
        Me.btnPrnS.Name = "btnPrnS"
        Me.btnPrnS.Size = New System.Drawing.Size(75, 33)
        Me.btnPrnS.TabIndex = 618
        Me.btnPrnS.Text = "簽收欄"
        Me.btnPrnS.UseVisualStyleBackColor = True
        '
        'ComboC207
        '
        Me.ComboC207.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC207.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC207.FormattingEnabled = True
        Me.ComboC207.Location = New System.Drawing.Point(572, 79)
        Me.ComboC207.Name = "ComboC207"
        Me.ComboC207.Size = New System.Drawing.Size(87, 24)
        Me.ComboC207.TabIndex = 642
        '
        'txtC76
        '
        Me.txtC76.Location = New System.Drawing.Point(83, 141)
        Me.txtC76.MaxLength = 255
        Me.txtC76.Multiline = True
        Me.txtC76.Name = "txtC76"
        Me.txtC76.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC76.Size = New System.Drawing.Size(578, 77)
        Me.txtC76.TabIndex = 252
        '
        'LabelC76
        '
        Me.LabelC76.BackColor = System.Drawing.Color.Transparent
        Me.LabelC76.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC76.ForeColor = System.Drawing.Color.Black
        Me.LabelC76.Location = New System.Drawing.Point(6, 141)
        Me.LabelC76.Name = "LabelC76"
        Me.LabelC76.Size = New System.Drawing.Size(72, 20)
        Me.LabelC76.TabIndex = 251
        Me.LabelC76.Text = "頁尾加印"
        Me.LabelC76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC207
        '
        Me.LabelC207.BackColor = System.Drawing.Color.Transparent
        Me.LabelC207.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC207.ForeColor = System.Drawing.Color.Black
        Me.LabelC207.Location = New System.Drawing.Point(484, 80)
        Me.LabelC207.Name = "LabelC207"
        Me.LabelC207.Size = New System.Drawing.Size(82, 21)
        Me.LabelC207.TabIndex = 641
        Me.LabelC207.Text = "字體大小"
        Me.LabelC207.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC58
        '
        Me.ComboC58.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC58.FormattingEnabled = True
        Me.ComboC58.Location = New System.Drawing.Point(82, 81)
        Me.ComboC58.Name = "ComboC58"
        Me.ComboC58.Size = New System.Drawing.Size(150, 24)
        Me.ComboC58.TabIndex = 261
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(-5, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 21)
        Me.Label10.TabIndex = 634
        Me.Label10.Text = "單號"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC166
        '
        Me.ComboC166.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC166.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC166.FormattingEnabled = True
        Me.ComboC166.Location = New System.Drawing.Point(220, 21)
        Me.ComboC166.Name = "ComboC166"
        Me.ComboC166.Size = New System.Drawing.Size(87, 24)
        Me.ComboC166.TabIndex = 631
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(110, 23)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(109, 21)
        Me.Label73.TabIndex = 632
        Me.Label73.Text = "顧客碼"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC144
        '
        Me.ComboC144.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC144.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC144.FormattingEnabled = True
        Me.ComboC144.Location = New System.Drawing.Point(83, 111)
        Me.ComboC144.Name = "ComboC144"
        Me.ComboC144.Size = New System.Drawing.Size(150, 24)
        Me.ComboC144.TabIndex = 623
        '
        'ComboC31
        '
        Me.ComboC31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC31.FormattingEnabled = True
        Me.ComboC31.Location = New System.Drawing.Point(343, 80)
        Me.ComboC31.Name = "ComboC31"
        Me.ComboC31.Size = New System.Drawing.Size(106, 24)
        Me.ComboC31.TabIndex = 75
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(262, 82)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(82, 21)
        Me.Label21.TabIndex = 243
        Me.Label21.Text = "交易備註"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label66
        '
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.ForeColor = System.Drawing.Color.Black
        Me.Label66.Location = New System.Drawing.Point(-32, 115)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(109, 20)
        Me.Label66.TabIndex = 624
        Me.Label66.Text = "數據格式"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC47
        '
        Me.ComboC47.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC47.FormattingEnabled = True
        Me.ComboC47.Location = New System.Drawing.Point(394, 21)
        Me.ComboC47.Name = "ComboC47"
        Me.ComboC47.Size = New System.Drawing.Size(88, 24)
        Me.ComboC47.TabIndex = 250
        '
        'lblC58
        '
        Me.lblC58.BackColor = System.Drawing.Color.Transparent
        Me.lblC58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC58.ForeColor = System.Drawing.Color.Black
        Me.lblC58.Location = New System.Drawing.Point(-6, 85)
        Me.lblC58.Name = "lblC58"
        Me.lblC58.Size = New System.Drawing.Size(82, 21)
        Me.lblC58.TabIndex = 260
        Me.lblC58.Text = "金額顯示"
        Me.lblC58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21x
        '
        Me.Label21x.BackColor = System.Drawing.Color.Transparent
        Me.Label21x.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21x.ForeColor = System.Drawing.Color.Black
        Me.Label21x.Location = New System.Drawing.Point(278, 23)
        Me.Label21x.Name = "Label21x"
        Me.Label21x.Size = New System.Drawing.Size(109, 20)
        Me.Label21x.TabIndex = 249
        Me.Label21x.Text = "顧客備註"
        Me.Label21x.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC30
        '
        Me.ComboC30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC30.FormattingEnabled = True
        Me.ComboC30.Location = New System.Drawing.Point(573, 19)
        Me.ComboC30.Name = "ComboC30"
        Me.ComboC30.Size = New System.Drawing.Size(88, 24)
        Me.ComboC30.TabIndex = 612
        '
        'ComboC59
        '
        Me.ComboC59.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC59.FormattingEnabled = True
        Me.ComboC59.Location = New System.Drawing.Point(362, 51)
        Me.ComboC59.Name = "ComboC59"
        Me.ComboC59.Size = New System.Drawing.Size(87, 24)
        Me.ComboC59.TabIndex = 415
        '
        'ComboC38
        '
        Me.ComboC38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC38.FormattingEnabled = True
        Me.ComboC38.Location = New System.Drawing.Point(572, 49)
        Me.ComboC38.Name = "ComboC38"
        Me.ComboC38.Size = New System.Drawing.Size(87, 24)
        Me.ComboC38.TabIndex = 391
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(456, 21)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(109, 20)
        Me.Label46.TabIndex = 611
        Me.Label46.Text = "顧客統編"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label47
        '
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label47.ForeColor = System.Drawing.Color.Black
        Me.Label47.Location = New System.Drawing.Point(455, 51)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(109, 20)
        Me.Label47.TabIndex = 613
        Me.Label47.Text = "顧客發票抬頭"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(245, 53)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(109, 20)
        Me.Label48.TabIndex = 615
        Me.Label48.Text = "顧客聯絡地址"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC264
        '
        Me.LabelC264.BackColor = System.Drawing.Color.Transparent
        Me.LabelC264.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC264.ForeColor = System.Drawing.Color.Black
        Me.LabelC264.Location = New System.Drawing.Point(201, 113)
        Me.LabelC264.Name = "LabelC264"
        Me.LabelC264.Size = New System.Drawing.Size(144, 21)
        Me.LabelC264.TabIndex = 652
        Me.LabelC264.Text = "備註列印過長"
        Me.LabelC264.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(6, 7)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(109, 49)
        Me.Button3.TabIndex = 610
        Me.Button3.Text = "設定格式"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.Transparent
        Me.TabPage9.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage9.Controls.Add(Me.PanelS23)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(688, 366)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "購買明細列印"
        '
        'PanelS23
        '
        Me.PanelS23.BackColor = System.Drawing.Color.Transparent
        Me.PanelS23.Controls.Add(Me.ComboC371)
        Me.PanelS23.Controls.Add(Me.Label36)
        Me.PanelS23.Controls.Add(Me.TabControl5)
        Me.PanelS23.Controls.Add(Me.ComboC209)
        Me.PanelS23.Controls.Add(Me.LabelC209)
        Me.PanelS23.Controls.Add(Me.ComboC208)
        Me.PanelS23.Controls.Add(Me.LabelC208)
        Me.PanelS23.Controls.Add(Me.ComboC127)
        Me.PanelS23.Controls.Add(Me.ComboC80)
        Me.PanelS23.Controls.Add(Me.LabelC80)
        Me.PanelS23.Controls.Add(Me.ComboC132)
        Me.PanelS23.Controls.Add(Me.ComboC81)
        Me.PanelS23.Controls.Add(Me.ComboC131)
        Me.PanelS23.Controls.Add(Me.LabelC132)
        Me.PanelS23.Controls.Add(Me.ComboC130)
        Me.PanelS23.Controls.Add(Me.ComboC79)
        Me.PanelS23.Controls.Add(Me.LabelC130)
        Me.PanelS23.Controls.Add(Me.LabelC79)
        Me.PanelS23.Controls.Add(Me.LabelC131)
        Me.PanelS23.Controls.Add(Me.LabelC81)
        Me.PanelS23.Location = New System.Drawing.Point(14, 9)
        Me.PanelS23.Name = "PanelS23"
        Me.PanelS23.Size = New System.Drawing.Size(655, 354)
        Me.PanelS23.TabIndex = 72
        '
        'ComboC371
        '
        Me.ComboC371.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC371.FormattingEnabled = True
        Me.ComboC371.Location = New System.Drawing.Point(505, 71)
        Me.ComboC371.Name = "ComboC371"
        Me.ComboC371.Size = New System.Drawing.Size(88, 24)
        Me.ComboC371.TabIndex = 647
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(331, 73)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(167, 18)
        Me.Label36.TabIndex = 646
        Me.Label36.Text = "服務分開印"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl5
        '
        Me.TabControl5.Controls.Add(Me.TabPage11)
        Me.TabControl5.Controls.Add(Me.TabPage15)
        Me.TabControl5.Controls.Add(Me.TabPage16)
        Me.TabControl5.Location = New System.Drawing.Point(9, 197)
        Me.TabControl5.Name = "TabControl5"
        Me.TabControl5.SelectedIndex = 0
        Me.TabControl5.Size = New System.Drawing.Size(643, 154)
        Me.TabControl5.TabIndex = 645
        '
        'TabPage11
        '
        Me.TabPage11.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage11.Controls.Add(Me.ComboC297)
        Me.TabPage11.Controls.Add(Me.LabC297)
        Me.TabPage11.Controls.Add(Me.LinkUnC389)
        Me.TabPage11.Controls.Add(Me.LinkC389)
        Me.TabPage11.Controls.Add(Me.TxtC389)
        Me.TabPage11.Controls.Add(Me.ComboC386)
        Me.TabPage11.Controls.Add(Me.Label39)
        Me.TabPage11.Controls.Add(Me.ComboC377)
        Me.TabPage11.Controls.Add(Me.Label37)
        Me.TabPage11.Controls.Add(Me.ComboC374)
        Me.TabPage11.Controls.Add(Me.Label38)
        Me.TabPage11.Controls.Add(Me.LabC389)
        Me.TabPage11.Location = New System.Drawing.Point(4, 25)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(635, 125)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "服務印出一"
        Me.TabPage11.UseVisualStyleBackColor = True
        '
        'ComboC297
        '
        Me.ComboC297.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC297.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC297.FormattingEnabled = True
        Me.ComboC297.Location = New System.Drawing.Point(180, 68)
        Me.ComboC297.Name = "ComboC297"
        Me.ComboC297.Size = New System.Drawing.Size(125, 24)
        Me.ComboC297.TabIndex = 654
        '
        'LabC297
        '
        Me.LabC297.BackColor = System.Drawing.Color.Transparent
        Me.LabC297.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC297.ForeColor = System.Drawing.Color.Black
        Me.LabC297.Location = New System.Drawing.Point(-7, 69)
        Me.LabC297.Name = "LabC297"
        Me.LabC297.Size = New System.Drawing.Size(181, 21)
        Me.LabC297.TabIndex = 653
        Me.LabC297.Text = "服務名稱+備註每行幾字"
        Me.LabC297.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkUnC389
        '
        Me.LinkUnC389.AutoSize = True
        Me.LinkUnC389.BackColor = System.Drawing.Color.Transparent
        Me.LinkUnC389.ForeColor = System.Drawing.Color.Black
        Me.LinkUnC389.LinkColor = System.Drawing.Color.Navy
        Me.LinkUnC389.Location = New System.Drawing.Point(560, 12)
        Me.LinkUnC389.Name = "LinkUnC389"
        Me.LinkUnC389.Size = New System.Drawing.Size(72, 16)
        Me.LinkUnC389.TabIndex = 652
        Me.LinkUnC389.TabStop = True
        Me.LinkUnC389.Text = "取消分類"
        '
        'LinkC389
        '
        Me.LinkC389.AutoSize = True
        Me.LinkC389.BackColor = System.Drawing.Color.Transparent
        Me.LinkC389.ForeColor = System.Drawing.Color.Black
        Me.LinkC389.LinkColor = System.Drawing.Color.Navy
        Me.LinkC389.Location = New System.Drawing.Point(445, 12)
        Me.LinkC389.Name = "LinkC389"
        Me.LinkC389.Size = New System.Drawing.Size(104, 16)
        Me.LinkC389.TabIndex = 651
        Me.LinkC389.TabStop = True
        Me.LinkC389.Text = "印出服務分類"
        '
        'TxtC389
        '
        Me.TxtC389.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC389.Location = New System.Drawing.Point(492, 83)
        Me.TxtC389.Name = "TxtC389"
        Me.TxtC389.Size = New System.Drawing.Size(136, 22)
        Me.TxtC389.TabIndex = 649
        Me.TxtC389.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC389.Visible = False
        '
        'ComboC386
        '
        Me.ComboC386.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC386.FormattingEnabled = True
        Me.ComboC386.Location = New System.Drawing.Point(180, 98)
        Me.ComboC386.Name = "ComboC386"
        Me.ComboC386.Size = New System.Drawing.Size(213, 24)
        Me.ComboC386.TabIndex = 647
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(76, 101)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(98, 18)
        Me.Label39.TabIndex = 648
        Me.Label39.Text = "印表機"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC377
        '
        Me.ComboC377.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC377.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC377.FormattingEnabled = True
        Me.ComboC377.Location = New System.Drawing.Point(180, 36)
        Me.ComboC377.Name = "ComboC377"
        Me.ComboC377.Size = New System.Drawing.Size(125, 24)
        Me.ComboC377.TabIndex = 646
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Black
        Me.Label37.Location = New System.Drawing.Point(4, 37)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(170, 21)
        Me.Label37.TabIndex = 645
        Me.Label37.Text = "購買明細每筆分開列印"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC374
        '
        Me.ComboC374.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC374.FormattingEnabled = True
        Me.ComboC374.Location = New System.Drawing.Point(180, 6)
        Me.ComboC374.Name = "ComboC374"
        Me.ComboC374.Size = New System.Drawing.Size(213, 24)
        Me.ComboC374.TabIndex = 643
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(102, 9)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(72, 18)
        Me.Label38.TabIndex = 644
        Me.Label38.Text = "列印格式"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC389
        '
        Me.LabC389.BackColor = System.Drawing.Color.Transparent
        Me.LabC389.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC389.ForeColor = System.Drawing.Color.Black
        Me.LabC389.Location = New System.Drawing.Point(442, 35)
        Me.LabC389.Name = "LabC389"
        Me.LabC389.Size = New System.Drawing.Size(186, 80)
        Me.LabC389.TabIndex = 650
        Me.LabC389.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage15
        '
        Me.TabPage15.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage15.Controls.Add(Me.ComboC298)
        Me.TabPage15.Controls.Add(Me.LabC298)
        Me.TabPage15.Controls.Add(Me.LinkUnC390)
        Me.TabPage15.Controls.Add(Me.LinkC390)
        Me.TabPage15.Controls.Add(Me.TxtC390)
        Me.TabPage15.Controls.Add(Me.ComboC387)
        Me.TabPage15.Controls.Add(Me.Label41)
        Me.TabPage15.Controls.Add(Me.ComboC378)
        Me.TabPage15.Controls.Add(Me.Label42)
        Me.TabPage15.Controls.Add(Me.ComboC375)
        Me.TabPage15.Controls.Add(Me.Label43)
        Me.TabPage15.Controls.Add(Me.LabC390)
    End Sub


End Class
