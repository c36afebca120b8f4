Partial Class frmItemGroup
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC52 = New System.Windows.Forms.TextBox()
        Me.CheckC27 = New System.Windows.Forms.CheckBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabA02 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtC53 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Labelitemid = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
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
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.ToolImage = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.ComboC07 = New System.Windows.Forms.ComboBox()
        Me.lblC07 = New System.Windows.Forms.Label()
        Me.txtC39 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtC38 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.LinkLabelitemid = New System.Windows.Forms.LinkLabel()
        Me.Labeladdnew = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkhttpHelp = New System.Windows.Forms.LinkLabel()
        Me.TxtHttp = New System.Windows.Forms.TextBox()
        Me.LinkHttpEdit = New System.Windows.Forms.LinkLabel()
        Me.LinkHttpSelect = New System.Windows.Forms.LinkLabel()
        Me.LinkHttpCopy = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(515, 445)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 431
        Me.Label2.Text = "終止日期"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(268, 445)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 429
        Me.Label1.Text = "起始日期"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'TxtC52
        '
        Me.TxtC52.ForeColor = System.Drawing.Color.Black
        Me.TxtC52.Location = New System.Drawing.Point(354, 445)
        Me.TxtC52.Name = "TxtC52"
        Me.TxtC52.Size = New System.Drawing.Size(155, 22)
        Me.TxtC52.TabIndex = 430
        Me.TxtC52.Visible = False
        '
        'CheckC27
        '
        Me.CheckC27.BackColor = System.Drawing.Color.Transparent
        Me.CheckC27.ForeColor = System.Drawing.Color.Black
        Me.CheckC27.Location = New System.Drawing.Point(761, 138)
        Me.CheckC27.Name = "CheckC27"
        Me.CheckC27.Size = New System.Drawing.Size(105, 20)
        Me.CheckC27.TabIndex = 428
        Me.CheckC27.Text = "商品失效"
        Me.CheckC27.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(0, 251)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(518, 149)
        Me.DataGridView1.TabIndex = 421
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = ""
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = True
        '
        'G1Image
        '
        Me.G1Image.DataPropertyName = "G1Image"
        Me.G1Image.HeaderText = ""
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        Me.G1Image.ReadOnly = True
        '
        'TxtC30
        '
        Me.TxtC30.ForeColor = System.Drawing.Color.Black
        Me.TxtC30.Location = New System.Drawing.Point(335, 136)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(395, 22)
        Me.TxtC30.TabIndex = 423
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(249, 135)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 422
        Me.Label6.Text = "條碼"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA02
        '
        Me.LabA02.BackColor = System.Drawing.Color.Transparent
        Me.LabA02.ForeColor = System.Drawing.Color.Black
        Me.LabA02.Location = New System.Drawing.Point(249, 103)
        Me.LabA02.Name = "LabA02"
        Me.LabA02.Size = New System.Drawing.Size(80, 24)
        Me.LabA02.TabIndex = 417
        Me.LabA02.Text = "分類"
        Me.LabA02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(335, 71)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(394, 22)
        Me.TxtC01.TabIndex = 419
        '
        'TxtC53
        '
        Me.TxtC53.ForeColor = System.Drawing.Color.Black
        Me.TxtC53.Location = New System.Drawing.Point(600, 445)
        Me.TxtC53.Name = "TxtC53"
        Me.TxtC53.Size = New System.Drawing.Size(121, 22)
        Me.TxtC53.TabIndex = 432
        Me.TxtC53.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(249, 169)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 426
        Me.Label8.Text = "售價"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC09
        '
        Me.TxtC09.ForeColor = System.Drawing.Color.Black
        Me.TxtC09.Location = New System.Drawing.Point(335, 169)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(94, 22)
        Me.TxtC09.TabIndex = 427
        Me.TxtC09.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(95, 70)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(145, 22)
        Me.TxtA01.TabIndex = 425
        '
        'Labelitemid
        '
        Me.Labelitemid.BackColor = System.Drawing.Color.Transparent
        Me.Labelitemid.ForeColor = System.Drawing.Color.Black
        Me.Labelitemid.Location = New System.Drawing.Point(12, 68)
        Me.Labelitemid.Name = "Labelitemid"
        Me.Labelitemid.Size = New System.Drawing.Size(77, 24)
        Me.Labelitemid.TabIndex = 424
        Me.Labelitemid.Text = "組合代碼"
        Me.Labelitemid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(249, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 418
        Me.Label9.Text = "組合名稱"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.ForeColor = System.Drawing.Color.Black
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(335, 103)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(395, 24)
        Me.ComboC04.TabIndex = 420
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = Global.DorroVia.My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdInput, Me.ToolImage, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1016, 62)
        Me.ToolStrip1.TabIndex = 433
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = Global.DorroVia.My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(53, 59)
        Me.ToolStripLabel1.Text = "EZTOOL"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'cmdFirst
        '
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.Color.White
        Me.cmdFirst.Image = Global.DorroVia.My.Resources.Resources.resultset_first
        Me.cmdFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(51, 59)
        Me.cmdFirst.Text = "第一筆"
        Me.cmdFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = Global.DorroVia.My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = Global.DorroVia.My.Resources.Resources.resultset_next
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(51, 59)
        Me.cmdNext.Text = "下一筆"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdLast
        '
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdLast.ForeColor = System.Drawing.Color.White
        Me.cmdLast.Image = Global.DorroVia.My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(64, 59)
        Me.cmdLast.Text = "最後一筆"
        Me.cmdLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = Global.DorroVia.My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(40, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = Global.DorroVia.My.Resources.Resources.report_edit
        Me.cmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(40, 59)
        Me.cmdEdit.Text = "編輯"
        Me.cmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Image = Global.DorroVia.My.Resources.Resources.report_go
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(40, 59)
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = Global.DorroVia.My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(40, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = Global.DorroVia.My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = Global.DorroVia.My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(40, 59)
        Me.cmdInput.Text = "匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將商品資料整批匯入"
        '
        'ToolImage
        '
        Me.ToolImage.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ToolImage.ForeColor = System.Drawing.Color.White
        Me.ToolImage.Image = Global.DorroVia.My.Resources.Resources.Pictures
        Me.ToolImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImage.Name = "ToolImage"
        Me.ToolImage.Size = New System.Drawing.Size(40, 59)
        Me.ToolImage.Text = "同步"
        Me.ToolImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = Global.DorroVia.My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 59)
        Me.cmdHelp.Text = "教學"
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = Global.DorroVia.My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(15, 98)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(225, 130)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 434
        Me.PictureBox1.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.Location = New System.Drawing.Point(0, 406)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(518, 149)
        Me.DataGridView2.TabIndex = 435
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = ""
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(589, 270)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 436
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.Transparent
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.Black
        Me.AA03.Location = New System.Drawing.Point(417, 295)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(191, 34)
        Me.AA03.TabIndex = 437
        Me.AA03.Text = "字體裡面定義"
        Me.AA03.Visible = False
        '
        'ComboC07
        '
        Me.ComboC07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC07.ForeColor = System.Drawing.Color.Black
        Me.ComboC07.FormattingEnabled = True
        Me.ComboC07.Location = New System.Drawing.Point(808, 72)
        Me.ComboC07.Name = "ComboC07"
        Me.ComboC07.Size = New System.Drawing.Size(124, 24)
        Me.ComboC07.TabIndex = 438
        '
        'lblC07
        '
        Me.lblC07.BackColor = System.Drawing.Color.Transparent
        Me.lblC07.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC07.ForeColor = System.Drawing.Color.Black
        Me.lblC07.Location = New System.Drawing.Point(735, 72)
        Me.lblC07.Name = "lblC07"
        Me.lblC07.Size = New System.Drawing.Size(65, 24)
        Me.lblC07.TabIndex = 439
        Me.lblC07.Text = "單位"
        Me.lblC07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC39
        '
        Me.txtC39.ForeColor = System.Drawing.Color.Black
        Me.txtC39.Location = New System.Drawing.Point(808, 169)
        Me.txtC39.Multiline = True
        Me.txtC39.Name = "txtC39"
        Me.txtC39.Size = New System.Drawing.Size(190, 72)
        Me.txtC39.TabIndex = 443
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(450, 169)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 24)
        Me.Label3.TabIndex = 440
        Me.Label3.Text = "備註一"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC38
        '
        Me.txtC38.ForeColor = System.Drawing.Color.Black
        Me.txtC38.Location = New System.Drawing.Point(521, 169)
        Me.txtC38.Multiline = True
        Me.txtC38.Name = "txtC38"
        Me.txtC38.Size = New System.Drawing.Size(209, 72)
        Me.txtC38.TabIndex = 441
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(735, 169)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 24)
        Me.Label10.TabIndex = 442
        Me.Label10.Text = "備註二"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(578, 342)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(121, 22)
        Me.TxtC07.TabIndex = 444
        Me.TxtC07.TabStop = False
        Me.TxtC07.Visible = False
        '
        'LinkLabelitemid
        '
        Me.LinkLabelitemid.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelitemid.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelitemid.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelitemid.Location = New System.Drawing.Point(6, 69)
        Me.LinkLabelitemid.Name = "LinkLabelitemid"
        Me.LinkLabelitemid.Size = New System.Drawing.Size(83, 24)
        Me.LinkLabelitemid.TabIndex = 917
        Me.LinkLabelitemid.TabStop = True
        Me.LinkLabelitemid.Text = "組合代碼"
        Me.LinkLabelitemid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelitemid.Visible = False
        '
        'Labeladdnew
        '
        Me.Labeladdnew.AutoSize = True
        Me.Labeladdnew.BackColor = System.Drawing.Color.Gainsboro
        Me.Labeladdnew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labeladdnew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeladdnew.ForeColor = System.Drawing.Color.Red
        Me.Labeladdnew.Location = New System.Drawing.Point(252, 251)
        Me.Labeladdnew.Name = "Labeladdnew"
        Me.Labeladdnew.Size = New System.Drawing.Size(74, 20)
        Me.Labeladdnew.TabIndex = 918
        Me.Labeladdnew.Text = "商品代碼"
        Me.Labeladdnew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labeladdnew.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 3500
        '
        'LinkhttpHelp
        '
        Me.LinkhttpHelp.BackColor = System.Drawing.Color.Transparent
        Me.LinkhttpHelp.ForeColor = System.Drawing.Color.Black
        Me.LinkhttpHelp.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkhttpHelp.Location = New System.Drawing.Point(240, 197)
        Me.LinkhttpHelp.Name = "LinkhttpHelp"
        Me.LinkhttpHelp.Size = New System.Drawing.Size(89, 30)
        Me.LinkhttpHelp.TabIndex = 920
        Me.LinkhttpHelp.TabStop = True
        Me.LinkhttpHelp.Text = "庫存圖網址"
        Me.LinkhttpHelp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtHttp
        '
        Me.TxtHttp.ForeColor = System.Drawing.Color.Black
        Me.TxtHttp.Location = New System.Drawing.Point(335, 201)
        Me.TxtHttp.Name = "TxtHttp"
        Me.TxtHttp.Size = New System.Drawing.Size(180, 22)
        Me.TxtHttp.TabIndex = 919
        '
        'LinkHttpEdit
        '
        Me.LinkHttpEdit.BackColor = System.Drawing.Color.Transparent
        Me.LinkHttpEdit.ForeColor = System.Drawing.Color.Black
        Me.LinkHttpEdit.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkHttpEdit.Location = New System.Drawing.Point(426, 223)
        Me.LinkHttpEdit.Name = "LinkHttpEdit"
        Me.LinkHttpEdit.Size = New System.Drawing.Size(45, 25)
        Me.LinkHttpEdit.TabIndex = 923
        Me.LinkHttpEdit.TabStop = True
        Me.LinkHttpEdit.Text = "編輯"
        Me.LinkHttpEdit.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkHttpSelect
        '
        Me.LinkHttpSelect.BackColor = System.Drawing.Color.Transparent
        Me.LinkHttpSelect.ForeColor = System.Drawing.Color.Black
        Me.LinkHttpSelect.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkHttpSelect.Location = New System.Drawing.Point(379, 223)
        Me.LinkHttpSelect.Name = "LinkHttpSelect"
        Me.LinkHttpSelect.Size = New System.Drawing.Size(45, 25)
        Me.LinkHttpSelect.TabIndex = 922
        Me.LinkHttpSelect.TabStop = True
        Me.LinkHttpSelect.Text = "查看"
        Me.LinkHttpSelect.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkHttpCopy
        '
        Me.LinkHttpCopy.BackColor = System.Drawing.Color.Transparent
        Me.LinkHttpCopy.ForeColor = System.Drawing.Color.Black
        Me.LinkHttpCopy.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkHttpCopy.Location = New System.Drawing.Point(335, 223)
        Me.LinkHttpCopy.Name = "LinkHttpCopy"
        Me.LinkHttpCopy.Size = New System.Drawing.Size(45, 25)
        Me.LinkHttpCopy.TabIndex = 921
        Me.LinkHttpCopy.TabStop = True
        Me.LinkHttpCopy.Text = "複製"
        Me.LinkHttpCopy.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(470, 223)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(45, 25)
        Me.LinkLabel1.TabIndex = 924
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "據點"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmItemGroup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1016, 734)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LinkHttpEdit)
        Me.Controls.Add(Me.LinkHttpSelect)
        Me.Controls.Add(Me.LinkHttpCopy)
        Me.Controls.Add(Me.LinkhttpHelp)
        Me.Controls.Add(Me.TxtHttp)
        Me.Controls.Add(Me.Labeladdnew)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.txtC39)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtC38)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ComboC07)
        Me.Controls.Add(Me.lblC07)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.CheckC27)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabA02)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtC09)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboC04)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC52)
        Me.Controls.Add(Me.TxtC53)
        Me.Controls.Add(Me.LinkLabelitemid)
        Me.Controls.Add(Me.Labelitemid)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmItemGroup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "組合商品"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TxtC52 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CheckC27 As System.Windows.Forms.CheckBox
    Public WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabA02 As System.Windows.Forms.Label
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC53 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC09 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents Labelitemid As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents ComboC04 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdInput As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolImage As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents G2D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents txtPhoto As System.Windows.Forms.TextBox
    Friend WithEvents AA03 As System.Windows.Forms.Label
    Friend WithEvents ComboC07 As System.Windows.Forms.ComboBox
    Friend WithEvents lblC07 As System.Windows.Forms.Label
    Friend WithEvents txtC39 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtC38 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtC07 As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabelitemid As System.Windows.Forms.LinkLabel
    Friend WithEvents Labeladdnew As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LinkhttpHelp As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtHttp As System.Windows.Forms.TextBox
    Friend WithEvents LinkHttpEdit As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkHttpSelect As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkHttpCopy As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As LinkLabel
End Class
