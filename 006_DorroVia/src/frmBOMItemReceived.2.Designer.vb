Partial Class frmBOMItemReceived
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtC24 = New System.Windows.Forms.TextBox()
        Me.LKC09 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabelC30 = New System.Windows.Forms.LinkLabel()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LabC25 = New System.Windows.Forms.Label()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.CheckBoxC30 = New System.Windows.Forms.CheckBox()
        Me.lblC21 = New System.Windows.Forms.Label()
        Me.txtC22 = New System.Windows.Forms.TextBox()
        Me.txtC19 = New System.Windows.Forms.TextBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.LinkLabelEMAIL = New System.Windows.Forms.LinkLabel()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.LKC02 = New System.Windows.Forms.LinkLabel()
        Me.ComboC18 = New System.Windows.Forms.ComboBox()
        Me.LabC18 = New System.Windows.Forms.Label()
        Me.txtC14 = New System.Windows.Forms.TextBox()
        Me.lblC14 = New System.Windows.Forms.Label()
        Me.txtC15 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.lblC15 = New System.Windows.Forms.Label()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.cmdprocut = New System.Windows.Forms.ToolStripButton()
        Me.BackgroundWorkerBKCk = New System.ComponentModel.BackgroundWorker()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.lblC12 = New System.Windows.Forms.Label()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.CheckBoxPAY1 = New System.Windows.Forms.CheckBox()
        Me.LabelPAY1 = New System.Windows.Forms.LinkLabel()
        Me.txtC20 = New System.Windows.Forms.TextBox()
        Me.ButtonToOther = New System.Windows.Forms.Button()
        Me.ButtonDeLOther = New System.Windows.Forms.Button()
        Me.LinkLabC24 = New System.Windows.Forms.LinkLabel()
        Me.LabC24 = New System.Windows.Forms.Label()
        Me.LKC13 = New System.Windows.Forms.LinkLabel()
        Me.lblC13 = New System.Windows.Forms.Label()
        Me.Cbarcode = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblC04 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C08 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.op1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.cmdPurClear = New System.Windows.Forms.ToolStripButton()
        Me.cmdZero = New System.Windows.Forms.ToolStripButton()
        Me.Ccopy = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.TxtC23 = New System.Windows.Forms.TextBox()
        Me.LabeC02 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panMail = New System.Windows.Forms.Panel()
        Me.lblSend = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.btnSMsg = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtMail = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panMail.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtC24
        '
        Me.txtC24.ForeColor = System.Drawing.Color.Black
        Me.txtC24.Location = New System.Drawing.Point(830, 197)
        Me.txtC24.Name = "txtC24"
        Me.txtC24.Size = New System.Drawing.Size(121, ColA03)
        Me.txtC24.TabIndex = 666
        Me.txtC24.TabStop = False
        Me.txtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC24.Visible = False
        '
        'LKC09
        '
        Me.LKC09.BackColor = System.Drawing.Color.Transparent
        Me.LKC09.ForeColor = System.Drawing.Color.Black
        Me.LKC09.LinkColor = System.Drawing.Color.Navy
        Me.LKC09.Location = New System.Drawing.Point(51, 145)
        Me.LKC09.Name = "LKC09"
        Me.LKC09.Size = New System.Drawing.Size(41, 24)
        Me.LKC09.TabIndex = 664
        Me.LKC09.TabStop = True
        Me.LKC09.Text = "備註"
        Me.LKC09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelC30
        '
        Me.LinkLabelC30.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC30.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelC30.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabelC30.Location = New System.Drawing.Point(387, 224)
        Me.LinkLabelC30.Name = "LinkLabelC30"
        Me.LinkLabelC30.Size = New System.Drawing.Size(370, 24)
        Me.LinkLabelC30.TabIndex = 663
        Me.LinkLabelC30.TabStop = True
        Me.LinkLabelC30.Text = "將 [其他費用] 、 [總額折扣] 分攤到商品的平均成本"
        Me.LinkLabelC30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabelC30.Visible = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(762, 168)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(222, ColA03)
        Me.LabEditEND.TabIndex = 662
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC25
        '
        Me.LabC25.BackColor = System.Drawing.Color.Transparent
        Me.LabC25.ForeColor = System.Drawing.Color.Black
        Me.LabC25.Location = New System.Drawing.Point(367, 171)
        Me.LabC25.Name = "LabC25"
        Me.LabC25.Size = New System.Drawing.Size(109, 24)
        Me.LabC25.TabIndex = 659
        Me.LabC25.Text = "四捨五入差額"
        Me.LabC25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC25.Visible = False
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(488, 171)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(153, ColA03)
        Me.TxtC25.TabIndex = 660
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC25.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'txtPhoto
        '
        Me.txtPhoto.Location = New System.Drawing.Point(153, 552)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, ColA03)
        Me.txtPhoto.TabIndex = 670
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(ColC08, 151)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 669
        Me.Label2.Text = "進貨圖片"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'cmdPAdd
        '
        Me.cmdPAdd.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPAdd.ForeColor = System.Drawing.Color.White
        Me.cmdPAdd.Image = My.Resources.Resources.Shopping_bag1
        Me.cmdPAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPAdd.Name = "cmdPAdd"
        Me.cmdPAdd.Size = New System.Drawing.Size(60, 56)
        Me.cmdPAdd.Text = "商品新增"
        Me.cmdPAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(396, 143)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 671
        Me.Label8.Text = "廠商發票"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(5, 179)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(85, 78)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 668
        Me.PictureBox1.TabStop = False
        Me.PictureBox1.Visible = False
        '
        'CheckBoxC30
        '
        Me.CheckBoxC30.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxC30.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxC30.Location = New System.Drawing.Point(367, 227)
        Me.CheckBoxC30.Name = "CheckBoxC30"
        Me.CheckBoxC30.Size = New System.Drawing.Size(30, Colop1)
        Me.CheckBoxC30.TabIndex = 661
        Me.CheckBoxC30.UseVisualStyleBackColor = False
        '
        'lblC21
        '
        Me.lblC21.BackColor = System.Drawing.Color.Transparent
        Me.lblC21.ForeColor = System.Drawing.Color.Black
        Me.lblC21.Location = New System.Drawing.Point(598, 271)
        Me.lblC21.Name = "lblC21"
        Me.lblC21.Size = New System.Drawing.Size(402, 27)
        Me.lblC21.TabIndex = 655
        Me.lblC21.Text = "最後發送時間"
        Me.lblC21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblC21.Visible = False
        '
        'txtC22
        '
        Me.txtC22.Location = New System.Drawing.Point(826, 637)
        Me.txtC22.Name = "txtC22"
        Me.txtC22.Size = New System.Drawing.Size(47, ColA03)
        Me.txtC22.TabIndex = 656
        Me.txtC22.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC22.Visible = False
        '
        'txtC19
        '
        Me.txtC19.ForeColor = System.Drawing.Color.Black
        Me.txtC19.Location = New System.Drawing.Point(570, 63)
        Me.txtC19.Name = "txtC19"
        Me.txtC19.Size = New System.Drawing.Size(71, ColA03)
        Me.txtC19.TabIndex = 653
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 56)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 56)
        Me.cmdHelp.Text = "教學"
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LinkLabelEMAIL
        '
        Me.LinkLabelEMAIL.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelEMAIL.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelEMAIL.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelEMAIL.Location = New System.Drawing.Point(598, 250)
        Me.LinkLabelEMAIL.Name = "LinkLabelEMAIL"
        Me.LinkLabelEMAIL.Size = New System.Drawing.Size(157, 24)
        Me.LinkLabelEMAIL.TabIndex = 658
        Me.LinkLabelEMAIL.TabStop = True
        Me.LinkLabelEMAIL.Text = "通知廠商到貨狀況"
        Me.LinkLabelEMAIL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabelEMAIL.Visible = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.Location = New System.Drawing.Point(433, 358)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 652
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(227, 120)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(163, ColFlag)
        Me.LKC02.TabIndex = 650
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "廠商"
        Me.LKC02.Visible = False
        '
        'ComboC18
        '
        Me.ComboC18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC18.ForeColor = System.Drawing.Color.Black
        Me.ComboC18.FormattingEnabled = True
        Me.ComboC18.Location = New System.Drawing.Point(830, 64)
        Me.ComboC18.Name = "ComboC18"
        Me.ComboC18.Size = New System.Drawing.Size(121, 24)
        Me.ComboC18.TabIndex = 646
        '
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(739, 63)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(80, 24)
        Me.LabC18.TabIndex = 647
        Me.LabC18.Text = "成品據點"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC14
        '
        Me.txtC14.ForeColor = System.Drawing.Color.Black
        Me.txtC14.Location = New System.Drawing.Point(830, 143)
        Me.txtC14.Name = "txtC14"
        Me.txtC14.Size = New System.Drawing.Size(121, ColA03)
        Me.txtC14.TabIndex = 644
        Me.txtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC14.Visible = False
        '
        'lblC14
        '
        Me.lblC14.BackColor = System.Drawing.Color.Transparent
        Me.lblC14.ForeColor = System.Drawing.Color.Black
        Me.lblC14.Location = New System.Drawing.Point(739, 143)
        Me.lblC14.Name = "lblC14"
        Me.lblC14.Size = New System.Drawing.Size(80, 24)
        Me.lblC14.TabIndex = 645
        Me.lblC14.Text = "總額折扣"
        Me.lblC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblC14.Visible = False
        '
        'txtC15
        '
        Me.txtC15.ForeColor = System.Drawing.Color.Black
        Me.txtC15.Location = New System.Drawing.Point(488, 114)
        Me.txtC15.Name = "txtC15"
        Me.txtC15.Size = New System.Drawing.Size(153, ColA03)
        Me.txtC15.TabIndex = 643
        Me.txtC15.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(396, 114)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 24)
        Me.Label10.TabIndex = 642
        Me.Label10.Text = "廠商單號"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(5, 266)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(86, 24)
        Me.CheckBox2.TabIndex = 641
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "商品條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        Me.CheckBox2.Visible = False
        '
        'TxtTotal
        '
        Me.TxtTotal.ForeColor = System.Drawing.Color.Black
        Me.TxtTotal.Location = New System.Drawing.Point(830, 92)
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.Size = New System.Drawing.Size(121, ColA03)
        Me.TxtTotal.TabIndex = 633
        Me.TxtTotal.TabStop = False
        Me.TxtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblC15
        '
        Me.lblC15.BackColor = System.Drawing.Color.Transparent
        Me.lblC15.ForeColor = System.Drawing.Color.Black
        Me.lblC15.Location = New System.Drawing.Point(739, 92)
        Me.lblC15.Name = "lblC15"
        Me.lblC15.Size = New System.Drawing.Size(80, 24)
        Me.lblC15.TabIndex = 640
        Me.lblC15.Text = "本單總計"
        Me.lblC15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC13
        '
        Me.TxtC13.ForeColor = System.Drawing.Color.Black
        Me.TxtC13.Location = New System.Drawing.Point(830, 116)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(121, ColA03)
        Me.TxtC13.TabIndex = 629
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC13.Visible = False
        '
        'cmdprocut
        '
        Me.cmdprocut.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprocut.ForeColor = System.Drawing.Color.White
        Me.cmdprocut.Image = My.Resources.Resources._7_27
        Me.cmdprocut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdprocut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdprocut.Name = "cmdprocut"
        Me.cmdprocut.Size = New System.Drawing.Size(60, 59)
        Me.cmdprocut.Text = "售價折扣"
        Me.cmdprocut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdprocut.ToolTipText = "整批將【進貨價】依照【商品售價】進行折扣"
        '
        'BackgroundWorkerBKCk
        '
        Me.BackgroundWorkerBKCk.WorkerReportsProgress = True
        Me.BackgroundWorkerBKCk.WorkerSupportsCancellation = True
        '
        'TxtC12
        '
        Me.TxtC12.ForeColor = System.Drawing.Color.Black
        Me.TxtC12.Location = New System.Drawing.Point(488, 197)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(153, ColA03)
        Me.TxtC12.TabIndex = 631
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC12.Visible = False
        '
        'lblC12
        '
        Me.lblC12.BackColor = System.Drawing.Color.Transparent
        Me.lblC12.ForeColor = System.Drawing.Color.Black
        Me.lblC12.Location = New System.Drawing.Point(396, 197)
        Me.lblC12.Name = "lblC12"
        Me.lblC12.Size = New System.Drawing.Size(80, 24)
        Me.lblC12.TabIndex = 638
        Me.lblC12.Text = "其他費用"
        Me.lblC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblC12.Visible = False
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(98, 253)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(497, 42)
        Me.TxtIn.TabIndex = 632
        Me.TxtIn.Visible = False
        '
        'TxtC09
        '
        Me.TxtC09.ForeColor = System.Drawing.Color.Black
        Me.TxtC09.Location = New System.Drawing.Point(98, 145)
        Me.TxtC09.Multiline = True
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC09.Size = New System.Drawing.Size(259, 71)
        Me.TxtC09.TabIndex = 627
        '
        'CheckBoxPAY1
        '
        Me.CheckBoxPAY1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPAY1.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPAY1.Location = New System.Drawing.Point(868, 227)
        Me.CheckBoxPAY1.Name = "CheckBoxPAY1"
        Me.CheckBoxPAY1.Size = New System.Drawing.Size(91, Colop1)
        Me.CheckBoxPAY1.TabIndex = 648
        Me.CheckBoxPAY1.Text = "帳款付清"
        Me.CheckBoxPAY1.UseVisualStyleBackColor = False
        Me.CheckBoxPAY1.Visible = False
        '
        'LabelPAY1
        '
        Me.LabelPAY1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY1.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY1.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY1.Location = New System.Drawing.Point(835, 224)
        Me.LabelPAY1.Name = "LabelPAY1"
        Me.LabelPAY1.Size = New System.Drawing.Size(165, 24)
        Me.LabelPAY1.TabIndex = 649
        Me.LabelPAY1.TabStop = True
        Me.LabelPAY1.Text = "未收款"
        Me.LabelPAY1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelPAY1.Visible = False
        '
        'txtC20
        '
        Me.txtC20.Location = New System.Drawing.Point(773, 637)
        Me.txtC20.Name = "txtC20"
        Me.txtC20.Size = New System.Drawing.Size(47, ColA03)
        Me.txtC20.TabIndex = 654
        Me.txtC20.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC20.Visible = False
        '
        'ButtonToOther
        '
        Me.ButtonToOther.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonToOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonToOther.FlatAppearance.BorderSize = 0
        Me.ButtonToOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonToOther.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonToOther.ForeColor = System.Drawing.Color.Black
        Me.ButtonToOther.Location = New System.Drawing.Point(893, 610)
        Me.ButtonToOther.Name = "ButtonToOther"
        Me.ButtonToOther.Size = New System.Drawing.Size(95, 40)
        Me.ButtonToOther.TabIndex = 636
        Me.ButtonToOther.Text = "產生費用"
        Me.ButtonToOther.UseVisualStyleBackColor = True
        '
        'ButtonDeLOther
        '
        Me.ButtonDeLOther.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonDeLOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDeLOther.FlatAppearance.BorderSize = 0
        Me.ButtonDeLOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeLOther.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDeLOther.ForeColor = System.Drawing.Color.Black
        Me.ButtonDeLOther.Location = New System.Drawing.Point(893, 656)
        Me.ButtonDeLOther.Name = "ButtonDeLOther"
        Me.ButtonDeLOther.Size = New System.Drawing.Size(91, 40)
        Me.ButtonDeLOther.TabIndex = 637
        Me.ButtonDeLOther.Text = "取消費用"
        Me.ButtonDeLOther.UseVisualStyleBackColor = True
        '
        'LinkLabC24
        '
        Me.LinkLabC24.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC24.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC24.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC24.Location = New System.Drawing.Point(707, 197)
        Me.LinkLabC24.Name = "LinkLabC24"
        Me.LinkLabC24.Size = New System.Drawing.Size(112, 24)
        Me.LinkLabC24.TabIndex = 665
        Me.LinkLabC24.TabStop = True
        Me.LinkLabC24.Text = "採購已付訂金"
        Me.LinkLabC24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabC24.Visible = False
        '
        'LabC24
        '
        Me.LabC24.BackColor = System.Drawing.Color.Transparent
        Me.LabC24.ForeColor = System.Drawing.Color.Black
        Me.LabC24.Location = New System.Drawing.Point(707, 196)
        Me.LabC24.Name = "LabC24"
        Me.LabC24.Size = New System.Drawing.Size(112, 24)
        Me.LabC24.TabIndex = 667
        Me.LabC24.Text = "採購已付訂金"
        Me.LabC24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC13
        '
        Me.LKC13.BackColor = System.Drawing.Color.Transparent
        Me.LKC13.ForeColor = System.Drawing.Color.Black
        Me.LKC13.LinkColor = System.Drawing.Color.Navy
        Me.LKC13.Location = New System.Drawing.Point(774, 115)
        Me.LKC13.Name = "LKC13"
        Me.LKC13.Size = New System.Drawing.Size(45, 24)
        Me.LKC13.TabIndex = 651
        Me.LKC13.TabStop = True
        Me.LKC13.Text = "稅額"
        Me.LKC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LKC13.Visible = False
        '
        'lblC13
        '
        Me.lblC13.BackColor = System.Drawing.Color.Transparent
        Me.lblC13.ForeColor = System.Drawing.Color.Black
        Me.lblC13.Location = New System.Drawing.Point(774, 92)
        Me.lblC13.Name = "lblC13"
        Me.lblC13.Size = New System.Drawing.Size(45, 24)
        Me.lblC13.TabIndex = 639
        Me.lblC13.Text = "稅額"
        Me.lblC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Cbarcode
        '
        Me.Cbarcode.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbarcode.ForeColor = System.Drawing.Color.White
        Me.Cbarcode.Image = My.Resources.Resources.Documents
        Me.Cbarcode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cbarcode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cbarcode.Name = "Cbarcode"
        Me.Cbarcode.Size = New System.Drawing.Size(40, 59)
        Me.Cbarcode.Text = "條碼"
        Me.Cbarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Cbarcode.ToolTipText = "將進貨商品整批建立條碼"
        '
        'cmdPrn
        '
        Me.cmdPrn.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrn.ForeColor = System.Drawing.Color.White
        Me.cmdPrn.Image = My.Resources.Resources.print
        Me.cmdPrn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn.Name = "cmdPrn"
        Me.cmdPrn.Size = New System.Drawing.Size(40, 59)
        Me.cmdPrn.Text = "列印"
        Me.cmdPrn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn.ToolTipText = "列印進貨單"
        '
        'TxtC04
        '
        Me.TxtC04.ForeColor = System.Drawing.Color.Black
        Me.TxtC04.Location = New System.Drawing.Point(488, 89)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(153, ColA03)
        Me.TxtC04.TabIndex = 628
        Me.TxtC04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(ColC09, 62)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 624
        Me.Label7.Text = "成品單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC04
        '
        Me.lblC04.BackColor = System.Drawing.Color.Transparent
        Me.lblC04.ForeColor = System.Drawing.Color.Black
        Me.lblC04.Location = New System.Drawing.Point(396, 89)
        Me.lblC04.Name = "lblC04"
        Me.lblC04.Size = New System.Drawing.Size(80, 24)
        Me.lblC04.TabIndex = 626
        Me.lblC04.Text = "商品金額"
        Me.lblC04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(98, 62)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(119, ColA03)
        Me.TxtA01.TabIndex = 615
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(ColC09, 90)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 622
        Me.Label6.Text = "人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC11
        '
        Me.TxtC11.ForeColor = System.Drawing.Color.Black
        Me.TxtC11.Location = New System.Drawing.Point(98, 90)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(119, ColA03)
        Me.TxtC11.TabIndex = 623
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(95, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 620
        Me.Label4.Text = "備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(488, 63)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(79, ColA03)
        Me.TxtC01.TabIndex = 619
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(98, 117)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(119, ColA03)
        Me.TxtC02.TabIndex = 625
        Me.TxtC02.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.C01, Me.C01Name, Me.C02, Me.C03, Me.C04, Me.Unit, Me.C05, Me.C06, Me.C07, Me.C08, Me.C09, Me.C10, Me.Amt, Me.Qty, Me.GS1, Me.GS2, Me.GS3, Me.GS4, Me.op1})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(1, 301)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(778, 149)
        Me.DataGridView1.TabIndex = 634
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        '
        'G1Image
        '
        Me.G1Image.DataPropertyName = "G1Image"
        Me.G1Image.HeaderText = "G1Image"
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01Name
        '
        Me.C01Name.DataPropertyName = "C01Name"
        Me.C01Name.HeaderText = "C01Name"
        Me.C01Name.Name = "C01Name"
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        '
        'C03
        '
        Me.C03.DataPropertyName = "C03"
        Me.C03.HeaderText = "C03"
        Me.C03.Name = "C03"
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "C04"
        Me.C04.Name = "C04"
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "單位"
        Me.Unit.Name = "Unit"
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "C06"
        Me.C06.Name = "C06"
        '
        'C07
        '
        Me.C07.DataPropertyName = "C07"
        Me.C07.HeaderText = "C07"
        Me.C07.Name = "C07"
        Me.C07.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'C08
        '
        Me.C08.DataPropertyName = "C08"
        Me.C08.HeaderText = "C08"
        Me.C08.Name = "C08"
        '
        'C09
        '
        Me.C09.DataPropertyName = "C09"
        Me.C09.HeaderText = "C09"
        Me.C09.Name = "C09"
        '
        'C10
        '
        Me.C10.DataPropertyName = "C10"
        Me.C10.HeaderText = "C10"
        Me.C10.Name = "C10"
        '
        'Amt
        '
        Me.Amt.DataPropertyName = "Amt"
        Me.Amt.HeaderText = "Amt"
        Me.Amt.Name = "Amt"
        '
        'Qty
        '
        Me.Qty.DataPropertyName = "Qty"
        Me.Qty.HeaderText = "目前庫存"
        Me.Qty.Name = "Qty"
        '
        'GS1
        '
        Me.GS1.DataPropertyName = "批號"
        Me.GS1.HeaderText = "GS1"
        Me.GS1.Name = "GS1"
        '
        'GS2
        '
        Me.GS2.DataPropertyName = "有效日"
        Me.GS2.HeaderText = "GS2"
        Me.GS2.Name = "GS2"
        '
        'GS3
        '
        Me.GS3.DataPropertyName = "GS3"
        Me.GS3.HeaderText = "GS3"
        Me.GS3.Name = "GS3"
        '
        'GS4
        '
        Me.GS4.DataPropertyName = "GS4"
        Me.GS4.HeaderText = "GS4"
        Me.GS4.Name = "GS4"
        '
        'op1
        '
        Me.op1.DataPropertyName = "op1"
        Me.op1.HeaderText = "原始進價"
        Me.op1.Name = "op1"
        Me.op1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.op1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.op1.Visible = False
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Image = My.Resources.Resources.report_go
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(40, 59)
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = My.Resources.Resources.report_edit
        Me.cmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(40, 59)
        Me.cmdEdit.Text = "編輯"
        Me.cmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(40, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = My.Resources.Resources.report_add
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(72, 59)
        Me.cmdInput.Text = "採購單進貨"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "從採購單將採購商品代入進貨單"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(40, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPurClear
        '
        Me.cmdPurClear.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPurClear.ForeColor = System.Drawing.Color.White
        Me.cmdPurClear.Image = My.Resources.Resources._7_27
        Me.cmdPurClear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPurClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPurClear.Name = "cmdPurClear"
        Me.cmdPurClear.Size = New System.Drawing.Size(72, 59)
        Me.cmdPurClear.Text = "採購單清空"
        Me.cmdPurClear.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPurClear.ToolTipText = "將明細採購單號清除，進貨更新將自動配採購單。"
        '
        'cmdZero
        '
        Me.cmdZero.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZero.ForeColor = System.Drawing.Color.White
        Me.cmdZero.Image = My.Resources.Resources._7_27
        Me.cmdZero.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdZero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(60, 59)
        Me.cmdZero.Text = "數量清空"
        Me.cmdZero.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdZero.ToolTipText = "數量清空"
        '
        'Ccopy
        '
        Me.Ccopy.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ccopy.ForeColor = System.Drawing.Color.White
        Me.Ccopy.Image = My.Resources.Resources.report_magnify
        Me.Ccopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Ccopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Ccopy.Name = "Ccopy"
        Me.Ccopy.Size = New System.Drawing.Size(60, 59)
        Me.Ccopy.Text = "歷史代入"
        Me.Ccopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Ccopy.ToolTipText = "歷史代入"
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'cmdLast
        '
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.Color.White
        Me.cmdLast.Image = My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(60, 59)
        Me.cmdLast.Text = "最後一筆"
        Me.cmdLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TxtC23
        '
        Me.TxtC23.ForeColor = System.Drawing.Color.Black
        Me.TxtC23.Location = New System.Drawing.Point(488, 143)
        Me.TxtC23.Name = "TxtC23"
        Me.TxtC23.Size = New System.Drawing.Size(153, ColA03)
        Me.TxtC23.TabIndex = 672
        Me.TxtC23.Visible = False
        '
        'LabeC02
        '
        Me.LabeC02.BackColor = System.Drawing.Color.Transparent
        Me.LabeC02.ForeColor = System.Drawing.Color.Black
        Me.LabeC02.Location = New System.Drawing.Point(ColC08, 116)
        Me.LabeC02.Name = "LabeC02"
        Me.LabeC02.Size = New System.Drawing.Size(80, 24)
        Me.LabeC02.TabIndex = 617
        Me.LabeC02.Text = "廠商"
        Me.LabeC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabeC02.UseMnemonic = False
        Me.LabeC02.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdInput, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.Ccopy, Me.cmdZero, Me.cmdPurClear, Me.cmdPrn, Me.Cbarcode, Me.cmdprocut, Me.cmdPAdd, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 635
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.ToolStripLabel1.Text = "DORROVIA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'cmdFirst
        '
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.Color.White
        Me.cmdFirst.Image = My.Resources.Resources.resultset_first
        Me.cmdFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(48, 59)
        Me.cmdFirst.Text = "第一筆"
        Me.cmdFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(48, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = My.Resources.Resources.resultset_next
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(48, 59)
        Me.cmdNext.Text = "下一筆"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(227, 90)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, ColFlag)
        Me.Label5.TabIndex = 630
        Me.Label5.Text = "姓名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(666, 664)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 616
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(752, 665)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 621
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(396, 63)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 618
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panMail
        '
        Me.panMail.BackgroundImage = My.Resources.Resources.bg1
        Me.panMail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panMail.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panMail.Controls.Add(Me.lblSend)
        Me.panMail.Controls.Add(Me.LinkLabel1)
        Me.panMail.Controls.Add(Me.btnSMsg)
        Me.panMail.Controls.Add(Me.Label3)
        Me.panMail.Controls.Add(Me.txtMail)
        Me.panMail.Controls.Add(Me.btnBC)
        Me.panMail.Location = New System.Drawing.Point(326, 288)
        Me.panMail.Name = "panMail"
        Me.panMail.Size = New System.Drawing.Size(362, 156)
        Me.panMail.TabIndex = 673
        Me.panMail.Visible = False
        '
        'lblSend
        '
        Me.lblSend.BackColor = System.Drawing.Color.Transparent
        Me.lblSend.LinkColor = System.Drawing.Color.Navy
        Me.lblSend.Location = New System.Drawing.Point(17, 79)
        Me.lblSend.Name = "lblSend"
        Me.lblSend.Size = New System.Drawing.Size(234, 24)
        Me.lblSend.TabIndex = 411
        Me.lblSend.TabStop = True
        Me.lblSend.Text = "同時發送給員工"
        Me.lblSend.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(143, 111)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(94, 24)
        Me.LinkLabel1.TabIndex = 410
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "發送設定"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnSMsg
        '
        Me.btnSMsg.BackColor = System.Drawing.Color.Transparent
        Me.btnSMsg.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSMsg.FlatAppearance.BorderSize = 0
        Me.btnSMsg.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSMsg.ForeColor = System.Drawing.Color.Black
        Me.btnSMsg.Location = New System.Drawing.Point(243, 103)
        Me.btnSMsg.Name = "btnSMsg"
        Me.btnSMsg.Size = New System.Drawing.Size(102, 40)
        Me.btnSMsg.TabIndex = 357
        Me.btnSMsg.Text = "寄送"
        Me.btnSMsg.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(ColC10, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(133, 24)
        Me.Label3.TabIndex = 355
        Me.Label3.Text = "廠商EMail地址"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMail
        '
        Me.txtMail.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMail.Location = New System.Drawing.Point(16, 44)
        Me.txtMail.Multiline = True
        Me.txtMail.Name = "txtMail"
        Me.txtMail.Size = New System.Drawing.Size(329, 32)
        Me.txtMail.TabIndex = 356
        '
        'btnBC
        '
        Me.btnBC.BackColor = System.Drawing.Color.Transparent
        Me.btnBC.BackgroundImage = My.Resources.Resources.gray_icon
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
        'frmBOMItemReceived
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.panMail)
        Me.Controls.Add(Me.txtC24)
        Me.Controls.Add(Me.LKC09)
        Me.Controls.Add(Me.LabC25)
        Me.Controls.Add(Me.TxtC25)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.lblC21)
        Me.Controls.Add(Me.txtC22)
        Me.Controls.Add(Me.txtC19)
        Me.Controls.Add(Me.LinkLabelEMAIL)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.LKC02)
        Me.Controls.Add(Me.ComboC18)
        Me.Controls.Add(Me.LabC18)
        Me.Controls.Add(Me.txtC14)
        Me.Controls.Add(Me.lblC14)
        Me.Controls.Add(Me.txtC15)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.TxtTotal)
        Me.Controls.Add(Me.lblC15)
        Me.Controls.Add(Me.TxtC13)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.lblC12)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.TxtC09)
        Me.Controls.Add(Me.CheckBoxPAY1)
        Me.Controls.Add(Me.LabelPAY1)
        Me.Controls.Add(Me.txtC20)
        Me.Controls.Add(Me.ButtonToOther)
        Me.Controls.Add(Me.ButtonDeLOther)
        Me.Controls.Add(Me.LinkLabC24)
        Me.Controls.Add(Me.LabC24)
        Me.Controls.Add(Me.LKC13)
        Me.Controls.Add(Me.lblC13)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lblC04)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC11)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtC23)
        Me.Controls.Add(Me.LabeC02)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LinkLabelC30)
        Me.Controls.Add(Me.CheckBoxC30)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBOMItemReceived"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "加工入庫單"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panMail.ResumeLayout(False)
        Me.panMail.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
