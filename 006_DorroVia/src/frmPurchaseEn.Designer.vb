Partial Class frmPurchaseEn
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LKIR = New System.Windows.Forms.LinkLabel()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LabeC15 = New System.Windows.Forms.Label()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtC06 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.Ccopy = New System.Windows.Forms.ToolStripButton()
        Me.cmdZero = New System.Windows.Forms.ToolStripButton()
        Me.Cbarcode = New System.Windows.Forms.ToolStripButton()
        Me.cmdinout = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurQtyMod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LKC02 = New System.Windows.Forms.LinkLabel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabC08 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtC12 = New System.Windows.Forms.TextBox()
        Me.txtC10 = New System.Windows.Forms.TextBox()
        Me.lblC11 = New System.Windows.Forms.Label()
        Me.LinkLabelEMAIL = New System.Windows.Forms.LinkLabel()
        Me.UnitPur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.LabC18 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.LabType = New System.Windows.Forms.Label()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ButtonDeLOther = New System.Windows.Forms.Button()
        Me.ButtonToOther = New System.Windows.Forms.Button()
        Me.lblC07 = New System.Windows.Forms.Label()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LinkC37 = New System.Windows.Forms.LinkLabel()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtC78 = New System.Windows.Forms.TextBox()
        Me.TxtC79 = New System.Windows.Forms.TextBox()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.LabC25 = New System.Windows.Forms.Label()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.LKC14 = New System.Windows.Forms.LinkLabel()
        Me.LblC14 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.cmdPrn.ToolTipText = "列印採購單"
        '
        'Qty
        '
        Me.Qty.DataPropertyName = "Qty"
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        '
        'LKIR
        '
        Me.LKIR.BackColor = System.Drawing.Color.Transparent
        Me.LKIR.ForeColor = System.Drawing.Color.Black
        Me.LKIR.LinkColor = System.Drawing.Color.Navy
        Me.LKIR.Location = New System.Drawing.Point(685, 617)
        Me.LKIR.Name = "LKIR"
        Me.LKIR.Size = New System.Drawing.Size(96, 24)
        Me.LKIR.TabIndex = 595
        Me.LKIR.TabStop = True
        Me.LKIR.Text = "已進貨單據"
        Me.LKIR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LKIR.Visible = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(421, 307)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 594
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "C06"
        Me.C06.Name = "C06"
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        '
        'UnitQty
        '
        Me.UnitQty.DataPropertyName = "UnitQty"
        Me.UnitQty.HeaderText = "UnitQty"
        Me.UnitQty.Name = "UnitQty"
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(799, 212)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(213, 22)
        Me.LabEditEND.TabIndex = 603
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabeC15
        '
        Me.LabeC15.BackColor = System.Drawing.Color.Transparent
        Me.LabeC15.ForeColor = System.Drawing.Color.Black
        Me.LabeC15.Location = New System.Drawing.Point(720, 93)
        Me.LabeC15.Name = "LabeC15"
        Me.LabeC15.Size = New System.Drawing.Size(111, 24)
        Me.LabeC15.TabIndex = 601
        Me.LabeC15.Text = "四捨五入差額"
        Me.LabeC15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'TxtC15
        '
        Me.TxtC15.ForeColor = System.Drawing.Color.Black
        Me.TxtC15.Location = New System.Drawing.Point(835, 93)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(121, 22)
        Me.TxtC15.TabIndex = 602
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(93, 148)
        Me.TxtC05.Multiline = True
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC05.Size = New System.Drawing.Size(142, 66)
        Me.TxtC05.TabIndex = 600
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "C04"
        Me.C04.Name = "C04"
        '
        'TxtC06
        '
        Me.TxtC06.ForeColor = System.Drawing.Color.Black
        Me.TxtC06.Location = New System.Drawing.Point(845, 463)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(54, 22)
        Me.TxtC06.TabIndex = 592
        Me.TxtC06.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdPAdd, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.Ccopy, Me.cmdZero, Me.cmdPrn, Me.Cbarcode, Me.cmdinout, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 585
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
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
        'cmdPAdd
        '
        Me.cmdPAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPAdd.ForeColor = System.Drawing.Color.White
        Me.cmdPAdd.Image = My.Resources.Resources.Shopping_bag1
        Me.cmdPAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPAdd.Name = "cmdPAdd"
        Me.cmdPAdd.Size = New System.Drawing.Size(64, 59)
        Me.cmdPAdd.Text = "商品新增"
        Me.cmdPAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'cmdZero
        '
        Me.cmdZero.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdZero.ForeColor = System.Drawing.Color.White
        Me.cmdZero.Image = My.Resources.Resources._7_27
        Me.cmdZero.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdZero.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.Size = New System.Drawing.Size(64, 59)
        Me.cmdZero.Text = "數量清空"
        Me.cmdZero.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdZero.ToolTipText = "數量清空"
        '
        'Cbarcode
        '
        Me.Cbarcode.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'cmdinout
        '
        Me.cmdinout.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdinout.ForeColor = System.Drawing.Color.White
        Me.cmdinout.Image = My.Resources.Resources.Documents
        Me.cmdinout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdinout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdinout.Name = "cmdinout"
        Me.cmdinout.Size = New System.Drawing.Size(40, 59)
        Me.cmdinout.Text = "報表"
        Me.cmdinout.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "Unit"
        Me.Unit.Name = "Unit"
        '
        'PurQtyMod
        '
        Me.PurQtyMod.DataPropertyName = "PurQtyMod"
        Me.PurQtyMod.HeaderText = "PurQtyMod"
        Me.PurQtyMod.Name = "PurQtyMod"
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
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(224, 121)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(163, 21)
        Me.LKC02.TabIndex = 593
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "廠商"
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(753, 463)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 591
        Me.Label8.Text = "結案"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'LabC08
        '
        Me.LabC08.BackColor = System.Drawing.Color.Transparent
        Me.LabC08.ForeColor = System.Drawing.Color.Black
        Me.LabC08.Location = New System.Drawing.Point(224, 92)
        Me.LabC08.Name = "LabC08"
        Me.LabC08.Size = New System.Drawing.Size(127, 21)
        Me.LabC08.TabIndex = 582
        Me.LabC08.Text = "姓名"
        Me.LabC08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(3, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 571
        Me.Label2.Text = "廠商"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(342, 385)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 575
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(256, 384)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 570
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(226, 64)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 572
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC12
        '
        Me.txtC12.Location = New System.Drawing.Point(539, 433)
        Me.txtC12.Name = "txtC12"
        Me.txtC12.Size = New System.Drawing.Size(47, 22)
        Me.txtC12.TabIndex = 599
        Me.txtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC12.Visible = False
        '
        'txtC10
        '
        Me.txtC10.Location = New System.Drawing.Point(486, 433)
        Me.txtC10.Name = "txtC10"
        Me.txtC10.Size = New System.Drawing.Size(47, 22)
        Me.txtC10.TabIndex = 598
        Me.txtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC10.Visible = False
        '
        'lblC11
        '
        Me.lblC11.BackColor = System.Drawing.Color.Transparent
        Me.lblC11.ForeColor = System.Drawing.Color.Black
        Me.lblC11.Location = New System.Drawing.Point(545, 233)
        Me.lblC11.Name = "lblC11"
        Me.lblC11.Size = New System.Drawing.Size(402, 27)
        Me.lblC11.TabIndex = 596
        Me.lblC11.Text = "最後發送時間"
        Me.lblC11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelEMAIL
        '
        Me.LinkLabelEMAIL.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelEMAIL.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelEMAIL.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelEMAIL.Location = New System.Drawing.Point(545, 212)
        Me.LinkLabelEMAIL.Name = "LinkLabelEMAIL"
        Me.LinkLabelEMAIL.Size = New System.Drawing.Size(157, 24)
        Me.LinkLabelEMAIL.TabIndex = 597
        Me.LinkLabelEMAIL.TabStop = True
        Me.LinkLabelEMAIL.Text = "通知廠商採購狀況"
        Me.LinkLabelEMAIL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'UnitPur
        '
        Me.UnitPur.DataPropertyName = "UnitPur"
        Me.UnitPur.HeaderText = "UnitPur"
        Me.UnitPur.Name = "UnitPur"
        '
        'PurQty
        '
        Me.PurQty.DataPropertyName = "PurQty"
        Me.PurQty.HeaderText = "PurQty"
        Me.PurQty.Name = "PurQty"
        '
        'C01Name
        '
        Me.C01Name.DataPropertyName = "C01Name"
        Me.C01Name.HeaderText = "C01Name"
        Me.C01Name.Name = "C01Name"
        '
        'ComboC09
        '
        Me.ComboC09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC09.ForeColor = System.Drawing.Color.Black
        Me.ComboC09.FormattingEnabled = True
        Me.ComboC09.Location = New System.Drawing.Point(835, 65)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC09.Size = New System.Drawing.Size(121, 24)
        Me.ComboC09.TabIndex = 589
        '
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(751, 65)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(80, 24)
        Me.LabC18.TabIndex = 590
        Me.LabC18.Text = "據點"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(1, 221)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(86, 24)
        Me.CheckBox2.TabIndex = 588
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "商品條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        '
        'LabType
        '
        Me.LabType.BackColor = System.Drawing.Color.Transparent
        Me.LabType.ForeColor = System.Drawing.Color.Black
        Me.LabType.Location = New System.Drawing.Point(545, 143)
        Me.LabType.Name = "LabType"
        Me.LabType.Size = New System.Drawing.Size(386, 24)
        Me.LabType.TabIndex = 604
        Me.LabType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'G1Image
        '
        Me.G1Image.DataPropertyName = "G1Image"
        Me.G1Image.HeaderText = "G1Image"
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(93, 217)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(446, 42)
        Me.TxtIn.TabIndex = 583
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'ButtonDeLOther
        '
        Me.ButtonDeLOther.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonDeLOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDeLOther.FlatAppearance.BorderSize = 0
        Me.ButtonDeLOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeLOther.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDeLOther.ForeColor = System.Drawing.Color.Black
        Me.ButtonDeLOther.Location = New System.Drawing.Point(529, 601)
        Me.ButtonDeLOther.Name = "ButtonDeLOther"
        Me.ButtonDeLOther.Size = New System.Drawing.Size(117, 40)
        Me.ButtonDeLOther.TabIndex = 587
        Me.ButtonDeLOther.Text = "繼續進貨"
        Me.ButtonDeLOther.UseVisualStyleBackColor = True
        Me.ButtonDeLOther.Visible = False
        '
        'ButtonToOther
        '
        Me.ButtonToOther.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonToOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonToOther.FlatAppearance.BorderSize = 0
        Me.ButtonToOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonToOther.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonToOther.ForeColor = System.Drawing.Color.Black
        Me.ButtonToOther.Location = New System.Drawing.Point(406, 601)
        Me.ButtonToOther.Name = "ButtonToOther"
        Me.ButtonToOther.Size = New System.Drawing.Size(117, 40)
        Me.ButtonToOther.TabIndex = 586
        Me.ButtonToOther.Text = "不再進貨"
        Me.ButtonToOther.UseVisualStyleBackColor = True
        Me.ButtonToOther.Visible = False
        '
        'lblC07
        '
        Me.lblC07.BackColor = System.Drawing.Color.Transparent
        Me.lblC07.ForeColor = System.Drawing.Color.Black
        Me.lblC07.Location = New System.Drawing.Point(751, 119)
        Me.lblC07.Name = "lblC07"
        Me.lblC07.Size = New System.Drawing.Size(80, 24)
        Me.lblC07.TabIndex = 580
        Me.lblC07.Text = "本單總計"
        Me.lblC07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(835, 119)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(121, 22)
        Me.TxtC07.TabIndex = 581
        Me.TxtC07.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(3, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 579
        Me.Label7.Text = "國外採購"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(93, 64)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 569
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(3, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 576
        Me.Label6.Text = "採購人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(93, 92)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(121, 22)
        Me.TxtC08.TabIndex = 577
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(3, 145)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 574
        Me.Label4.Text = "備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(310, 64)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 573
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(93, 119)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 578
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.C01, Me.C01Name, Me.C02, Me.PurQty, Me.UnitPur, Me.PurQtyMod, Me.Unit, Me.C03, Me.C04, Me.C05, Me.C06, Me.Qty, Me.UnitQty})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView1.Location = New System.Drawing.Point(0, 263)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(778, 149)
        Me.DataGridView1.TabIndex = 584
        '
        'LinkC37
        '
        Me.LinkC37.BackColor = System.Drawing.Color.Transparent
        Me.LinkC37.ForeColor = System.Drawing.Color.Black
        Me.LinkC37.LinkColor = System.Drawing.Color.Navy
        Me.LinkC37.Location = New System.Drawing.Point(555, 92)
        Me.LinkC37.Name = "LinkC37"
        Me.LinkC37.Size = New System.Drawing.Size(55, 24)
        Me.LinkC37.TabIndex = 608
        Me.LinkC37.TabStop = True
        Me.LinkC37.Text = "匯率"
        Me.LinkC37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.Black
        Me.Label36.Location = New System.Drawing.Point(409, 92)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(56, 22)
        Me.Label36.TabIndex = 607
        Me.Label36.Text = "幣別"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC78
        '
        Me.TxtC78.Location = New System.Drawing.Point(469, 92)
        Me.TxtC78.Name = "TxtC78"
        Me.TxtC78.Size = New System.Drawing.Size(76, 22)
        Me.TxtC78.TabIndex = 605
        '
        'TxtC79
        '
        Me.TxtC79.Location = New System.Drawing.Point(614, 92)
        Me.TxtC79.Name = "TxtC79"
        Me.TxtC79.Size = New System.Drawing.Size(76, 22)
        Me.TxtC79.TabIndex = 606
        '
        'TxtC31
        '
        Me.TxtC31.ForeColor = System.Drawing.Color.Black
        Me.TxtC31.Location = New System.Drawing.Point(378, 148)
        Me.TxtC31.Multiline = True
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC31.Size = New System.Drawing.Size(161, 66)
        Me.TxtC31.TabIndex = 610
        '
        'TxtC30
        '
        Me.TxtC30.ForeColor = System.Drawing.Color.Black
        Me.TxtC30.Location = New System.Drawing.Point(241, 148)
        Me.TxtC30.Multiline = True
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC30.Size = New System.Drawing.Size(131, 66)
        Me.TxtC30.TabIndex = 609
        '
        'LabC25
        '
        Me.LabC25.BackColor = System.Drawing.Color.Transparent
        Me.LabC25.ForeColor = System.Drawing.Color.Black
        Me.LabC25.Location = New System.Drawing.Point(441, 64)
        Me.LabC25.Name = "LabC25"
        Me.LabC25.Size = New System.Drawing.Size(72, 24)
        Me.LabC25.TabIndex = 611
        Me.LabC25.Text = "預付訂金"
        Me.LabC25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(519, 64)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(121, 22)
        Me.TxtC25.TabIndex = 612
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(469, 119)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(121, 22)
        Me.TxtC14.TabIndex = 613
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LKC14
        '
        Me.LKC14.BackColor = System.Drawing.Color.Transparent
        Me.LKC14.ForeColor = System.Drawing.Color.Black
        Me.LKC14.LinkColor = System.Drawing.Color.Navy
        Me.LKC14.Location = New System.Drawing.Point(391, 120)
        Me.LKC14.Name = "LKC14"
        Me.LKC14.Size = New System.Drawing.Size(72, 24)
        Me.LKC14.TabIndex = 614
        Me.LKC14.TabStop = True
        Me.LKC14.Text = "稅額"
        Me.LKC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LblC14
        '
        Me.LblC14.BackColor = System.Drawing.Color.Transparent
        Me.LblC14.ForeColor = System.Drawing.Color.Black
        Me.LblC14.Location = New System.Drawing.Point(391, 121)
        Me.LblC14.Name = "LblC14"
        Me.LblC14.Size = New System.Drawing.Size(72, 24)
        Me.LblC14.TabIndex = 615
        Me.LblC14.Text = "稅額"
        Me.LblC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(596, 119)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(94, 24)
        Me.LinkLabel1.TabIndex = 616
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "查看採購單"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPurchaseEn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.LabC25)
        Me.Controls.Add(Me.TxtC25)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.LinkC37)
        Me.Controls.Add(Me.Label36)
        Me.Controls.Add(Me.TxtC78)
        Me.Controls.Add(Me.TxtC79)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.LabeC15)
        Me.Controls.Add(Me.TxtC15)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.TxtC06)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LKC02)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.LabC08)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtC12)
        Me.Controls.Add(Me.txtC10)
        Me.Controls.Add(Me.lblC11)
        Me.Controls.Add(Me.LinkLabelEMAIL)
        Me.Controls.Add(Me.ComboC09)
        Me.Controls.Add(Me.LabC18)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.LabType)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.lblC07)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LKIR)
        Me.Controls.Add(Me.ButtonDeLOther)
        Me.Controls.Add(Me.ButtonToOther)
        Me.Controls.Add(Me.LblC14)
        Me.Controls.Add(Me.LKC14)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmPurchaseEn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "採購單(國外)"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
