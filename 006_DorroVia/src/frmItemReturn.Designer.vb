Partial Class frmItemReturn
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblC03 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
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
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.ButtonDeLOther = New System.Windows.Forms.Button()
        Me.ButtonToOther = New System.Windows.Forms.Button()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ComboC13 = New System.Windows.Forms.ComboBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.CheckBoxPAY1 = New System.Windows.Forms.CheckBox()
        Me.LabelPAY1 = New System.Windows.Forms.LinkLabel()
        Me.LabelPAY2 = New System.Windows.Forms.LinkLabel()
        Me.LKC02 = New System.Windows.Forms.LinkLabel()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.Linksummons = New System.Windows.Forms.LinkLabel()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.LKC14 = New System.Windows.Forms.LinkLabel()
        Me.TxtTotal = New System.Windows.Forms.TextBox()
        Me.lblC11 = New System.Windows.Forms.Label()
        Me.lblC14 = New System.Windows.Forms.Label()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.butGS1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.butGS2 = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(101, 150)
        Me.TxtC08.Multiline = True
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC08.Size = New System.Drawing.Size(885, 48)
        Me.TxtC08.TabIndex = 142
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(340, 421)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 132
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(433, 68)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 129
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(16, 121)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 127
        Me.Label2.Text = "廠商"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.ForeColor = System.Drawing.Color.Black
        Me.TxtC10.Location = New System.Drawing.Point(101, 94)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(121, 22)
        Me.TxtC10.TabIndex = 132
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(16, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 136
        Me.Label6.Text = "退貨人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(16, 150)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 131
        Me.Label4.Text = "備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(254, 421)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 126
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(518, 69)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 130
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(101, 122)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 134
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(228, 93)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(211, 24)
        Me.Label5.TabIndex = 144
        Me.Label5.Text = "姓名"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC03
        '
        Me.lblC03.BackColor = System.Drawing.Color.Transparent
        Me.lblC03.ForeColor = System.Drawing.Color.Black
        Me.lblC03.Location = New System.Drawing.Point(429, 93)
        Me.lblC03.Name = "lblC03"
        Me.lblC03.Size = New System.Drawing.Size(80, 24)
        Me.lblC03.TabIndex = 140
        Me.lblC03.Text = "總金額"
        Me.lblC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(518, 94)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(121, 22)
        Me.TxtC03.TabIndex = 141
        Me.TxtC03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(102, 68)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 139
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(Col有效日2, 67)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 138
        Me.Label7.Text = "退回單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.C01, Me.C01Name, Me.C02, Me.C03, Me.Unit, Me.C04, Me.C05, Me.C06, Me.GS1, Me.GS2, Me.GS3, Me.GS4, Me.butGS1, Me.butGS2})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Location = New System.Drawing.Point(0, 282)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(518, 149)
        Me.DataGridView1.TabIndex = 150
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdPrn, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 222
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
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
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrn
        '
        Me.cmdPrn.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdPrn.ForeColor = System.Drawing.Color.White
        Me.cmdPrn.Image = My.Resources.Resources.print
        Me.cmdPrn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn.Name = "cmdPrn"
        Me.cmdPrn.Size = New System.Drawing.Size(40, 59)
        Me.cmdPrn.Text = "列印"
        Me.cmdPrn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn.ToolTipText = "列印退貨單"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(101, 205)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(511, 42)
        Me.TxtIn.TabIndex = 145
        '
        'ButtonDeLOther
        '
        Me.ButtonDeLOther.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonDeLOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonDeLOther.FlatAppearance.BorderSize = 0
        Me.ButtonDeLOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonDeLOther.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonDeLOther.ForeColor = System.Drawing.Color.Black
        Me.ButtonDeLOther.Location = New System.Drawing.Point(828, 662)
        Me.ButtonDeLOther.Name = "ButtonDeLOther"
        Me.ButtonDeLOther.Size = New System.Drawing.Size(174, 41)
        Me.ButtonDeLOther.TabIndex = 258
        Me.ButtonDeLOther.Text = "取消退回收入"
        Me.ButtonDeLOther.UseVisualStyleBackColor = True
        '
        'ButtonToOther
        '
        Me.ButtonToOther.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonToOther.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonToOther.FlatAppearance.BorderSize = 0
        Me.ButtonToOther.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonToOther.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonToOther.ForeColor = System.Drawing.Color.Black
        Me.ButtonToOther.Location = New System.Drawing.Point(638, 662)
        Me.ButtonToOther.Name = "ButtonToOther"
        Me.ButtonToOther.Size = New System.Drawing.Size(174, 41)
        Me.ButtonToOther.TabIndex = 257
        Me.ButtonToOther.Text = "產生退回收入"
        Me.ButtonToOther.UseVisualStyleBackColor = True
        '
        'Timer1
        '
        Me.Timer1.Interval = 2000
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(0, 205)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(94, 24)
        Me.CheckBox2.TabIndex = 387
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "商品條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'ComboC13
        '
        Me.ComboC13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC13.ForeColor = System.Drawing.Color.Black
        Me.ComboC13.FormattingEnabled = True
        Me.ComboC13.Location = New System.Drawing.Point(785, 65)
        Me.ComboC13.Name = "ComboC13"
        Me.ComboC13.Size = New System.Drawing.Size(169, 24)
        Me.ComboC13.TabIndex = 395
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(698, 65)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(80, 24)
        Me.LabC13.TabIndex = 396
        Me.LabC13.Text = "據點"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBoxPAY1
        '
        Me.CheckBoxPAY1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPAY1.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPAY1.Location = New System.Drawing.Point(518, 124)
        Me.CheckBoxPAY1.Name = "CheckBoxPAY1"
        Me.CheckBoxPAY1.Size = New System.Drawing.Size(119, 20)
        Me.CheckBoxPAY1.TabIndex = 397
        Me.CheckBoxPAY1.Text = "現金收款"
        Me.CheckBoxPAY1.UseVisualStyleBackColor = False
        '
        'LabelPAY1
        '
        Me.LabelPAY1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY1.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY1.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY1.Location = New System.Drawing.Point(460, 124)
        Me.LabelPAY1.Name = "LabelPAY1"
        Me.LabelPAY1.Size = New System.Drawing.Size(120, 20)
        Me.LabelPAY1.TabIndex = 405
        Me.LabelPAY1.TabStop = True
        Me.LabelPAY1.Text = "未收款"
        Me.LabelPAY1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPAY2
        '
        Me.LabelPAY2.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY2.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY2.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY2.Location = New System.Drawing.Point(586, 124)
        Me.LabelPAY2.Name = "LabelPAY2"
        Me.LabelPAY2.Size = New System.Drawing.Size(131, 20)
        Me.LabelPAY2.TabIndex = 409
        Me.LabelPAY2.TabStop = True
        Me.LabelPAY2.Text = "未收款"
        Me.LabelPAY2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(228, 125)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(211, 21)
        Me.LKC02.TabIndex = 410
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "廠商"
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(445, 367)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 446
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(764, 225)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(222, 22)
        Me.LabEditEND.TabIndex = 569
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Linksummons
        '
        Me.Linksummons.BackColor = System.Drawing.Color.Transparent
        Me.Linksummons.ForeColor = System.Drawing.Color.Black
        Me.Linksummons.LinkColor = System.Drawing.Color.Navy
        Me.Linksummons.Location = New System.Drawing.Point(228, 68)
        Me.Linksummons.Name = "Linksummons"
        Me.Linksummons.Size = New System.Drawing.Size(24, 21)
        Me.Linksummons.TabIndex = 617
        Me.Linksummons.TabStop = True
        Me.Linksummons.Text = "傳"
        Me.Linksummons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(785, 95)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(121, 22)
        Me.TxtC14.TabIndex = 618
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LKC14
        '
        Me.LKC14.BackColor = System.Drawing.Color.Transparent
        Me.LKC14.ForeColor = System.Drawing.Color.Black
        Me.LKC14.LinkColor = System.Drawing.Color.Navy
        Me.LKC14.Location = New System.Drawing.Point(701, 94)
        Me.LKC14.Name = "LKC14"
        Me.LKC14.Size = New System.Drawing.Size(77, 24)
        Me.LKC14.TabIndex = 619
        Me.LKC14.TabStop = True
        Me.LKC14.Text = "外加稅額"
        Me.LKC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtTotal
        '
        Me.TxtTotal.ForeColor = System.Drawing.Color.Black
        Me.TxtTotal.Location = New System.Drawing.Point(785, 121)
        Me.TxtTotal.Name = "TxtTotal"
        Me.TxtTotal.Size = New System.Drawing.Size(121, 22)
        Me.TxtTotal.TabIndex = 620
        Me.TxtTotal.TabStop = False
        Me.TxtTotal.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblC11
        '
        Me.lblC11.BackColor = System.Drawing.Color.Transparent
        Me.lblC11.ForeColor = System.Drawing.Color.Black
        Me.lblC11.Location = New System.Drawing.Point(701, 121)
        Me.lblC11.Name = "lblC11"
        Me.lblC11.Size = New System.Drawing.Size(80, 24)
        Me.lblC11.TabIndex = 621
        Me.lblC11.Text = "本單總計"
        Me.lblC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC14
        '
        Me.lblC14.BackColor = System.Drawing.Color.Transparent
        Me.lblC14.ForeColor = System.Drawing.Color.Black
        Me.lblC14.Location = New System.Drawing.Point(731, 94)
        Me.lblC14.Name = "lblC14"
        Me.lblC14.Size = New System.Drawing.Size(45, 24)
        Me.lblC14.TabIndex = 622
        Me.lblC14.Text = "稅額"
        Me.lblC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'G1Image
        '
        Me.G1Image.DataPropertyName = "G1Image"
        Me.G1Image.HeaderText = "G1Image"
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        Me.G1Image.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01Name
        '
        Me.C01Name.DataPropertyName = "C01Name"
        Me.C01Name.HeaderText = "C01Name"
        Me.C01Name.Name = "C01Name"
        Me.C01Name.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'C03
        '
        Me.C03.DataPropertyName = "C03"
        Me.C03.HeaderText = "C03"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "單位"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "C04"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        Me.C05.ReadOnly = True
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "C06"
        Me.C06.Name = "C06"
        Me.C06.ReadOnly = True
        '
        'GS1
        '
        Me.GS1.DataPropertyName = "批號"
        Me.GS1.HeaderText = "GS1"
        Me.GS1.Name = "GS1"
        Me.GS1.ReadOnly = True
        Me.GS1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GS2
        '
        Me.GS2.DataPropertyName = "有效日"
        Me.GS2.HeaderText = "GS2"
        Me.GS2.Name = "GS2"
        Me.GS2.ReadOnly = True
        Me.GS2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'GS3
        '
        Me.GS3.DataPropertyName = "GS3"
        Me.GS3.HeaderText = "GS3"
        Me.GS3.Name = "GS3"
        Me.GS3.ReadOnly = True
        '
        'GS4
        '
        Me.GS4.DataPropertyName = "GS4"
        Me.GS4.HeaderText = "GS4"
        Me.GS4.Name = "GS4"
        Me.GS4.ReadOnly = True
        '
        'butGS1
        '
        Me.butGS1.DataPropertyName = "批號2"
        Me.butGS1.HeaderText = "butGS1"
        Me.butGS1.Name = "butGS1"
        Me.butGS1.ReadOnly = True
        '
        'butGS2
        '
        Me.butGS2.DataPropertyName = "有效日2"
        Me.butGS2.HeaderText = "butGS2"
        Me.butGS2.Name = "butGS2"
        Me.butGS2.ReadOnly = True
        '
        'frmItemReturn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.TxtTotal)
        Me.Controls.Add(Me.lblC11)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.Linksummons)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.LKC02)
        Me.Controls.Add(Me.LabelPAY2)
        Me.Controls.Add(Me.ComboC13)
        Me.Controls.Add(Me.LabC13)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtC10)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblC03)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.CheckBoxPAY1)
        Me.Controls.Add(Me.LabelPAY1)
        Me.Controls.Add(Me.ButtonToOther)
        Me.Controls.Add(Me.ButtonDeLOther)
        Me.Controls.Add(Me.LKC14)
        Me.Controls.Add(Me.lblC14)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmItemReturn"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品退貨(退貨給供應商)"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
