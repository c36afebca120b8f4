Partial Class frmPurchase0
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cbarcode = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdinout = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.LabC18 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitPur = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PurQtyMod = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.Ccopy = New System.Windows.Forms.ToolStripButton()
        Me.cmdZero = New System.Windows.Forms.ToolStripButton()
        Me.LabC08 = New System.Windows.Forms.Label()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC06 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.LKIR = New System.Windows.Forms.LinkLabel()
        Me.txtC12 = New System.Windows.Forms.TextBox()
        Me.txtC10 = New System.Windows.Forms.TextBox()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LabType = New System.Windows.Forms.Label()
        Me.ButtonInvalid = New System.Windows.Forms.Button()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.ButtonInvalidUn = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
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
        'ComboC09
        '
        Me.ComboC09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC09.ForeColor = System.Drawing.Color.Black
        Me.ComboC09.FormattingEnabled = True
        Me.ComboC09.Location = New System.Drawing.Point(837, 67)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC09.Size = New System.Drawing.Size(121, 24)
        Me.ComboC09.TabIndex = 439
        '
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(753, 67)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(80, 24)
        Me.LabC18.TabIndex = 440
        Me.LabC18.Text = "申購據點"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(3, 223)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(86, 24)
        Me.CheckBox2.TabIndex = 434
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "商品條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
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
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(95, 219)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(446, 42)
        Me.TxtIn.TabIndex = 425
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
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(5, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 417
        Me.Label7.Text = "申購單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(95, 66)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 407
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(5, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 414
        Me.Label6.Text = "申購人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(95, 94)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(121, 22)
        Me.TxtC08.TabIndex = 415
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(5, 147)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 412
        Me.Label4.Text = "備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(432, 69)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 411
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.C01, Me.C01Name, Me.C02, Me.PurQty, Me.UnitPur, Me.PurQtyMod, Me.Unit, Me.C03, Me.C04, Me.C05, Me.C06, Me.Qty, Me.UnitQty})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(1, 263)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(778, 149)
        Me.DataGridView1.TabIndex = 427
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
        'PurQty
        '
        Me.PurQty.DataPropertyName = "PurQty"
        Me.PurQty.HeaderText = "PurQty"
        Me.PurQty.Name = "PurQty"
        '
        'UnitPur
        '
        Me.UnitPur.DataPropertyName = "UnitPur"
        Me.UnitPur.HeaderText = "UnitPur"
        Me.UnitPur.Name = "UnitPur"
        '
        'PurQtyMod
        '
        Me.PurQtyMod.DataPropertyName = "PurQtyMod"
        Me.PurQtyMod.HeaderText = "PurQtyMod"
        Me.PurQtyMod.Name = "PurQtyMod"
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "Unit"
        Me.Unit.Name = "Unit"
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
        'Qty
        '
        Me.Qty.DataPropertyName = "Qty"
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        '
        'UnitQty
        '
        Me.UnitQty.DataPropertyName = "UnitQty"
        Me.UnitQty.HeaderText = "UnitQty"
        Me.UnitQty.Name = "UnitQty"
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
        Me.ToolStrip1.TabIndex = 428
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
        'LabC08
        '
        Me.LabC08.BackColor = System.Drawing.Color.Transparent
        Me.LabC08.ForeColor = System.Drawing.Color.Black
        Me.LabC08.Location = New System.Drawing.Point(226, 94)
        Me.LabC08.Name = "LabC08"
        Me.LabC08.Size = New System.Drawing.Size(127, 21)
        Me.LabC08.TabIndex = 422
        Me.LabC08.Text = "姓名"
        Me.LabC08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(350, 389)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 413
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(264, 388)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 408
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(347, 66)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 410
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC06
        '
        Me.TxtC06.ForeColor = System.Drawing.Color.Black
        Me.TxtC06.Location = New System.Drawing.Point(853, 467)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(54, 22)
        Me.TxtC06.TabIndex = 442
        Me.TxtC06.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(761, 467)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 441
        Me.Label8.Text = "結案"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(429, 311)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 444
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'LKIR
        '
        Me.LKIR.BackColor = System.Drawing.Color.Transparent
        Me.LKIR.ForeColor = System.Drawing.Color.Black
        Me.LKIR.LinkColor = System.Drawing.Color.Navy
        Me.LKIR.Location = New System.Drawing.Point(738, 152)
        Me.LKIR.Name = "LKIR"
        Me.LKIR.Size = New System.Drawing.Size(42, 24)
        Me.LKIR.TabIndex = 445
        Me.LKIR.TabStop = True
        Me.LKIR.Text = "查看"
        Me.LKIR.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LKIR.Visible = False
        '
        'txtC12
        '
        Me.txtC12.Location = New System.Drawing.Point(547, 437)
        Me.txtC12.Name = "txtC12"
        Me.txtC12.Size = New System.Drawing.Size(47, 22)
        Me.txtC12.TabIndex = 456
        Me.txtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC12.Visible = False
        '
        'txtC10
        '
        Me.txtC10.Location = New System.Drawing.Point(494, 437)
        Me.txtC10.Name = "txtC10"
        Me.txtC10.Size = New System.Drawing.Size(47, 22)
        Me.txtC10.TabIndex = 455
        Me.txtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC10.Visible = False
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(95, 150)
        Me.TxtC05.Multiline = True
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC05.Size = New System.Drawing.Size(142, 66)
        Me.TxtC05.TabIndex = 457
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(761, 219)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(213, 22)
        Me.LabEditEND.TabIndex = 567
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabType
        '
        Me.LabType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabType.ForeColor = System.Drawing.Color.Black
        Me.LabType.Location = New System.Drawing.Point(544, 153)
        Me.LabType.Name = "LabType"
        Me.LabType.Size = New System.Drawing.Size(198, 18)
        Me.LabType.TabIndex = 570
        Me.LabType.Text = "狀態:XXXX"
        '
        'ButtonInvalid
        '
        Me.ButtonInvalid.BackColor = System.Drawing.Color.Transparent
        Me.ButtonInvalid.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonInvalid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonInvalid.FlatAppearance.BorderSize = 0
        Me.ButtonInvalid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonInvalid.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonInvalid.ForeColor = System.Drawing.Color.Black
        Me.ButtonInvalid.Location = New System.Drawing.Point(493, 554)
        Me.ButtonInvalid.Name = "ButtonInvalid"
        Me.ButtonInvalid.Size = New System.Drawing.Size(107, 41)
        Me.ButtonInvalid.TabIndex = 571
        Me.ButtonInvalid.Text = "不需要申購"
        Me.ButtonInvalid.UseVisualStyleBackColor = False
        Me.ButtonInvalid.Visible = False
        '
        'TxtC31
        '
        Me.TxtC31.ForeColor = System.Drawing.Color.Black
        Me.TxtC31.Location = New System.Drawing.Point(380, 150)
        Me.TxtC31.Multiline = True
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC31.Size = New System.Drawing.Size(161, 66)
        Me.TxtC31.TabIndex = 574
        '
        'TxtC30
        '
        Me.TxtC30.ForeColor = System.Drawing.Color.Black
        Me.TxtC30.Location = New System.Drawing.Point(243, 150)
        Me.TxtC30.Multiline = True
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC30.Size = New System.Drawing.Size(131, 66)
        Me.TxtC30.TabIndex = 573
        '
        'ButtonInvalidUn
        '
        Me.ButtonInvalidUn.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonInvalidUn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonInvalidUn.FlatAppearance.BorderSize = 0
        Me.ButtonInvalidUn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonInvalidUn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonInvalidUn.ForeColor = System.Drawing.Color.Black
        Me.ButtonInvalidUn.Location = New System.Drawing.Point(606, 554)
        Me.ButtonInvalidUn.Name = "ButtonInvalidUn"
        Me.ButtonInvalidUn.Size = New System.Drawing.Size(117, 40)
        Me.ButtonInvalidUn.TabIndex = 575
        Me.ButtonInvalidUn.Text = "繼續申購"
        Me.ButtonInvalidUn.UseVisualStyleBackColor = True
        Me.ButtonInvalidUn.Visible = False
        '
        'frmPurchase0
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ButtonInvalidUn)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.ButtonInvalid)
        Me.Controls.Add(Me.LabType)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.LKIR)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.TxtC06)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboC09)
        Me.Controls.Add(Me.LabC18)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LabC08)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtC12)
        Me.Controls.Add(Me.txtC10)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmPurchase0"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "進貨申購單"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
