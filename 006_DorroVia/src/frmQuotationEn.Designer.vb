Partial Class frmQuotationEn
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為設計工具所需的程序
    '   您可以使用設計工具進行修改
    '   這之前請不要試著使用編輯器進行修改
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.panOut = New System.Windows.Forms.Panel()
        Me.TxtMoney = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtBackDay = New System.Windows.Forms.TextBox()
        Me.linkQry = New System.Windows.Forms.LinkLabel()
        Me.linkC45 = New System.Windows.Forms.LinkLabel()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.TxtC77 = New System.Windows.Forms.TextBox()
        Me.LabC77 = New System.Windows.Forms.Label()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.txtPS1 = New System.Windows.Forms.TextBox()
        Me.txtPS = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.TxtC59 = New System.Windows.Forms.TextBox()
        Me.TxtC60 = New System.Windows.Forms.TextBox()
        Me.Labelmsg3 = New System.Windows.Forms.Label()
        Me.LabC59 = New System.Windows.Forms.Label()
        Me.LinkTax2 = New System.Windows.Forms.LinkLabel()
        Me.cmdItem = New System.Windows.Forms.ToolStripButton()
        Me.Ccopy = New System.Windows.Forms.ToolStripButton()
        Me.txtC66 = New System.Windows.Forms.TextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.txtC42 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.TxtC62 = New System.Windows.Forms.TextBox()
        Me.TxtC58 = New System.Windows.Forms.TextBox()
        Me.TxtC57 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtC56 = New System.Windows.Forms.TextBox()
        Me.TxtC55 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC54 = New System.Windows.Forms.TextBox()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LinkC37 = New System.Windows.Forms.LinkLabel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtC78 = New System.Windows.Forms.TextBox()
        Me.TxtC79 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txttax3 = New System.Windows.Forms.TextBox()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.Txttax2 = New System.Windows.Forms.TextBox()
        Me.Txttax1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtC46 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.LinkTax3 = New System.Windows.Forms.LinkLabel()
        Me.Labeltax3 = New System.Windows.Forms.Label()
        Me.Labeltax2 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.panC705 = New System.Windows.Forms.Panel()
        Me.lKC705C = New System.Windows.Forms.LinkLabel()
        Me.TxtC04Card = New System.Windows.Forms.TextBox()
        Me.PanelC108 = New System.Windows.Forms.Panel()
        Me.linkC60 = New System.Windows.Forms.LinkLabel()
        Me.LabelC60 = New System.Windows.Forms.Label()
        Me.txtC76 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabelEMAIL = New System.Windows.Forms.LinkLabel()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.lblC75 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.LabelC05 = New System.Windows.Forms.Label()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtC46P = New System.Windows.Forms.TextBox()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtC50 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.TxtC51 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtC38 = New System.Windows.Forms.TextBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TxtC40 = New System.Windows.Forms.TextBox()
        Me.TxtC41 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.TxtC49 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC39 = New System.Windows.Forms.TextBox()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cmdsercut = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdprocut = New System.Windows.Forms.ToolStripButton()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.TxtC53 = New System.Windows.Forms.TextBox()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.LabeC45S = New System.Windows.Forms.Label()
        Me.ComboC45S = New System.Windows.Forms.ComboBox()
        Me.LabeC58 = New System.Windows.Forms.Label()
        Me.LabC45 = New System.Windows.Forms.Label()
        Me.TimerFIX = New System.Windows.Forms.Timer(Me.components)
        Me.LKC03 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOut.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.panC705.SuspendLayout()
        Me.PanelC108.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'myRS
        '
        '
        'panOut
        '
        Me.panOut.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.TxtMoney)
        Me.panOut.Controls.Add(Me.Label32)
        Me.panOut.Controls.Add(Me.btnOut2)
        Me.panOut.Controls.Add(Me.Button1)
        Me.panOut.Controls.Add(Me.Label35)
        Me.panOut.Controls.Add(Me.TxtBackDay)
        Me.panOut.ForeColor = System.Drawing.Color.Black
        Me.panOut.Location = New System.Drawing.Point(ItemColC24, 609)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(314, 128)
        Me.panOut.TabIndex = 554
        Me.panOut.Visible = False
        '
        'TxtMoney
        '
        Me.TxtMoney.Location = New System.Drawing.Point(42, 93)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Size = New System.Drawing.Size(131, 22)
        Me.TxtMoney.TabIndex = 358
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(ItemColOrd, 66)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(51, ItemColA03)
        Me.Label32.TabIndex = 357
        Me.Label32.Text = "訂金"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnOut2
        '
        Me.btnOut2.BackColor = System.Drawing.Color.Transparent
        Me.btnOut2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut2.FlatAppearance.BorderSize = 0
        Me.btnOut2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut2.ForeColor = System.Drawing.Color.Black
        Me.btnOut2.Location = New System.Drawing.Point(191, 50)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(92, 48)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "轉訂單"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(269, 3)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(ItemColDefAmt, ItemColC23)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label35
        '
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.Black
        Me.Label35.Location = New System.Drawing.Point(ItemColOrd, 8)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(83, ItemColA03)
        Me.Label35.TabIndex = 212
        Me.Label35.Text = "訂單日期"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtBackDay
        '
        Me.TxtBackDay.Location = New System.Drawing.Point(42, ItemColC26)
        Me.TxtBackDay.Name = "TxtBackDay"
        Me.TxtBackDay.Size = New System.Drawing.Size(131, 22)
        Me.TxtBackDay.TabIndex = 350
        '
        'linkQry
        '
        Me.linkQry.BackColor = System.Drawing.Color.Transparent
        Me.linkQry.ForeColor = System.Drawing.Color.Black
        Me.linkQry.LinkColor = System.Drawing.Color.Navy
        Me.linkQry.Location = New System.Drawing.Point(395, 246)
        Me.linkQry.Name = "linkQry"
        Me.linkQry.Size = New System.Drawing.Size(53, 22)
        Me.linkQry.TabIndex = 553
        Me.linkQry.TabStop = True
        Me.linkQry.Text = "查看"
        Me.linkQry.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkQry.Visible = False
        '
        'linkC45
        '
        Me.linkC45.BackColor = System.Drawing.Color.Transparent
        Me.linkC45.ForeColor = System.Drawing.Color.Black
        Me.linkC45.LinkColor = System.Drawing.Color.Navy
        Me.linkC45.Location = New System.Drawing.Point(395, 246)
        Me.linkC45.Name = "linkC45"
        Me.linkC45.Size = New System.Drawing.Size(58, 22)
        Me.linkC45.TabIndex = 552
        Me.linkC45.TabStop = True
        Me.linkC45.Text = "轉訂單"
        Me.linkC45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkC45.Visible = False
        '
        'PrintDocument3
        '
        Me.PrintDocument3.DocumentName = "列印帳單"
        '
        'TxtC77
        '
        Me.TxtC77.ForeColor = System.Drawing.Color.Black
        Me.TxtC77.Location = New System.Drawing.Point(485, 2)
        Me.TxtC77.Name = "TxtC77"
        Me.TxtC77.Size = New System.Drawing.Size(76, 22)
        Me.TxtC77.TabIndex = 549
        Me.TxtC77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC77
        '
        Me.LabC77.BackColor = System.Drawing.Color.Transparent
        Me.LabC77.ForeColor = System.Drawing.Color.Black
        Me.LabC77.Location = New System.Drawing.Point(400, 2)
        Me.LabC77.Name = "LabC77"
        Me.LabC77.Size = New System.Drawing.Size(77, 22)
        Me.LabC77.TabIndex = 551
        Me.LabC77.Text = "運費支出"
        Me.LabC77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDocument2
        '
        Me.PrintDocument2.DocumentName = "列印帳單"
        '
        'txtPS1
        '
        Me.txtPS1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS1.ForeColor = System.Drawing.Color.Black
        Me.txtPS1.Location = New System.Drawing.Point(575, 284)
        Me.txtPS1.Multiline = True
        Me.txtPS1.Name = "txtPS1"
        Me.txtPS1.ReadOnly = True
        Me.txtPS1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS1.Size = New System.Drawing.Size(170, 73)
        Me.txtPS1.TabIndex = 559
        '
        'txtPS
        '
        Me.txtPS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS.ForeColor = System.Drawing.Color.Black
        Me.txtPS.Location = New System.Drawing.Point(390, 284)
        Me.txtPS.Multiline = True
        Me.txtPS.Name = "txtPS"
        Me.txtPS.ReadOnly = True
        Me.txtPS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS.Size = New System.Drawing.Size(183, 73)
        Me.txtPS.TabIndex = 558
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.Black
        Me.Label34.Location = New System.Drawing.Point(202, 2)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(58, 22)
        Me.Label34.TabIndex = 404
        Me.Label34.Text = "物流商"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC59
        '
        Me.TxtC59.ForeColor = System.Drawing.Color.Black
        Me.TxtC59.Location = New System.Drawing.Point(260, 2)
        Me.TxtC59.Name = "TxtC59"
        Me.TxtC59.Size = New System.Drawing.Size(69, 22)
        Me.TxtC59.TabIndex = 403
        Me.TxtC59.Text = "123456"
        '
        'TxtC60
        '
        Me.TxtC60.ForeColor = System.Drawing.Color.Black
        Me.TxtC60.Location = New System.Drawing.Point(89, 3)
        Me.TxtC60.Name = "TxtC60"
        Me.TxtC60.Size = New System.Drawing.Size(110, 22)
        Me.TxtC60.TabIndex = 405
        Me.TxtC60.Text = "123456789012"
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.ForeColor = System.Drawing.Color.Black
        Me.Labelmsg3.Location = New System.Drawing.Point(226, 66)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(189, 19)
        Me.Labelmsg3.TabIndex = 548
        Me.Labelmsg3.Text = "請按【查詢】或【新增】"
        Me.Labelmsg3.Visible = False
        '
        'LabC59
        '
        Me.LabC59.BackColor = System.Drawing.Color.Transparent
        Me.LabC59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC59.ForeColor = System.Drawing.Color.Black
        Me.LabC59.Location = New System.Drawing.Point(262, ItemColA03)
        Me.LabC59.Name = "LabC59"
        Me.LabC59.Size = New System.Drawing.Size(294, 20)
        Me.LabC59.TabIndex = 408
        Me.LabC59.Text = "xxxx,貨到收款"
        Me.LabC59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkTax2
        '
        Me.LinkTax2.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax2.ForeColor = System.Drawing.Color.Black
        Me.LinkTax2.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax2.Location = New System.Drawing.Point(ItemColA03, 273)
        Me.LinkTax2.Name = "LinkTax2"
        Me.LinkTax2.Size = New System.Drawing.Size(89, 22)
        Me.LinkTax2.TabIndex = 414
        Me.LinkTax2.TabStop = True
        Me.LinkTax2.Text = "稅額"
        Me.LinkTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdItem
        '
        Me.cmdItem.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdItem.ForeColor = System.Drawing.Color.White
        Me.cmdItem.Image = My.Resources.Resources._7_27
        Me.cmdItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdItem.Name = "cmdItem"
        Me.cmdItem.Size = New System.Drawing.Size(64, 57)
        Me.cmdItem.Text = "配對折扣"
        Me.cmdItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdItem.ToolTipText = "配對折扣"
        '
        'Ccopy
        '
        Me.Ccopy.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ccopy.ForeColor = System.Drawing.Color.White
        Me.Ccopy.Image = My.Resources.Resources.report_magnify
        Me.Ccopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Ccopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Ccopy.Name = "Ccopy"
        Me.Ccopy.Size = New System.Drawing.Size(64, 59)
        Me.Ccopy.Text = "歷史代入"
        Me.Ccopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Ccopy.ToolTipText = "歷史代入"
        '
        'txtC66
        '
        Me.txtC66.ForeColor = System.Drawing.Color.Black
        Me.txtC66.Location = New System.Drawing.Point(878, 128)
        Me.txtC66.Name = "txtC66"
        Me.txtC66.Size = New System.Drawing.Size(115, 22)
        Me.txtC66.TabIndex = 540
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'txtC42
        '
        Me.txtC42.ForeColor = System.Drawing.Color.Black
        Me.txtC42.Location = New System.Drawing.Point(630, 216)
        Me.txtC42.Name = "txtC42"
        Me.txtC42.Size = New System.Drawing.Size(365, 22)
        Me.txtC42.TabIndex = 547
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(535, 215)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, ItemColA03)
        Me.Label15.TabIndex = 546
        Me.Label15.Text = "收件人email"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(445, 407)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 545
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.ForeColor = System.Drawing.Color.Black
        Me.LabelMSG.Location = New System.Drawing.Point(790, 98)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(122, 18)
        Me.LabelMSG.TabIndex = 544
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(767, 127)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, ItemColA03)
        Me.Label2.TabIndex = 541
        Me.Label2.Text = "訂購人傳真"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(778, 99)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(94, ItemColA03)
        Me.LabC63.TabIndex = 537
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.Location = New System.Drawing.Point(123, 162)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(76, 22)
        Me.TxtC10.TabIndex = 189
        Me.TxtC10.TabStop = False
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC11
        '
        Me.TxtC11.Location = New System.Drawing.Point(123, 132)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(76, 22)
        Me.TxtC11.TabIndex = 191
        Me.TxtC11.TabStop = False
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmdPAdd
        '
        Me.cmdPAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPAdd.ForeColor = System.Drawing.Color.White
        Me.cmdPAdd.Image = My.Resources.Resources.Shopping_bag1
        Me.cmdPAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPAdd.Name = "cmdPAdd"
        Me.cmdPAdd.Size = New System.Drawing.Size(64, 57)
        Me.cmdPAdd.Text = "商品新增"
        Me.cmdPAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.ForeColor = System.Drawing.Color.Black
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(878, 99)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(117, ItemColA03)
        Me.ComboC63.TabIndex = 536
        '
        'TxtC62
        '
        Me.TxtC62.ForeColor = System.Drawing.Color.Black
        Me.TxtC62.Location = New System.Drawing.Point(330, 2)
        Me.TxtC62.Name = "TxtC62"
        Me.TxtC62.Size = New System.Drawing.Size(63, 22)
        Me.TxtC62.TabIndex = 407
        '
        'TxtC58
        '
        Me.TxtC58.ForeColor = System.Drawing.Color.Black
        Me.TxtC58.Location = New System.Drawing.Point(758, 186)
        Me.TxtC58.Name = "TxtC58"
        Me.TxtC58.Size = New System.Drawing.Size(ItemColC25, 22)
        Me.TxtC58.TabIndex = 534
        '
        'TxtC57
        '
        Me.TxtC57.ForeColor = System.Drawing.Color.Black
        Me.TxtC57.Location = New System.Drawing.Point(630, 157)
        Me.TxtC57.Name = "TxtC57"
        Me.TxtC57.Size = New System.Drawing.Size(115, 22)
        Me.TxtC57.TabIndex = 532
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(551, 156)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(78, ItemColA03)
        Me.Label31.TabIndex = 533
        Me.Label31.Text = "付款備註"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC56
        '
        Me.TxtC56.ForeColor = System.Drawing.Color.Black
        Me.TxtC56.Location = New System.Drawing.Point(339, 157)
        Me.TxtC56.Name = "TxtC56"
        Me.TxtC56.Size = New System.Drawing.Size(196, 22)
        Me.TxtC56.TabIndex = 530
        '
        'TxtC55
        '
        Me.TxtC55.ForeColor = System.Drawing.Color.Black
        Me.TxtC55.Location = New System.Drawing.Point(86, 157)
        Me.TxtC55.Name = "TxtC55"
        Me.TxtC55.Size = New System.Drawing.Size(121, 22)
        Me.TxtC55.TabIndex = 528
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 156)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, ItemColA03)
        Me.Label18.TabIndex = 529
        Me.Label18.Text = "統一編號"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(373, 403)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 22)
        Me.Label13.TabIndex = 503
        Me.Label13.Text = "卡券抵扣"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 284)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 22)
        Me.Label6.TabIndex = 511
        Me.Label6.Text = "報價備註"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 71)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 22)
        Me.Label4.TabIndex = 509
        Me.Label4.Text = "報價單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(373, 530)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 22)
        Me.Label12.TabIndex = 501
        Me.Label12.Text = "支付刷卡"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'TxtC12
        '
        Me.TxtC12.ForeColor = System.Drawing.Color.Black
        Me.TxtC12.Location = New System.Drawing.Point(452, 530)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(76, 22)
        Me.TxtC12.TabIndex = 502
        Me.TxtC12.TabStop = False
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC12.Visible = False
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(452, 403)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(76, 22)
        Me.TxtC14.TabIndex = 504
        Me.TxtC14.TabStop = False
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC14.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(373, 555)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 22)
        Me.Label11.TabIndex = 499
        Me.Label11.Text = "支付現金"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'TxtC13
        '
        Me.TxtC13.ForeColor = System.Drawing.Color.Black
        Me.TxtC13.Location = New System.Drawing.Point(452, 555)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(76, 22)
        Me.TxtC13.TabIndex = 500
        Me.TxtC13.TabStop = False
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC13.Visible = False
        '
        'TxtC24
        '
        Me.TxtC24.ForeColor = System.Drawing.Color.Black
        Me.TxtC24.Location = New System.Drawing.Point(554, 571)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(121, 22)
        Me.TxtC24.TabIndex = 510
        Me.TxtC24.TabStop = False
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC24.Visible = False
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(86, 71)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 477
        '
        'TxtC54
        '
        Me.TxtC54.ForeColor = System.Drawing.Color.Black
        Me.TxtC54.Location = New System.Drawing.Point(444, 71)
        Me.TxtC54.Name = "TxtC54"
        Me.TxtC54.Size = New System.Drawing.Size(50, 22)
        Me.TxtC54.TabIndex = 479
        Me.TxtC54.TabStop = False
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.ForeColor = System.Drawing.Color.Black
        Me.lbl_B39.Location = New System.Drawing.Point(296, 438)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, ItemColC16)
        Me.lbl_B39.TabIndex = 515
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.LabEditEND)
        Me.GroupBox1.Controls.Add(Me.LinkC37)
        Me.GroupBox1.Controls.Add(Me.Label36)
        Me.GroupBox1.Controls.Add(Me.TxtC78)
        Me.GroupBox1.Controls.Add(Me.TxtC79)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Txttax3)
        Me.GroupBox1.Controls.Add(Me.TxtC36)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TxtC35)
        Me.GroupBox1.Controls.Add(Me.Txttax2)
        Me.GroupBox1.Controls.Add(Me.Txttax1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtC15)
        Me.GroupBox1.Controls.Add(Me.Labeltax1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtC10)
        Me.GroupBox1.Controls.Add(Me.TxtC11)
        Me.GroupBox1.Controls.Add(Me.txtC46)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.LinkTax3)
        Me.GroupBox1.Controls.Add(Me.Labeltax3)
        Me.GroupBox1.Controls.Add(Me.LinkTax2)
        Me.GroupBox1.Controls.Add(Me.Labeltax2)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(801, 349)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(208, 392)
        Me.GroupBox1.TabIndex = 494
        Me.GroupBox1.TabStop = False
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(12, 270)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(64, 22)
        Me.Label37.TabIndex = 570
        Me.Label37.Text = "(含免稅品)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Visible = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(3, 359)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(200, 22)
        Me.LabEditEND.TabIndex = 564
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkC37
        '
        Me.LinkC37.BackColor = System.Drawing.Color.Transparent
        Me.LinkC37.ForeColor = System.Drawing.Color.Black
        Me.LinkC37.LinkColor = System.Drawing.Color.Navy
        Me.LinkC37.Location = New System.Drawing.Point(ItemColC17List, 44)
        Me.LinkC37.Name = "LinkC37"
        Me.LinkC37.Size = New System.Drawing.Size(85, ItemColA03)
        Me.LinkC37.TabIndex = 563
        Me.LinkC37.TabStop = True
        Me.LinkC37.Text = "匯率"
        Me.LinkC37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(ItemColC16, 14)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(89, 22)
        Me.Label36.TabIndex = 418
        Me.Label36.Text = "幣別"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC78
        '
        Me.TxtC78.Location = New System.Drawing.Point(122, 14)
        Me.TxtC78.Name = "TxtC78"
        Me.TxtC78.Size = New System.Drawing.Size(76, 22)
        Me.TxtC78.TabIndex = 415
        Me.TxtC78.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC79
        '
        Me.TxtC79.Location = New System.Drawing.Point(122, 44)
        Me.TxtC79.Name = "TxtC79"
        Me.TxtC79.Size = New System.Drawing.Size(76, 22)
        Me.TxtC79.TabIndex = 416
        Me.TxtC79.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(ItemColA03, 71)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(89, 22)
        Me.Label19.TabIndex = 208
        Me.Label19.Text = "收取運費"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txttax3
        '
        Me.Txttax3.Location = New System.Drawing.Point(123, 304)
        Me.Txttax3.Name = "Txttax3"
        Me.Txttax3.Size = New System.Drawing.Size(76, 22)
        Me.Txttax3.TabIndex = 205
        Me.Txttax3.TabStop = False
        Me.Txttax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC36
        '
        Me.TxtC36.Location = New System.Drawing.Point(123, 71)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(76, 22)
        Me.TxtC36.TabIndex = 90
        Me.TxtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(ItemColA03, 101)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(89, 22)
        Me.Label16.TabIndex = 206
        Me.Label16.Text = "- 總額折扣"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC35
        '
        Me.TxtC35.Location = New System.Drawing.Point(123, 101)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(76, 22)
        Me.TxtC35.TabIndex = 95
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax2
        '
        Me.Txttax2.Location = New System.Drawing.Point(123, 273)
        Me.Txttax2.Name = "Txttax2"
        Me.Txttax2.Size = New System.Drawing.Size(76, 22)
        Me.Txttax2.TabIndex = 203
        Me.Txttax2.TabStop = False
        Me.Txttax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax1
        '
        Me.Txttax1.Location = New System.Drawing.Point(123, 243)
        Me.Txttax1.Name = "Txttax1"
        Me.Txttax1.Size = New System.Drawing.Size(76, 22)
        Me.Txttax1.TabIndex = 202
        Me.Txttax1.TabStop = False
        Me.Txttax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(ItemColA03, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(89, 22)
        Me.Label10.TabIndex = 192
        Me.Label10.Text = "=總計"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC15
        '
        Me.TxtC15.Location = New System.Drawing.Point(123, 193)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(76, 22)
        Me.TxtC15.TabIndex = 193
        Me.TxtC15.TabStop = False
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labeltax1
        '
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.ForeColor = System.Drawing.Color.Black
        Me.Labeltax1.Location = New System.Drawing.Point(ItemColA03, 243)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(89, 22)
        Me.Labeltax1.TabIndex = 200
        Me.Labeltax1.Text = "未稅額"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(ItemColA03, 132)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 22)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "+服務小計"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(ItemColA03, 162)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 22)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "+商品小計"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC46
        '
        Me.txtC46.ForeColor = System.Drawing.Color.Black
        Me.txtC46.Location = New System.Drawing.Point(123, 332)
        Me.txtC46.Name = "txtC46"
        Me.txtC46.Size = New System.Drawing.Size(76, 22)
        Me.txtC46.TabIndex = 473
        Me.txtC46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(ItemColA03, 334)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(89, 22)
        Me.Label20.TabIndex = 474
        Me.Label20.Text = "訂金"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkTax3
        '
        Me.LinkTax3.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax3.ForeColor = System.Drawing.Color.Black
        Me.LinkTax3.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax3.Location = New System.Drawing.Point(3, 304)
        Me.LinkTax3.Name = "LinkTax3"
        Me.LinkTax3.Size = New System.Drawing.Size(111, 22)
        Me.LinkTax3.TabIndex = 573
        Me.LinkTax3.TabStop = True
        Me.LinkTax3.Text = "含稅總計"
        Me.LinkTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax3
        '
        Me.Labeltax3.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax3.ForeColor = System.Drawing.Color.Black
        Me.Labeltax3.Location = New System.Drawing.Point(ItemColFlag, 304)
        Me.Labeltax3.Name = "Labeltax3"
        Me.Labeltax3.Size = New System.Drawing.Size(89, 22)
        Me.Labeltax3.TabIndex = 204
        Me.Labeltax3.Text = "含稅總計"
        Me.Labeltax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax2
        '
        Me.Labeltax2.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax2.ForeColor = System.Drawing.Color.Black
        Me.Labeltax2.Location = New System.Drawing.Point(ItemColA03, 273)
        Me.Labeltax2.Name = "Labeltax2"
        Me.Labeltax2.Size = New System.Drawing.Size(89, 22)
        Me.Labeltax2.TabIndex = 201
        Me.Labeltax2.Text = "稅額"
        Me.Labeltax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(373, 380)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 22)
        Me.Label14.TabIndex = 497
        Me.Label14.Text = "儲值存入"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(86, 245)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(121, 22)
        Me.TxtC05.TabIndex = 489
        Me.TxtC05.TabStop = False
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(214, 156)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(123, ItemColA03)
        Me.Label30.TabIndex = 531
        Me.Label30.Text = "發票抬頭"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(260, 71)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 22)
        Me.Label3.TabIndex = 508
        Me.Label3.Text = "報價日期"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(217, 103)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(105, 16)
        Me.TxtC04L.TabIndex = 542
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "儲值：1234567"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panC705
        '
        Me.panC705.BackColor = System.Drawing.Color.Transparent
        Me.panC705.Controls.Add(Me.lKC705C)
        Me.panC705.Controls.Add(Me.TxtC04Card)
        Me.panC705.ForeColor = System.Drawing.Color.Black
        Me.panC705.Location = New System.Drawing.Point(697, 64)
        Me.panC705.Name = "panC705"
        Me.panC705.Size = New System.Drawing.Size(307, 43)
        Me.panC705.TabIndex = 543
        '
        'lKC705C
        '
        Me.lKC705C.BackColor = System.Drawing.Color.Transparent
        Me.lKC705C.LinkColor = System.Drawing.Color.Navy
        Me.lKC705C.Location = New System.Drawing.Point(8, 7)
        Me.lKC705C.Name = "lKC705C"
        Me.lKC705C.Size = New System.Drawing.Size(84, 22)
        Me.lKC705C.TabIndex = 448
        Me.lKC705C.TabStop = True
        Me.lKC705C.Text = "卡片條碼"
        Me.lKC705C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC04Card
        '
        Me.TxtC04Card.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04Card.Location = New System.Drawing.Point(93, 2)
        Me.TxtC04Card.Name = "TxtC04Card"
        Me.TxtC04Card.Size = New System.Drawing.Size(204, ItemColOrd)
        Me.TxtC04Card.TabIndex = 20
        '
        'PanelC108
        '
        Me.PanelC108.BackColor = System.Drawing.Color.Transparent
        Me.PanelC108.Controls.Add(Me.linkC60)
        Me.PanelC108.Controls.Add(Me.Label34)
        Me.PanelC108.Controls.Add(Me.TxtC62)
        Me.PanelC108.Controls.Add(Me.TxtC59)
        Me.PanelC108.Controls.Add(Me.TxtC60)
        Me.PanelC108.Controls.Add(Me.LabelC60)
        Me.PanelC108.Controls.Add(Me.LabC59)
        Me.PanelC108.Controls.Add(Me.TxtC77)
        Me.PanelC108.Controls.Add(Me.LabC77)
        Me.PanelC108.ForeColor = System.Drawing.Color.Black
        Me.PanelC108.Location = New System.Drawing.Point(448, 239)
        Me.PanelC108.Name = "PanelC108"
        Me.PanelC108.Size = New System.Drawing.Size(566, 45)
        Me.PanelC108.TabIndex = 539
        '
        'linkC60
        '
        Me.linkC60.BackColor = System.Drawing.Color.Transparent
        Me.linkC60.ForeColor = System.Drawing.Color.Black
        Me.linkC60.LinkColor = System.Drawing.Color.Navy
        Me.linkC60.Location = New System.Drawing.Point(6, 3)
        Me.linkC60.Name = "linkC60"
        Me.linkC60.Size = New System.Drawing.Size(77, 22)
        Me.linkC60.TabIndex = 413
        Me.linkC60.TabStop = True
        Me.linkC60.Text = "物流單號"
        Me.linkC60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC60
        '
        Me.LabelC60.BackColor = System.Drawing.Color.Transparent
        Me.LabelC60.ForeColor = System.Drawing.Color.Black
        Me.LabelC60.Location = New System.Drawing.Point(6, 3)
        Me.LabelC60.Name = "LabelC60"
        Me.LabelC60.Size = New System.Drawing.Size(77, 22)
        Me.LabelC60.TabIndex = 464
        Me.LabelC60.Text = "物流單號"
        Me.LabelC60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC76
        '
        Me.txtC76.ForeColor = System.Drawing.Color.Black
        Me.txtC76.Location = New System.Drawing.Point(615, 438)
        Me.txtC76.Name = "txtC76"
        Me.txtC76.Size = New System.Drawing.Size(ItemColC25, 22)
        Me.txtC76.TabIndex = 557
        Me.txtC76.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'LinkLabelEMAIL
        '
        Me.LinkLabelEMAIL.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelEMAIL.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelEMAIL.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelEMAIL.Location = New System.Drawing.Point(751, 290)
        Me.LinkLabelEMAIL.Name = "LinkLabelEMAIL"
        Me.LinkLabelEMAIL.Size = New System.Drawing.Size(160, ItemColA03)
        Me.LinkLabelEMAIL.TabIndex = 556
        Me.LinkLabelEMAIL.TabStop = True
        Me.LinkLabelEMAIL.Text = "通知顧客報價狀況"
        Me.LinkLabelEMAIL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdLast
        '
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.Color.White
        Me.cmdLast.Image = My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(64, 59)
        Me.cmdLast.Text = "最後一筆"
        Me.cmdLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'lblC75
        '
        Me.lblC75.BackColor = System.Drawing.Color.Transparent
        Me.lblC75.ForeColor = System.Drawing.Color.Black
        Me.lblC75.Location = New System.Drawing.Point(751, 314)
        Me.lblC75.Name = "lblC75"
        Me.lblC75.Size = New System.Drawing.Size(258, 43)
        Me.lblC75.TabIndex = 555
        Me.lblC75.Text = "最後發送時間"
        Me.lblC75.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(12, 246)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(74, 22)
        Me.LinkLabel1.TabIndex = 538
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "報價人員"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 5000
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(7, 246)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(80, 22)
        Me.LabelC05.TabIndex = 550
        Me.LabelC05.Text = "報價人員"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(307, 284)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 22)
        Me.Label33.TabIndex = 560
        Me.Label33.Text = "顧客備註"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(0, 364)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = ItemColA03
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(249, 99)
        Me.DataGridView1.TabIndex = 492
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = True
        Me.G1D.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G1D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'txtC46P
        '
        Me.txtC46P.ForeColor = System.Drawing.Color.Black
        Me.txtC46P.Location = New System.Drawing.Point(150, 567)
        Me.txtC46P.Name = "txtC46P"
        Me.txtC46P.Size = New System.Drawing.Size(76, 22)
        Me.txtC46P.TabIndex = 476
        Me.txtC46P.TabStop = False
        Me.txtC46P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC46P.Visible = False
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.ForeColor = System.Drawing.Color.Black
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(86, 245)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, ItemColA03)
        Me.ComboC05.TabIndex = 490
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(71, 567)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 22)
        Me.Label29.TabIndex = 475
        Me.Label29.Text = "尚需支付"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label29.Visible = False
        '
        'ComboC52
        '
        Me.ComboC52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC52.ForeColor = System.Drawing.Color.Black
        Me.ComboC52.FormattingEnabled = True
        Me.ComboC52.Location = New System.Drawing.Point(878, 156)
        Me.ComboC52.Name = "ComboC52"
        Me.ComboC52.Size = New System.Drawing.Size(117, ItemColA03)
        Me.ComboC52.TabIndex = 524
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(767, 156)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(105, ItemColA03)
        Me.Label27.TabIndex = 523
        Me.Label27.Text = "出貨優先"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC50
        '
        Me.TxtC50.ForeColor = System.Drawing.Color.Black
        Me.TxtC50.Location = New System.Drawing.Point(339, 128)
        Me.TxtC50.Name = "TxtC50"
        Me.TxtC50.Size = New System.Drawing.Size(155, 22)
        Me.TxtC50.TabIndex = 482
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(220, 244)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, ItemColA03)
        Me.Label28.TabIndex = 525
        Me.Label28.Text = "單據進度"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC45
        '
        Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45.ForeColor = System.Drawing.Color.Black
        Me.ComboC45.FormattingEnabled = True
        Me.ComboC45.Location = New System.Drawing.Point(301, 244)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC45.Size = New System.Drawing.Size(89, ItemColA03)
        Me.ComboC45.TabIndex = 526
        Me.ComboC45.TabStop = False
        '
        'TxtC51
        '
        Me.TxtC51.ForeColor = System.Drawing.Color.Black
        Me.TxtC51.Location = New System.Drawing.Point(630, 128)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(115, 22)
        Me.TxtC51.TabIndex = 483
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(535, 127)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, ItemColA03)
        Me.Label25.TabIndex = 521
        Me.Label25.Text = "訂購人電話"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(6, 216)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 22)
        Me.Label23.TabIndex = 519
        Me.Label23.Text = "收件地址"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC38
        '
        Me.TxtC38.ForeColor = System.Drawing.Color.Black
        Me.TxtC38.Location = New System.Drawing.Point(86, 216)
        Me.TxtC38.Name = "TxtC38"
        Me.TxtC38.Size = New System.Drawing.Size(44, 22)
        Me.TxtC38.TabIndex = 487
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(56, 59)
        Me.ToolStripLabel1.Text = "EZTOOL"
        '
        'TxtC40
        '
        Me.TxtC40.ForeColor = System.Drawing.Color.Black
        Me.TxtC40.Location = New System.Drawing.Point(339, 186)
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.Size = New System.Drawing.Size(155, 22)
        Me.TxtC40.TabIndex = 485
        '
        'TxtC41
        '
        Me.TxtC41.ForeColor = System.Drawing.Color.Black
        Me.TxtC41.Location = New System.Drawing.Point(630, 186)
        Me.TxtC41.Name = "TxtC41"
        Me.TxtC41.Size = New System.Drawing.Size(115, 22)
        Me.TxtC41.TabIndex = 486
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(535, 186)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, ItemColA03)
        Me.Label21.TabIndex = 517
        Me.Label21.Text = "收件人電話"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC37
        '
        Me.TxtC37.ForeColor = System.Drawing.Color.Black
        Me.TxtC37.Location = New System.Drawing.Point(86, 186)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(121, 22)
        Me.TxtC37.TabIndex = 484
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(6, 185)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, ItemColA03)
        Me.Label17.TabIndex = 516
        Me.Label17.Text = "收件人"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(86, 284)
        Me.TxtC03.Multiline = True
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03.Size = New System.Drawing.Size(215, 73)
        Me.TxtC03.TabIndex = 491
        '
        'TxtC49
        '
        Me.TxtC49.ForeColor = System.Drawing.Color.Black
        Me.TxtC49.Location = New System.Drawing.Point(86, 128)
        Me.TxtC49.Name = "TxtC49"
        Me.TxtC49.Size = New System.Drawing.Size(121, 22)
        Me.TxtC49.TabIndex = 481
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 127)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, ItemColA03)
        Me.Label26.TabIndex = 520
        Me.Label26.Text = "訂購人"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC04L1
        '
        Me.TxtC04L1.AutoSize = True
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(215, 103)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L1.TabIndex = 513
        Me.TxtC04L1.TabStop = True
        Me.TxtC04L1.Text = "查看"
        '
        'TxtC39
        '
        Me.TxtC39.ForeColor = System.Drawing.Color.Black
        Me.TxtC39.Location = New System.Drawing.Point(132, 216)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(403, 22)
        Me.TxtC39.TabIndex = 488
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C01.DefaultCellStyle = DataGridViewCellStyle5
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G2Image"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        '
        'cmdsercut
        '
        Me.cmdsercut.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsercut.ForeColor = System.Drawing.Color.White
        Me.cmdsercut.Image = My.Resources.Resources._7_27
        Me.cmdsercut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsercut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsercut.Name = "cmdsercut"
        Me.cmdsercut.Size = New System.Drawing.Size(64, 59)
        Me.cmdsercut.Text = "服務折扣"
        Me.cmdsercut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdsercut.ToolTipText = "整批將服務設定折扣"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2Image, Me.C01})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(0, 475)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = ItemColA03
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 77)
        Me.DataGridView2.TabIndex = 493
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(40, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdprocut
        '
        Me.cmdprocut.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprocut.ForeColor = System.Drawing.Color.White
        Me.cmdprocut.Image = My.Resources.Resources._7_27
        Me.cmdprocut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdprocut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdprocut.Name = "cmdprocut"
        Me.cmdprocut.Size = New System.Drawing.Size(64, 59)
        Me.cmdprocut.Text = "商品價格"
        Me.cmdprocut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdprocut.ToolTipText = "整批將商品設定折扣、員工價"
        '
        'cmdFirst
        '
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.Color.White
        Me.cmdFirst.Image = My.Resources.Resources.resultset_first
        Me.cmdFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(51, 59)
        Me.cmdFirst.Text = "第一筆"
        Me.cmdFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = My.Resources.Resources.report_edit
        Me.cmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(40, 59)
        Me.cmdEdit.Text = "編輯"
        Me.cmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(40, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Image = My.Resources.Resources.report_go
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(40, 59)
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 59)
        Me.cmdHelp.Text = "教學"
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = My.Resources.Resources.resultset_next
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(51, 59)
        Me.cmdNext.Text = "下一筆"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(373, 428)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 22)
        Me.Label8.TabIndex = 495
        Me.Label8.Text = "儲值抵扣"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(193, 493)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 514
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TxtC53
        '
        Me.TxtC53.ForeColor = System.Drawing.Color.Black
        Me.TxtC53.Location = New System.Drawing.Point(339, 71)
        Me.TxtC53.Name = "TxtC53"
        Me.TxtC53.Size = New System.Drawing.Size(102, 22)
        Me.TxtC53.TabIndex = 478
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(452, 428)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(76, 22)
        Me.TxtC25.TabIndex = 496
        Me.TxtC25.TabStop = False
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC25.Visible = False
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(452, 484)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, ItemColA03)
        Me.ComboA02.TabIndex = 507
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 22)
        Me.Label9.TabIndex = 506
        Me.Label9.Text = "顧客"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(368, 484)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, ItemColA03)
        Me.Label1.TabIndex = 505
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'TxtC04
        '
        Me.TxtC04.ForeColor = System.Drawing.Color.Black
        Me.TxtC04.Location = New System.Drawing.Point(86, 100)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(121, 22)
        Me.TxtC04.TabIndex = 480
        '
        'TxtC26
        '
        Me.TxtC26.ForeColor = System.Drawing.Color.Black
        Me.TxtC26.Location = New System.Drawing.Point(452, 379)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(76, 22)
        Me.TxtC26.TabIndex = 498
        Me.TxtC26.TabStop = False
        Me.TxtC26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC26.Visible = False
        '
        'lblLate
        '
        Me.lblLate.AutoSize = True
        Me.lblLate.BackColor = System.Drawing.Color.Transparent
        Me.lblLate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLate.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLate.Location = New System.Drawing.Point(341, 103)
        Me.lblLate.Name = "lblLate"
        Me.lblLate.Size = New System.Drawing.Size(0, 16)
        Me.lblLate.TabIndex = 527
        Me.lblLate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLate.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(ItemColC19, ItemColC19)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdInput, Me.Ccopy, Me.cmdPrn, Me.cmdHelp, Me.cmdClose, Me.cmdprocut, Me.cmdsercut, Me.cmdItem, Me.cmdPAdd})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 62)
        Me.ToolStrip1.TabIndex = 512
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(64, 59)
        Me.cmdInput.Text = "制式匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將訂單資料整批匯入"
        '
        'cmdPrn
        '
        Me.cmdPrn.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrn.ForeColor = System.Drawing.Color.White
        Me.cmdPrn.Image = My.Resources.Resources.print
        Me.cmdPrn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn.Name = "cmdPrn"
        Me.cmdPrn.Size = New System.Drawing.Size(40, 59)
        Me.cmdPrn.Text = "列印"
        Me.cmdPrn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn.ToolTipText = "訂單列印"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(217, 185)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, ItemColA03)
        Me.Label22.TabIndex = 518
        Me.Label22.Text = "收件人行動電話"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(214, 127)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(123, ItemColA03)
        Me.Label24.TabIndex = 522
        Me.Label24.Text = "訂購人行動電話"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabeC45S
        '
        Me.LabeC45S.BackColor = System.Drawing.Color.Transparent
        Me.LabeC45S.ForeColor = System.Drawing.Color.Black
        Me.LabeC45S.Location = New System.Drawing.Point(533, 72)
        Me.LabeC45S.Name = "LabeC45S"
        Me.LabeC45S.Size = New System.Drawing.Size(80, ItemColA03)
        Me.LabeC45S.TabIndex = 562
        Me.LabeC45S.Text = "報價狀態"
        Me.LabeC45S.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC45S
        '
        Me.ComboC45S.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45S.ForeColor = System.Drawing.Color.Black
        Me.ComboC45S.FormattingEnabled = True
        Me.ComboC45S.Location = New System.Drawing.Point(615, 72)
        Me.ComboC45S.Name = "ComboC45S"
        Me.ComboC45S.Size = New System.Drawing.Size(71, ItemColA03)
        Me.ComboC45S.TabIndex = 561
        '
        'LabeC58
        '
        Me.LabeC58.BackColor = System.Drawing.Color.Transparent
        Me.LabeC58.ForeColor = System.Drawing.Color.Black
        Me.LabeC58.Location = New System.Drawing.Point(798, 186)
        Me.LabeC58.Name = "LabeC58"
        Me.LabeC58.Size = New System.Drawing.Size(198, ItemColA03)
        Me.LabeC58.TabIndex = 563
        Me.LabeC58.Text = "日後到期,到期日2017/01/01"
        Me.LabeC58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC45
        '
        Me.LabC45.BackColor = System.Drawing.Color.Transparent
        Me.LabC45.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC45.ForeColor = System.Drawing.Color.Black
        Me.LabC45.Location = New System.Drawing.Point(300, 242)
        Me.LabC45.Name = "LabC45"
        Me.LabC45.Size = New System.Drawing.Size(90, ItemColINV)
        Me.LabC45.TabIndex = 565
        Me.LabC45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerFIX
        '
        Me.TimerFIX.Interval = 200
        '
        'LKC03
        '
        Me.LKC03.BackColor = System.Drawing.Color.Transparent
        Me.LKC03.ForeColor = System.Drawing.Color.Black
        Me.LKC03.LinkColor = System.Drawing.Color.Navy
        Me.LKC03.Location = New System.Drawing.Point(12, 287)
        Me.LKC03.Name = "LKC03"
        Me.LKC03.Size = New System.Drawing.Size(74, 21)
        Me.LKC03.TabIndex = 575
        Me.LKC03.TabStop = True
        Me.LKC03.Text = "報價備註"
        Me.LKC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(13, 333)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(77, 21)
        Me.LinkLabel3.TabIndex = 586
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "常用商品"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmQuotationEn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 753)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabC45)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.LabeC58)
        Me.Controls.Add(Me.LabeC45S)
        Me.Controls.Add(Me.ComboC45S)
        Me.Controls.Add(Me.linkQry)
        Me.Controls.Add(Me.linkC45)
        Me.Controls.Add(Me.txtPS1)
        Me.Controls.Add(Me.txtPS)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.txtC66)
        Me.Controls.Add(Me.txtC42)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.LabelMSG)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabC63)
        Me.Controls.Add(Me.ComboC63)
        Me.Controls.Add(Me.TxtC58)
        Me.Controls.Add(Me.TxtC57)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.TxtC56)
        Me.Controls.Add(Me.TxtC55)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC13)
        Me.Controls.Add(Me.TxtC24)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtC54)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.panC705)
        Me.Controls.Add(Me.PanelC108)
        Me.Controls.Add(Me.txtC76)
        Me.Controls.Add(Me.LinkLabelEMAIL)
        Me.Controls.Add(Me.lblC75)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtC46P)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.ComboC52)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtC50)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.ComboC45)
        Me.Controls.Add(Me.TxtC51)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtC38)
        Me.Controls.Add(Me.TxtC40)
        Me.Controls.Add(Me.TxtC41)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtC37)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.TxtC49)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TxtC04L1)
        Me.Controls.Add(Me.TxtC39)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.TxtC53)
        Me.Controls.Add(Me.TxtC25)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.TxtC26)
        Me.Controls.Add(Me.lblLate)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.LKC03)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.TxtC05)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmQuotationEn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "國外報價單"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.panC705.ResumeLayout(False)
        Me.panC705.PerformLayout()
        Me.PanelC108.ResumeLayout(False)
        Me.PanelC108.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
