Partial Class FrmOption
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.Label17.TabIndex = 618
        Me.Label17.Text = "傳真"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC37
        '
        Me.txtC37.Location = New System.Drawing.Point(466, 197)
        Me.txtC37.Name = "txtC37"
        Me.txtC37.Size = New System.Drawing.Size(121, 22)
        Me.txtC37.TabIndex = 18
        '
        'Label64
        '
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.ForeColor = System.Drawing.Color.Black
        Me.Label64.Location = New System.Drawing.Point(327, 265)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(160, 22)
        Me.Label64.TabIndex = 616
        Me.Label64.Text = "( 接收帳務簡訊 )"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC716
        '
        Me.txtC716.Location = New System.Drawing.Point(137, 265)
        Me.txtC716.Name = "txtC716"
        Me.txtC716.Size = New System.Drawing.Size(171, 22)
        Me.txtC716.TabIndex = 614
        '
        'Label62
        '
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label62.ForeColor = System.Drawing.Color.Black
        Me.Label62.Location = New System.Drawing.Point(6, 268)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(122, 22)
        Me.Label62.TabIndex = 613
        Me.Label62.Text = "帳務管理員手機"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC61
        '
        Me.txtC61.Location = New System.Drawing.Point(137, 229)
        Me.txtC61.Name = "txtC61"
        Me.txtC61.Size = New System.Drawing.Size(171, 22)
        Me.txtC61.TabIndex = 231
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(6, 232)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(122, 22)
        Me.Label35.TabIndex = 232
        Me.Label35.Text = "系統管理員手機"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.Location = New System.Drawing.Point(50, 48)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(80, 22)
        Me.Label41.TabIndex = 612
        Me.Label41.Text = "聯絡人"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.LinkLabel19)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.txtC91)
        Me.GroupBox1.Controls.Add(Me.txtC90)
        Me.GroupBox1.Controls.Add(Me.Label38)
        Me.GroupBox1.Controls.Add(Me.Label39)
        Me.GroupBox1.Location = New System.Drawing.Point(369, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(218, 147)
        Me.GroupBox1.TabIndex = 610
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "LOGO (單位:像素)"
        '
        'LinkLabel19
        '
        Me.LinkLabel19.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel19.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel19.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel19.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabel19.Location = New System.Drawing.Point(103, 119)
        Me.LinkLabel19.Name = "LinkLabel19"
        Me.LinkLabel19.Size = New System.Drawing.Size(44, 21)
        Me.LinkLabel19.TabIndex = 630
        Me.LinkLabel19.TabStop = True
        Me.LinkLabel19.Text = "清除"
        Me.LinkLabel19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(8, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(89, 90)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 604
        Me.PictureBox1.TabStop = False
        '
        'txtC91
        '
        Me.txtC91.Location = New System.Drawing.Point(102, 94)
        Me.txtC91.Name = "txtC91"
        Me.txtC91.Size = New System.Drawing.Size(45, 22)
        Me.txtC91.TabIndex = 609
        '
        'txtC90
        '
        Me.txtC90.Location = New System.Drawing.Point(53, 23)
        Me.txtC90.Name = "txtC90"
        Me.txtC90.Size = New System.Drawing.Size(45, 22)
        Me.txtC90.TabIndex = 607
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.ForeColor = System.Drawing.Color.Black
        Me.Label38.Location = New System.Drawing.Point(9, 25)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(39, 19)
        Me.Label38.TabIndex = 606
        Me.Label38.Text = "長(X)"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label39
        '
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label39.ForeColor = System.Drawing.Color.Black
        Me.Label39.Location = New System.Drawing.Point(105, 67)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(48, 19)
        Me.Label39.TabIndex = 608
        Me.Label39.Text = "高(Y)"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC72
        '
        Me.txtC72.Location = New System.Drawing.Point(136, 197)
        Me.txtC72.Name = "txtC72"
        Me.txtC72.Size = New System.Drawing.Size(222, 22)
        Me.txtC72.TabIndex = 611
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(368, 197)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(87, 22)
        Me.Label27.TabIndex = 230
        Me.Label27.Text = "統一編號"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC62
        '
        Me.txtC62.Location = New System.Drawing.Point(240, 628)
        Me.txtC62.Name = "txtC62"
        Me.txtC62.Size = New System.Drawing.Size(121, 22)
        Me.txtC62.TabIndex = 603
        Me.txtC62.Visible = False
        '
        'ComboC701
        '
        Me.ComboC701.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC701.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC701.FormattingEnabled = True
        Me.ComboC701.Location = New System.Drawing.Point(143, 13)
        Me.ComboC701.Name = "ComboC701"
        Me.ComboC701.Size = New System.Drawing.Size(154, 24)
        Me.ComboC701.TabIndex = 381
        Me.ComboC701.Visible = False
        '
        'lblC701
        '
        Me.lblC701.BackColor = System.Drawing.Color.Transparent
        Me.lblC701.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC701.ForeColor = System.Drawing.Color.Black
        Me.lblC701.Location = New System.Drawing.Point(31, 15)
        Me.lblC701.Name = "lblC701"
        Me.lblC701.Size = New System.Drawing.Size(104, 21)
        Me.lblC701.TabIndex = 382
        Me.lblC701.Text = "訂單出貨時"
        Me.lblC701.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblC701.Visible = False
        '
        'LinkC60
        '
        Me.LinkC60.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkC60.BackColor = System.Drawing.Color.Transparent
        Me.LinkC60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkC60.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkC60.LinkColor = System.Drawing.Color.Navy
        Me.LinkC60.Location = New System.Drawing.Point(120, 184)
        Me.LinkC60.Name = "LinkC60"
        Me.LinkC60.Size = New System.Drawing.Size(108, 21)
        Me.LinkC60.TabIndex = 615
        Me.LinkC60.TabStop = True
        Me.LinkC60.Text = "收款方式設定"
        '
        'LabelC103
        '
        Me.LabelC103.BackColor = System.Drawing.Color.Transparent
        Me.LabelC103.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC103.ForeColor = System.Drawing.Color.Black
        Me.LabelC103.Location = New System.Drawing.Point(30, 235)
        Me.LabelC103.Name = "LabelC103"
        Me.LabelC103.Size = New System.Drawing.Size(79, 21)
        Me.LabelC103.TabIndex = 614
        Me.LabelC103.Text = "銷售貨款"
        Me.LabelC103.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelC103.Visible = False
        '
        'LinkC109
        '
        Me.LinkC109.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkC109.BackColor = System.Drawing.Color.Transparent
        Me.LinkC109.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkC109.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkC109.LinkColor = System.Drawing.Color.Navy
        Me.LinkC109.Location = New System.Drawing.Point(216, 50)
        Me.LinkC109.Name = "LinkC109"
        Me.LinkC109.Size = New System.Drawing.Size(77, 21)
        Me.LinkC109.TabIndex = 613
        Me.LinkC109.TabStop = True
        Me.LinkC109.Text = "設定據點"
        Me.LinkC109.Visible = False
        '
        'Label51
        '
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label51.ForeColor = System.Drawing.Color.Black
        Me.Label51.Location = New System.Drawing.Point(759, 78)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(118, 21)
        Me.Label51.TabIndex = 400
        Me.Label51.Text = "財務模式"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label54
        '
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label54.ForeColor = System.Drawing.Color.Black
        Me.Label54.Location = New System.Drawing.Point(14, 48)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(97, 21)
        Me.Label54.TabIndex = 395
        Me.Label54.Text = "銷售據點"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC36
        '
        Me.ComboC36.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC36.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC36.FormattingEnabled = True
        Me.ComboC36.Location = New System.Drawing.Point(126, 14)
        Me.ComboC36.Name = "ComboC36"
        Me.ComboC36.Size = New System.Drawing.Size(178, 24)
        Me.ComboC36.TabIndex = 33
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(17, 17)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 21)
        Me.Label28.TabIndex = 391
        Me.Label28.Text = "交易單號"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC109
        '
        Me.ComboC109.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC109.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC109.FormattingEnabled = True
        Me.ComboC109.Location = New System.Drawing.Point(123, 45)
        Me.ComboC109.Name = "ComboC109"
        Me.ComboC109.Size = New System.Drawing.Size(87, 24)
        Me.ComboC109.TabIndex = 394
        '
        'ComboC103
        '
        Me.ComboC103.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC103.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC103.FormattingEnabled = True
        Me.ComboC103.Location = New System.Drawing.Point(123, 235)
        Me.ComboC103.Name = "ComboC103"
        Me.ComboC103.Size = New System.Drawing.Size(165, 24)
        Me.ComboC103.TabIndex = 404
        Me.ComboC103.Visible = False
        '
        'ComboC60
        '
        Me.ComboC60.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC60.FormattingEnabled = True
        Me.ComboC60.Location = New System.Drawing.Point(890, 73)
        Me.ComboC60.Name = "ComboC60"
        Me.ComboC60.Size = New System.Drawing.Size(166, 24)
        Me.ComboC60.TabIndex = 399
        '
        'ComboC46
        '
        Me.ComboC46.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC46.FormattingEnabled = True
        Me.ComboC46.Location = New System.Drawing.Point(851, 255)
        Me.ComboC46.Name = "ComboC46"
        Me.ComboC46.Size = New System.Drawing.Size(137, 24)
        Me.ComboC46.TabIndex = 393
        Me.ComboC46.Visible = False
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(769, 256)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(74, 20)
        Me.Label32.TabIndex = 392
        Me.Label32.Text = "支付方式"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Visible = False
        '
        'ComboC24
        '
        Me.ComboC24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC24.FormattingEnabled = True
        Me.ComboC24.Location = New System.Drawing.Point(114, 34)
        Me.ComboC24.Name = "ComboC24"
        Me.ComboC24.Size = New System.Drawing.Size(168, 24)
        Me.ComboC24.TabIndex = 41
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(20, 37)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 21)
        Me.Label18.TabIndex = 389
        Me.Label18.Text = "庫存為負數"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel5_1
        '
        Me.Panel5_1.BackColor = System.Drawing.Color.Transparent
        Me.Panel5_1.Controls.Add(Me.ComboC345)
        Me.Panel5_1.Controls.Add(Me.Label120)
        Me.Panel5_1.Controls.Add(Me.LinkLabel29)
        Me.Panel5_1.Controls.Add(Me.Label118)
        Me.Panel5_1.Controls.Add(Me.ComboC321)
        Me.Panel5_1.Controls.Add(Me.ComboC14)
        Me.Panel5_1.Controls.Add(Me.LL06_1)
        Me.Panel5_1.Controls.Add(Me.ComboC244)
        Me.Panel5_1.Controls.Add(Me.LinkLabel11)
        Me.Panel5_1.Controls.Add(Me.txtC44)
        Me.Panel5_1.Controls.Add(Me.ComboC70)
        Me.Panel5_1.Controls.Add(Me.CheckBox2)
        Me.Panel5_1.Controls.Add(Me.lblC70)
        Me.Panel5_1.Controls.Add(Me.lblC55)
        Me.Panel5_1.Controls.Add(Me.ComboC55)
        Me.Panel5_1.Controls.Add(Me.ComboC71)
        Me.Panel5_1.Controls.Add(Me.ComboC53)
        Me.Panel5_1.Controls.Add(Me.lblC44)
        Me.Panel5_1.Controls.Add(Me.ComboC13)
        Me.Panel5_1.Controls.Add(Me.Label9)
        Me.Panel5_1.Controls.Add(Me.lblC14)
        Me.Panel5_1.Controls.Add(Me.lblC53)
        Me.Panel5_1.Controls.Add(Me.lblC71)
        Me.Panel5_1.Controls.Add(Me.lblC44R)
        Me.Panel5_1.Controls.Add(Me.LinkLabel17)
        Me.Panel5_1.Location = New System.Drawing.Point(6, 3)
        Me.Panel5_1.Name = "Panel5_1"
        Me.Panel5_1.Size = New System.Drawing.Size(687, 196)
        Me.Panel5_1.TabIndex = 71
        '
        'ComboC345
        '
        Me.ComboC345.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC345.FormattingEnabled = True
        Me.ComboC345.Location = New System.Drawing.Point(433, 129)
        Me.ComboC345.Name = "ComboC345"
        Me.ComboC345.Size = New System.Drawing.Size(213, 24)
        Me.ComboC345.TabIndex = 664
        '
        'Label120
        '
        Me.Label120.BackColor = System.Drawing.Color.Transparent
        Me.Label120.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label120.ForeColor = System.Drawing.Color.Black
        Me.Label120.Location = New System.Drawing.Point(327, 131)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(98, 21)
        Me.Label120.TabIndex = 663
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
        Me.LinkLabel29.Location = New System.Drawing.Point(250, 132)
        Me.LinkLabel29.Name = "LinkLabel29"
        Me.LinkLabel29.Size = New System.Drawing.Size(82, 20)
        Me.LinkLabel29.TabIndex = 662
        Me.LinkLabel29.TabStop = True
        Me.LinkLabel29.Text = "商品標籤"
        '
        'Label118
        '
        Me.Label118.BackColor = System.Drawing.Color.Transparent
        Me.Label118.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label118.ForeColor = System.Drawing.Color.Black
        Me.Label118.Location = New System.Drawing.Point(9, 130)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(139, 21)
        Me.Label118.TabIndex = 661
        Me.Label118.Text = "商品標籤同步列印"
        Me.Label118.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC321
        '
        Me.ComboC321.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC321.FormattingEnabled = True
        Me.ComboC321.Location = New System.Drawing.Point(154, 129)
        Me.ComboC321.Name = "ComboC321"
        Me.ComboC321.Size = New System.Drawing.Size(81, 24)
        Me.ComboC321.TabIndex = 660
        '
        'LL06_1
        '
        Me.LL06_1.BackColor = System.Drawing.Color.Transparent
        Me.LL06_1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LL06_1.ForeColor = System.Drawing.Color.Red
        Me.LL06_1.Location = New System.Drawing.Point(156, 159)
        Me.LL06_1.Name = "LL06_1"
        Me.LL06_1.Size = New System.Drawing.Size(77, 24)
        Me.LL06_1.TabIndex = 649
        Me.LL06_1.Text = "<< 按此"
        Me.LL06_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LL06_1.Visible = False
        '
        'ComboC244
        '
        Me.ComboC244.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC244.FormattingEnabled = True
        Me.ComboC244.Location = New System.Drawing.Point(555, 34)
        Me.ComboC244.Name = "ComboC244"
        Me.ComboC244.Size = New System.Drawing.Size(115, 24)
        Me.ComboC244.TabIndex = 615
        '
        'LinkLabel11
        '
        Me.LinkLabel11.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel11.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel11.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel11.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel11.Location = New System.Drawing.Point(273, 8)
        Me.LinkLabel11.Name = "LinkLabel11"
        Me.LinkLabel11.Size = New System.Drawing.Size(45, 20)
        Me.LinkLabel11.TabIndex = 614
        Me.LinkLabel11.TabStop = True
        Me.LinkLabel11.Text = "?"
        Me.LinkLabel11.Visible = False
        '
        'txtC44
        '
        Me.txtC44.Location = New System.Drawing.Point(421, 5)
        Me.txtC44.Name = "txtC44"
        Me.txtC44.Size = New System.Drawing.Size(32, 22)
        Me.txtC44.TabIndex = 247
        Me.txtC44.Visible = False
        '
        'ComboC70
        '
        Me.ComboC70.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC70.FormattingEnabled = True
        Me.ComboC70.Location = New System.Drawing.Point(340, 66)
        Me.ComboC70.Name = "ComboC70"
        Me.ComboC70.Size = New System.Drawing.Size(213, 24)
        Me.ComboC70.TabIndex = 256
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(79, 32)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(136, 26)
        Me.CheckBox2.TabIndex = 387
        Me.CheckBox2.Text = "※列印內容設定"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'lblC70
        '
        Me.lblC70.BackColor = System.Drawing.Color.Transparent
        Me.lblC70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC70.ForeColor = System.Drawing.Color.Black
        Me.lblC70.Location = New System.Drawing.Point(234, 69)
        Me.lblC70.Name = "lblC70"
        Me.lblC70.Size = New System.Drawing.Size(98, 21)
        Me.lblC70.TabIndex = 254
        Me.lblC70.Text = "第二印表機"
        Me.lblC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC55
        '
        Me.lblC55.BackColor = System.Drawing.Color.Transparent
        Me.lblC55.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC55.ForeColor = System.Drawing.Color.Black
        Me.lblC55.Location = New System.Drawing.Point(12, 95)
        Me.lblC55.Name = "lblC55"
        Me.lblC55.Size = New System.Drawing.Size(72, 21)
        Me.lblC55.TabIndex = 259
        Me.lblC55.Text = "單據列印"
        Me.lblC55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC55
        '
        Me.ComboC55.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC55.FormattingEnabled = True
        Me.ComboC55.Location = New System.Drawing.Point(91, 91)
        Me.ComboC55.Name = "ComboC55"
        Me.ComboC55.Size = New System.Drawing.Size(119, 24)
        Me.ComboC55.TabIndex = 258
        '
        'ComboC71
        '
        Me.ComboC71.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC71.FormattingEnabled = True
        Me.ComboC71.Location = New System.Drawing.Point(340, 100)
        Me.ComboC71.Name = "ComboC71"
        Me.ComboC71.Size = New System.Drawing.Size(213, 24)
        Me.ComboC71.TabIndex = 257
        '
        'ComboC53
        '
        Me.ComboC53.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC53.FormattingEnabled = True
        Me.ComboC53.Location = New System.Drawing.Point(152, 60)
        Me.ComboC53.Name = "ComboC53"
        Me.ComboC53.Size = New System.Drawing.Size(75, 24)
        Me.ComboC53.TabIndex = 252
        '
        'lblC44
        '
        Me.lblC44.BackColor = System.Drawing.Color.Transparent
        Me.lblC44.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC44.ForeColor = System.Drawing.Color.Black
        Me.lblC44.Location = New System.Drawing.Point(317, 4)
        Me.lblC44.Name = "lblC44"
        Me.lblC44.Size = New System.Drawing.Size(110, 25)
        Me.lblC44.TabIndex = 246
        Me.lblC44.Text = "每頁列印明細"
        Me.lblC44.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblC44.Visible = False
        '
        'lblC14
        '
        Me.lblC14.BackColor = System.Drawing.Color.Transparent
        Me.lblC14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC14.ForeColor = System.Drawing.Color.Black
        Me.lblC14.Location = New System.Drawing.Point(235, 36)
        Me.lblC14.Name = "lblC14"
        Me.lblC14.Size = New System.Drawing.Size(98, 21)
        Me.lblC14.TabIndex = 253
        Me.lblC14.Text = "第一印表機"
        Me.lblC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC53
        '
        Me.lblC53.BackColor = System.Drawing.Color.Transparent
        Me.lblC53.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC53.ForeColor = System.Drawing.Color.Black
        Me.lblC53.Location = New System.Drawing.Point(3, 63)
        Me.lblC53.Name = "lblC53"
        Me.lblC53.Size = New System.Drawing.Size(143, 21)
        Me.lblC53.TabIndex = 251
        Me.lblC53.Text = "從多部印表機印出"
        Me.lblC53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC71
        '
        Me.lblC71.BackColor = System.Drawing.Color.Transparent
        Me.lblC71.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC71.ForeColor = System.Drawing.Color.Black
        Me.lblC71.Location = New System.Drawing.Point(234, 102)
        Me.lblC71.Name = "lblC71"
        Me.lblC71.Size = New System.Drawing.Size(98, 21)
        Me.lblC71.TabIndex = 255
        Me.lblC71.Text = "第三印表機"
        Me.lblC71.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC44R
        '
        Me.lblC44R.BackColor = System.Drawing.Color.Transparent
        Me.lblC44R.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC44R.ForeColor = System.Drawing.Color.Black
        Me.lblC44R.Location = New System.Drawing.Point(456, 6)
        Me.lblC44R.Name = "lblC44R"
        Me.lblC44R.Size = New System.Drawing.Size(228, 21)
        Me.lblC44R.TabIndex = 248
        Me.lblC44R.Text = "筆(A4為54筆,分頁異常在此調整)"
        Me.lblC44R.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblC44R.Visible = False
        '
        'LinkLabel17
        '
        Me.LinkLabel17.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel17.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel17.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.LinkLabel17.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel17.Location = New System.Drawing.Point(12, 164)
        Me.LinkLabel17.Name = "LinkLabel17"
        Me.LinkLabel17.Size = New System.Drawing.Size(142, 20)
        Me.LinkLabel17.TabIndex = 648
        Me.LinkLabel17.TabStop = True
        Me.LinkLabel17.Text = "超商取貨列印設定"
        '
        'ComboC255
        '
        Me.ComboC255.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC255.FormattingEnabled = True
        Me.ComboC255.Location = New System.Drawing.Point(53, 52)
        Me.ComboC255.Name = "ComboC255"
        Me.ComboC255.Size = New System.Drawing.Size(113, 24)
        Me.ComboC255.TabIndex = 633
        '
        'Label99
        '
        Me.Label99.BackColor = System.Drawing.Color.Transparent
        Me.Label99.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label99.ForeColor = System.Drawing.Color.Black
        Me.Label99.Location = New System.Drawing.Point(-35, 54)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(82, 21)
        Me.Label99.TabIndex = 634
        Me.Label99.Text = "表頭"
        Me.Label99.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelS41
        '
        Me.PanelS41.BackColor = System.Drawing.Color.Transparent
        Me.PanelS41.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PanelS41.Controls.Add(Me.Button3)
        Me.PanelS41.Controls.Add(Me.GroupBox5)
        Me.PanelS41.Controls.Add(Me.GroupBox4)
        Me.PanelS41.Location = New System.Drawing.Point(5, 60)
        Me.PanelS41.Name = "PanelS41"
        Me.PanelS41.Size = New System.Drawing.Size(695, 443)
        Me.PanelS41.TabIndex = 609
        Me.PanelS41.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(669, 0)
        Me.Button3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(21, 23)
        Me.Button3.TabIndex = 610
        Me.Button3.Text = "X"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.ComboC325)
        Me.GroupBox5.Controls.Add(Me.LabC325)
        Me.GroupBox5.Controls.Add(Me.ComboC330)
        Me.GroupBox5.Controls.Add(Me.ComboC43)
        Me.GroupBox5.Controls.Add(Me.labC330)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.ComboC172)
        Me.GroupBox5.Controls.Add(Me.ComboC242)
        Me.GroupBox5.Controls.Add(Me.lblC172)
        Me.GroupBox5.Controls.Add(Me.ComboC171)
        Me.GroupBox5.Controls.Add(Me.Label75)
        Me.GroupBox5.Controls.Add(Me.Label89)
        Me.GroupBox5.Controls.Add(Me.ComboC102)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.ComboC25)
        Me.GroupBox5.Controls.Add(Me.Label19)
        Me.GroupBox5.Controls.Add(Me.ComboC206)
        Me.GroupBox5.Controls.Add(Me.LabelC206)
        Me.GroupBox5.Controls.Add(Me.ComboC160)
        Me.GroupBox5.Controls.Add(Me.lblC160)
        Me.GroupBox5.Location = New System.Drawing.Point(0, 330)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(685, 109)
        Me.GroupBox5.TabIndex = 648
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "明細項目"
        '
        'ComboC325
        '
        Me.ComboC325.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC325.FormattingEnabled = True
        Me.ComboC325.Location = New System.Drawing.Point(488, 46)
        Me.ComboC325.Name = "ComboC325"
        Me.ComboC325.Size = New System.Drawing.Size(191, 24)
        Me.ComboC325.TabIndex = 647
        '
        'LabC325
        '
        Me.LabC325.BackColor = System.Drawing.Color.Transparent
        Me.LabC325.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC325.ForeColor = System.Drawing.Color.Black
        Me.LabC325.Location = New System.Drawing.Point(400, 48)
        Me.LabC325.Name = "LabC325"
        Me.LabC325.Size = New System.Drawing.Size(82, 21)
        Me.LabC325.TabIndex = 648
        Me.LabC325.Text = "維修材料"
        Me.LabC325.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC330
        '
        Me.ComboC330.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC330.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC330.FormattingEnabled = True
        Me.ComboC330.Location = New System.Drawing.Point(454, 78)
        Me.ComboC330.Name = "ComboC330"
        Me.ComboC330.Size = New System.Drawing.Size(77, 24)
        Me.ComboC330.TabIndex = 651
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(86, 18)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(108, 24)
        Me.ComboC43.TabIndex = 244
        '
        'labC330
        '
        Me.labC330.BackColor = System.Drawing.Color.Transparent
        Me.labC330.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.labC330.ForeColor = System.Drawing.Color.Black
        Me.labC330.Location = New System.Drawing.Point(400, 80)
        Me.labC330.Name = "labC330"
        Me.labC330.Size = New System.Drawing.Size(49, 21)
        Me.labC330.TabIndex = 652
        Me.labC330.Text = "架位"
        Me.labC330.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(-2, 21)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(82, 21)
        Me.Label30.TabIndex = 245
        Me.Label30.Text = "商品顯示"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC172
        '
        Me.ComboC172.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC172.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC172.FormattingEnabled = True
        Me.ComboC172.Location = New System.Drawing.Point(602, 78)
        Me.ComboC172.Name = "ComboC172"
        Me.ComboC172.Size = New System.Drawing.Size(77, 24)
        Me.ComboC172.TabIndex = 635
        '
        'ComboC242
        '
        Me.ComboC242.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC242.FormattingEnabled = True
        Me.ComboC242.Location = New System.Drawing.Point(87, 49)
        Me.ComboC242.Name = "ComboC242"
        Me.ComboC242.Size = New System.Drawing.Size(107, 24)
        Me.ComboC242.TabIndex = 645
        '
        'lblC172
        '
        Me.lblC172.BackColor = System.Drawing.Color.Transparent
        Me.lblC172.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC172.ForeColor = System.Drawing.Color.Black
        Me.lblC172.Location = New System.Drawing.Point(538, 80)
        Me.lblC172.Name = "lblC172"
        Me.lblC172.Size = New System.Drawing.Size(60, 21)
        Me.lblC172.TabIndex = 636
        Me.lblC172.Text = "服務員"
        Me.lblC172.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC171
        '
        Me.ComboC171.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC171.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC171.FormattingEnabled = True
        Me.ComboC171.Location = New System.Drawing.Point(286, 48)
        Me.ComboC171.Name = "ComboC171"
        Me.ComboC171.Size = New System.Drawing.Size(108, 24)
        Me.ComboC171.TabIndex = 633
        '
        'Label75
        '
        Me.Label75.BackColor = System.Drawing.Color.Transparent
        Me.Label75.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label75.ForeColor = System.Drawing.Color.Black
        Me.Label75.Location = New System.Drawing.Point(199, 50)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(82, 21)
        Me.Label75.TabIndex = 634
        Me.Label75.Text = "折扣%"
        Me.Label75.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label89
        '
        Me.Label89.BackColor = System.Drawing.Color.Transparent
        Me.Label89.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label89.ForeColor = System.Drawing.Color.Black
        Me.Label89.Location = New System.Drawing.Point(-10, 51)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(90, 21)
        Me.Label89.TabIndex = 646
        Me.Label89.Text = "明細序號"
        Me.Label89.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC102
        '
        Me.ComboC102.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC102.FormattingEnabled = True
        Me.ComboC102.Location = New System.Drawing.Point(286, 18)
        Me.ComboC102.Name = "ComboC102"
        Me.ComboC102.Size = New System.Drawing.Size(108, 24)
        Me.ComboC102.TabIndex = 616
        '
        'Label49
        '
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(199, 20)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(82, 21)
        Me.Label49.TabIndex = 617
        Me.Label49.Text = "商品單位"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC25
        '
        Me.ComboC25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC25.FormattingEnabled = True
        Me.ComboC25.Location = New System.Drawing.Point(286, 78)
        Me.ComboC25.Name = "ComboC25"
        Me.ComboC25.Size = New System.Drawing.Size(108, 24)
        Me.ComboC25.TabIndex = 93
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(199, 80)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(82, 21)
        Me.Label19.TabIndex = 391
        Me.Label19.Text = "折扣備註"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC206
        '
        Me.ComboC206.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC206.FormattingEnabled = True
        Me.ComboC206.Location = New System.Drawing.Point(552, 16)
        Me.ComboC206.Name = "ComboC206"
        Me.ComboC206.Size = New System.Drawing.Size(127, 24)
        Me.ComboC206.TabIndex = 638
        '
        'LabelC206
        '
        Me.LabelC206.BackColor = System.Drawing.Color.Transparent
        Me.LabelC206.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC206.ForeColor = System.Drawing.Color.Black
        Me.LabelC206.Location = New System.Drawing.Point(410, 19)
        Me.LabelC206.Name = "LabelC206"
        Me.LabelC206.Size = New System.Drawing.Size(137, 21)
        Me.LabelC206.TabIndex = 637
        Me.LabelC206.Text = "商品名稱字數過長"
        Me.LabelC206.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC160
        '
        Me.ComboC160.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC160.FormattingEnabled = True
        Me.ComboC160.Location = New System.Drawing.Point(87, 79)
        Me.ComboC160.Name = "ComboC160"
        Me.ComboC160.Size = New System.Drawing.Size(107, 24)
        Me.ComboC160.TabIndex = 627
        '
        'lblC160
        '
        Me.lblC160.BackColor = System.Drawing.Color.Transparent
        Me.lblC160.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC160.ForeColor = System.Drawing.Color.Black
        Me.lblC160.Location = New System.Drawing.Point(-2, 80)
        Me.lblC160.Name = "lblC160"
        Me.lblC160.Size = New System.Drawing.Size(82, 21)
        Me.lblC160.TabIndex = 628
        Me.lblC160.Text = "組合商品"
        Me.lblC160.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label125)
        Me.GroupBox4.Controls.Add(Me.ComboC402)
        Me.GroupBox4.Controls.Add(Me.ComboC362)
        Me.GroupBox4.Controls.Add(Me.Label124)
        Me.GroupBox4.Controls.Add(Me.LabelC76)
        Me.GroupBox4.Controls.Add(Me.LabelC264)
        Me.GroupBox4.Controls.Add(Me.ComboC264)
        Me.GroupBox4.Controls.Add(Me.LabelC179)
        Me.GroupBox4.Controls.Add(Me.ComboC179)
        Me.GroupBox4.Controls.Add(Me.ComboC166)
        Me.GroupBox4.Controls.Add(Me.Label70)
        Me.GroupBox4.Controls.Add(Me.ComboC168)
        Me.GroupBox4.Controls.Add(Me.ComboC255)
        Me.GroupBox4.Controls.Add(Me.ComboC58)
        Me.GroupBox4.Controls.Add(Me.ComboC240)
        Me.GroupBox4.Controls.Add(Me.Label88)
        Me.GroupBox4.Controls.Add(Me.LabelC207)
        Me.GroupBox4.Controls.Add(Me.ComboC207)
        Me.GroupBox4.Controls.Add(Me.ComboC239)
        Me.GroupBox4.Controls.Add(Me.Label87)
        Me.GroupBox4.Controls.Add(Me.Label73)
        Me.GroupBox4.Controls.Add(Me.btnPrnS)
        Me.GroupBox4.Controls.Add(Me.ComboC47)
        Me.GroupBox4.Controls.Add(Me.Label21x)
        Me.GroupBox4.Controls.Add(Me.txtC76)
        Me.GroupBox4.Controls.Add(Me.ComboC30)
        Me.GroupBox4.Controls.Add(Me.ComboC158)
        Me.GroupBox4.Controls.Add(Me.lblC158)
        Me.GroupBox4.Controls.Add(Me.Label46)
        Me.GroupBox4.Controls.Add(Me.lblC58)
        Me.GroupBox4.Controls.Add(Me.ComboC38)
        Me.GroupBox4.Controls.Add(Me.ComboC144)
        Me.GroupBox4.Controls.Add(Me.Label66)
        Me.GroupBox4.Controls.Add(Me.Label47)
        Me.GroupBox4.Controls.Add(Me.ComboC159)
        Me.GroupBox4.Controls.Add(Me.lblC159)
        Me.GroupBox4.Controls.Add(Me.ComboC31)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.ComboC59)
        Me.GroupBox4.Controls.Add(Me.Label48)
        Me.GroupBox4.Controls.Add(Me.Label99)
        Me.GroupBox4.Location = New System.Drawing.Point(5, 9)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(685, 315)
        Me.GroupBox4.TabIndex = 647
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "表頭表尾設定"
        '
        'Label125
        '
        Me.Label125.BackColor = System.Drawing.Color.Transparent
        Me.Label125.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label125.ForeColor = System.Drawing.Color.Black
        Me.Label125.Location = New System.Drawing.Point(428, 143)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(144, 21)
        Me.Label125.TabIndex = 653
        Me.Label125.Text = "發票號碼"
        Me.Label125.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC402
        '
        Me.ComboC402.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC402.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC402.FormattingEnabled = True
        Me.ComboC402.Location = New System.Drawing.Point(578, 140)
        Me.ComboC402.Name = "ComboC402"
        Me.ComboC402.Size = New System.Drawing.Size(87, 24)
        Me.ComboC402.TabIndex = 654
        '
        'ComboC362
        '
        Me.ComboC362.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC362.FormattingEnabled = True
        Me.ComboC362.Location = New System.Drawing.Point(473, 204)
        Me.ComboC362.Name = "ComboC362"
        Me.ComboC362.Size = New System.Drawing.Size(190, 24)
        Me.ComboC362.TabIndex = 651
        '
        'Label124
        '
        Me.Label124.BackColor = System.Drawing.Color.Transparent
        Me.Label124.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label124.ForeColor = System.Drawing.Color.Black
        Me.Label124.Location = New System.Drawing.Point(337, 207)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(135, 21)
        Me.Label124.TabIndex = 652
        Me.Label124.Text = "熱感應公司資訊"
        Me.Label124.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC76
        '
        Me.LabelC76.BackColor = System.Drawing.Color.Transparent
        Me.LabelC76.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC76.ForeColor = System.Drawing.Color.Black
        Me.LabelC76.Location = New System.Drawing.Point(40, 207)
        Me.LabelC76.Name = "LabelC76"
        Me.LabelC76.Size = New System.Drawing.Size(96, 21)
        Me.LabelC76.TabIndex = 251
        Me.LabelC76.Text = "▼頁尾加印"
        Me.LabelC76.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC264
        '
        Me.LabelC264.BackColor = System.Drawing.Color.Transparent
        Me.LabelC264.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC264.ForeColor = System.Drawing.Color.Black
        Me.LabelC264.Location = New System.Drawing.Point(124, 207)
        Me.LabelC264.Name = "LabelC264"
        Me.LabelC264.Size = New System.Drawing.Size(107, 21)
        Me.LabelC264.TabIndex = 650
        Me.LabelC264.Text = "，內容過長時"
        Me.LabelC264.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC264
        '
        Me.ComboC264.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC264.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC264.FormattingEnabled = True
        Me.ComboC264.Location = New System.Drawing.Point(234, 204)
        Me.ComboC264.Name = "ComboC264"
        Me.ComboC264.Size = New System.Drawing.Size(90, 24)
        Me.ComboC264.TabIndex = 649
        '
        'LabelC179
        '
        Me.LabelC179.BackColor = System.Drawing.Color.Transparent
        Me.LabelC179.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC179.ForeColor = System.Drawing.Color.Black
        Me.LabelC179.Location = New System.Drawing.Point(426, 177)
        Me.LabelC179.Name = "LabelC179"
        Me.LabelC179.Size = New System.Drawing.Size(144, 21)
        Me.LabelC179.TabIndex = 645
        Me.LabelC179.Text = "感熱式每行幾字"
        Me.LabelC179.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC179
        '
        Me.ComboC179.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC179.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC179.FormattingEnabled = True
        Me.ComboC179.Location = New System.Drawing.Point(576, 174)
        Me.ComboC179.Name = "ComboC179"
        Me.ComboC179.Size = New System.Drawing.Size(87, 24)
        Me.ComboC179.TabIndex = 646
        '
        'ComboC166
        '
        Me.ComboC166.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC166.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC166.FormattingEnabled = True
        Me.ComboC166.Location = New System.Drawing.Point(235, 22)
        Me.ComboC166.Name = "ComboC166"
        Me.ComboC166.Size = New System.Drawing.Size(87, 24)
        Me.ComboC166.TabIndex = 629
        '
        'Label70
        '
        Me.Label70.BackColor = System.Drawing.Color.Transparent
        Me.Label70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label70.ForeColor = System.Drawing.Color.Black
        Me.Label70.Location = New System.Drawing.Point(-36, 25)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(82, 21)
        Me.Label70.TabIndex = 632
        Me.Label70.Text = "單號"
        Me.Label70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC168
        '
        Me.ComboC168.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC168.FormattingEnabled = True
        Me.ComboC168.Location = New System.Drawing.Point(53, 23)
        Me.ComboC168.Name = "ComboC168"
        Me.ComboC168.Size = New System.Drawing.Size(113, 24)
        Me.ComboC168.TabIndex = 631
        '
        'ComboC58
        '
        Me.ComboC58.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC58.FormattingEnabled = True
        Me.ComboC58.Location = New System.Drawing.Point(84, 139)
        Me.ComboC58.Name = "ComboC58"
        Me.ComboC58.Size = New System.Drawing.Size(108, 24)
        Me.ComboC58.TabIndex = 261
        '
        'ComboC240
        '
        Me.ComboC240.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC240.FormattingEnabled = True
        Me.ComboC240.Location = New System.Drawing.Point(576, 110)
        Me.ComboC240.Name = "ComboC240"
        Me.ComboC240.Size = New System.Drawing.Size(88, 24)
        Me.ComboC240.TabIndex = 643
        '
        'Label88
        '
        Me.Label88.BackColor = System.Drawing.Color.Transparent
        Me.Label88.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label88.ForeColor = System.Drawing.Color.Black
        Me.Label88.Location = New System.Drawing.Point(468, 113)
        Me.Label88.Name = "Label88"
        Me.Label88.Size = New System.Drawing.Size(105, 21)
        Me.Label88.TabIndex = 644
        Me.Label88.Text = "物流備註二"
        Me.Label88.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC207
        '
        Me.LabelC207.BackColor = System.Drawing.Color.Transparent
        Me.LabelC207.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC207.ForeColor = System.Drawing.Color.Black
        Me.LabelC207.Location = New System.Drawing.Point(244, 145)
        Me.LabelC207.Name = "LabelC207"
        Me.LabelC207.Size = New System.Drawing.Size(82, 21)
        Me.LabelC207.TabIndex = 639
        Me.LabelC207.Text = "字體大小"
        Me.LabelC207.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC207
        '
        Me.ComboC207.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC207.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC207.FormattingEnabled = True
        Me.ComboC207.Location = New System.Drawing.Point(333, 143)
        Me.ComboC207.Name = "ComboC207"
        Me.ComboC207.Size = New System.Drawing.Size(87, 24)
        Me.ComboC207.TabIndex = 640
        '
        'ComboC239
        '
        Me.ComboC239.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC239.FormattingEnabled = True
        Me.ComboC239.Location = New System.Drawing.Point(334, 112)
        Me.ComboC239.Name = "ComboC239"
        Me.ComboC239.Size = New System.Drawing.Size(88, 24)
        Me.ComboC239.TabIndex = 641
        '
        'Label87
        '
        Me.Label87.BackColor = System.Drawing.Color.Transparent
        Me.Label87.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label87.ForeColor = System.Drawing.Color.Black
        Me.Label87.Location = New System.Drawing.Point(237, 115)
        Me.Label87.Name = "Label87"
        Me.Label87.Size = New System.Drawing.Size(90, 21)
        Me.Label87.TabIndex = 642
        Me.Label87.Text = "物流備註一"
        Me.Label87.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label73
        '
        Me.Label73.BackColor = System.Drawing.Color.Transparent
        Me.Label73.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.ForeColor = System.Drawing.Color.Black
        Me.Label73.Location = New System.Drawing.Point(123, 23)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(109, 21)
        Me.Label73.TabIndex = 630
        Me.Label73.Text = "顧客碼"
        Me.Label73.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPrnS
        '
        Me.btnPrnS.Location = New System.Drawing.Point(11, 232)
        Me.btnPrnS.Name = "btnPrnS"
        Me.btnPrnS.Size = New System.Drawing.Size(33, 77)
        Me.btnPrnS.TabIndex = 618
        Me.btnPrnS.Text = "簽收欄"
        Me.btnPrnS.UseVisualStyleBackColor = True
        '
        'ComboC47
        '
        Me.ComboC47.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC47.FormattingEnabled = True
        Me.ComboC47.Location = New System.Drawing.Point(405, 21)
        Me.ComboC47.Name = "ComboC47"
        Me.ComboC47.Size = New System.Drawing.Size(88, 24)
        Me.ComboC47.TabIndex = 250
        '
        'Label21x
        '
        Me.Label21x.BackColor = System.Drawing.Color.Transparent
        Me.Label21x.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21x.ForeColor = System.Drawing.Color.Black
        Me.Label21x.Location = New System.Drawing.Point(291, 23)
        Me.Label21x.Name = "Label21x"
        Me.Label21x.Size = New System.Drawing.Size(109, 21)
        Me.Label21x.TabIndex = 249
        Me.Label21x.Text = "顧客備註"
        Me.Label21x.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC76
        '
        Me.txtC76.Location = New System.Drawing.Point(51, 232)
        Me.txtC76.MaxLength = 2000
        Me.txtC76.Multiline = True
        Me.txtC76.Name = "txtC76"
        Me.txtC76.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC76.Size = New System.Drawing.Size(614, 78)
        Me.txtC76.TabIndex = 252
        '
        'ComboC30
        '
        Me.ComboC30.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC30.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC30.FormattingEnabled = True
        Me.ComboC30.Location = New System.Drawing.Point(576, 20)
        Me.ComboC30.Name = "ComboC30"
        Me.ComboC30.Size = New System.Drawing.Size(88, 24)
        Me.ComboC30.TabIndex = 612
        '
        'ComboC158
        '
        Me.ComboC158.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC158.FormattingEnabled = True
        Me.ComboC158.Location = New System.Drawing.Point(576, 79)
        Me.ComboC158.Name = "ComboC158"
        Me.ComboC158.Size = New System.Drawing.Size(88, 24)
        Me.ComboC158.TabIndex = 623
        '
        'lblC158
        '
        Me.lblC158.BackColor = System.Drawing.Color.Transparent
        Me.lblC158.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC158.ForeColor = System.Drawing.Color.Black
        Me.lblC158.Location = New System.Drawing.Point(464, 82)
        Me.lblC158.Name = "lblC158"
        Me.lblC158.Size = New System.Drawing.Size(109, 21)
        Me.lblC158.TabIndex = 624
        Me.lblC158.Text = "訂單訂購人"
        Me.lblC158.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(499, 23)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(72, 21)
        Me.Label46.TabIndex = 611
        Me.Label46.Text = "顧客統編"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC58
        '
        Me.lblC58.BackColor = System.Drawing.Color.Transparent
        Me.lblC58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC58.ForeColor = System.Drawing.Color.Black
        Me.lblC58.Location = New System.Drawing.Point(6, 141)
        Me.lblC58.Name = "lblC58"
        Me.lblC58.Size = New System.Drawing.Size(73, 21)
        Me.lblC58.TabIndex = 260
        Me.lblC58.Text = "金額顯示"
        Me.lblC58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC38
        '
        Me.ComboC38.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC38.FormattingEnabled = True
        Me.ComboC38.Location = New System.Drawing.Point(576, 49)
        Me.ComboC38.Name = "ComboC38"
        Me.ComboC38.Size = New System.Drawing.Size(87, 24)
        Me.ComboC38.TabIndex = 391
        '
        'ComboC144
        '
        Me.ComboC144.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    End Sub

End Class
