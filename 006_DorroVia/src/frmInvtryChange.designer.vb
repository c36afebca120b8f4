Partial Class frmInvtryChange
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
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
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint2 = New System.Windows.Forms.ToolStripButton()
        Me.CprnLabel = New System.Windows.Forms.ToolStripButton()
        Me.Cbarcode = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput2 = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.ComboC13 = New System.Windows.Forms.ComboBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AA03 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.rbC03a = New System.Windows.Forms.RadioButton()
        Me.rbC03b = New System.Windows.Forms.RadioButton()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.txtC14 = New System.Windows.Forms.TextBox()
        Me.CheckOPEN = New System.Windows.Forms.CheckBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.PanLoad = New System.Windows.Forms.Panel()
        Me.LabLoad = New System.Windows.Forms.Label()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LKC03 = New System.Windows.Forms.LinkLabel()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Loca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.locaEdit = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS1cmd = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS2cmd = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C08 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.A03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.PanLoad.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(98, 123)
        Me.TxtC04.Multiline = True
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC04.Size = New System.Drawing.Size(886, 48)
        Me.TxtC04.TabIndex = 160
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(342, 92)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 158
        Me.Label8.Text = "總金額"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.Location = New System.Drawing.Point(428, 93)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(120, 22)
        Me.TxtC10.TabIndex = 149
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(98, 67)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(175, 22)
        Me.TxtA01.TabIndex = 145
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 156
        Me.Label7.Text = "調整單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.C01, Me.C01Name, Me.C05, Me.C07, Me.C02, Me.C03, Me.C04, Me.C06, Me.Unit, Me.Loca, Me.locaEdit, Me.GS1, Me.GS1cmd, Me.GS2, Me.GS2cmd, Me.GS3, Me.GS4, Me.C08, Me.A03})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(12, 226)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(998, 149)
        Me.DataGridView1.TabIndex = 170
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(225, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(128, 24)
        Me.Label3.TabIndex = 161
        Me.Label3.Text = "姓名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(198, 413)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 150
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(342, 65)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 147
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC09
        '
        Me.TxtC09.Location = New System.Drawing.Point(98, 94)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(121, 22)
        Me.TxtC09.TabIndex = 155
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(13, 94)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 154
        Me.Label6.Text = "調整人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(13, 123)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 24)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(113, 413)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 146
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(427, 66)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 148
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdPrint, Me.cmdPrint2, Me.CprnLabel, Me.Cbarcode, Me.cmdInput, Me.cmdInput2, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 223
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
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.White
        Me.cmdPrint.Image = My.Resources.Resources.Empty_document
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrint.Text = "差異表"
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.ToolTipText = "列印庫存差異表"
        '
        'cmdPrint2
        '
        Me.cmdPrint2.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint2.ForeColor = System.Drawing.Color.White
        Me.cmdPrint2.Image = My.Resources.Resources.Empty_document
        Me.cmdPrint2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint2.Name = "cmdPrint2"
        Me.cmdPrint2.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrint2.Text = "盤點表"
        Me.cmdPrint2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint2.ToolTipText = "列印庫存盤點表"
        '
        'CprnLabel
        '
        Me.CprnLabel.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CprnLabel.ForeColor = System.Drawing.Color.White
        Me.CprnLabel.Image = My.Resources.Resources.Documents
        Me.CprnLabel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CprnLabel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CprnLabel.Name = "CprnLabel"
        Me.CprnLabel.Size = New System.Drawing.Size(40, 59)
        Me.CprnLabel.Text = "標籤"
        Me.CprnLabel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CprnLabel.ToolTipText = "將商品整批建立條碼"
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
        Me.Cbarcode.ToolTipText = "將商品整批建立條碼"
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(40, 59)
        Me.cmdInput.Text = "匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將商品資料整批匯入"
        '
        'cmdInput2
        '
        Me.cmdInput2.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdInput2.ForeColor = System.Drawing.Color.White
        Me.cmdInput2.Image = My.Resources.Resources._7_27
        Me.cmdInput2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput2.Name = "cmdInput2"
        Me.cmdInput2.Size = New System.Drawing.Size(64, 59)
        Me.cmdInput2.Text = "藍芽盤點"
        Me.cmdInput2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'ComboC13
        '
        Me.ComboC13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC13.FormattingEnabled = True
        Me.ComboC13.Location = New System.Drawing.Point(788, 65)
        Me.ComboC13.Name = "ComboC13"
        Me.ComboC13.Size = New System.Drawing.Size(196, 24)
        Me.ComboC13.TabIndex = 395
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(711, 65)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(71, 24)
        Me.LabC13.TabIndex = 396
        Me.LabC13.Text = "據點"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(53, 176)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(45, 44)
        Me.CheckBox2.TabIndex = 398
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.Location = New System.Drawing.Point(98, 177)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(324, 42)
        Me.TxtIn.TabIndex = 397
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.Transparent
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(404, 341)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(191, 34)
        Me.AA03.TabIndex = 427
        Me.AA03.Text = "字體裡面定義"
        Me.AA03.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(426, 179)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 24)
        Me.Label2.TabIndex = 428
        Me.Label2.Text = "輸入方式:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbC03a
        '
        Me.rbC03a.BackColor = System.Drawing.Color.Transparent
        Me.rbC03a.Checked = True
        Me.rbC03a.ForeColor = System.Drawing.Color.Black
        Me.rbC03a.Location = New System.Drawing.Point(508, 174)
        Me.rbC03a.Name = "rbC03a"
        Me.rbC03a.Size = New System.Drawing.Size(135, 37)
        Me.rbC03a.TabIndex = 429
        Me.rbC03a.TabStop = True
        Me.rbC03a.Text = "實際現有庫存"
        Me.rbC03a.UseVisualStyleBackColor = False
        '
        'rbC03b
        '
        Me.rbC03b.BackColor = System.Drawing.Color.Transparent
        Me.rbC03b.ForeColor = System.Drawing.Color.Black
        Me.rbC03b.Location = New System.Drawing.Point(649, 174)
        Me.rbC03b.Name = "rbC03b"
        Me.rbC03b.Size = New System.Drawing.Size(166, 35)
        Me.rbC03b.TabIndex = 430
        Me.rbC03b.Text = "增加或減少的數量"
        Me.rbC03b.UseVisualStyleBackColor = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.Transparent
        Me.lblimg.Location = New System.Drawing.Point(424, 288)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 446
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'txtC14
        '
        Me.txtC14.Location = New System.Drawing.Point(554, 66)
        Me.txtC14.Name = "txtC14"
        Me.txtC14.Size = New System.Drawing.Size(84, 22)
        Me.txtC14.TabIndex = 447
        '
        'CheckOPEN
        '
        Me.CheckOPEN.BackColor = System.Drawing.Color.Transparent
        Me.CheckOPEN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOPEN.ForeColor = System.Drawing.Color.Black
        Me.CheckOPEN.Location = New System.Drawing.Point(885, 177)
        Me.CheckOPEN.Name = "CheckOPEN"
        Me.CheckOPEN.Size = New System.Drawing.Size(99, 29)
        Me.CheckOPEN.TabIndex = 448
        Me.CheckOPEN.TabStop = False
        Me.CheckOPEN.Text = "讀取圖片"
        Me.CheckOPEN.UseVisualStyleBackColor = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 8)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 50)
        Me.ProgressBar1.TabIndex = 449
        '
        'PanLoad
        '
        Me.PanLoad.Controls.Add(Me.LabLoad)
        Me.PanLoad.Controls.Add(Me.ProgressBar1)
        Me.PanLoad.Location = New System.Drawing.Point(377, 486)
        Me.PanLoad.Name = "PanLoad"
        Me.PanLoad.Size = New System.Drawing.Size(310, 66)
        Me.PanLoad.TabIndex = 450
        Me.PanLoad.Visible = False
        '
        'LabLoad
        '
        Me.LabLoad.AutoSize = True
        Me.LabLoad.BackColor = System.Drawing.Color.Transparent
        Me.LabLoad.Location = New System.Drawing.Point(114, 24)
        Me.LabLoad.Name = "LabLoad"
        Me.LabLoad.Size = New System.Drawing.Size(82, 16)
        Me.LabLoad.TabIndex = 451
        Me.LabLoad.Text = "99999/99999"
        Me.LabLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(792, 201)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(222, 22)
        Me.LabEditEND.TabIndex = 572
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC03
        '
        Me.LKC03.BackColor = System.Drawing.Color.Transparent
        Me.LKC03.ForeColor = System.Drawing.Color.Black
        Me.LKC03.LinkColor = System.Drawing.Color.Navy
        Me.LKC03.Location = New System.Drawing.Point(12, 126)
        Me.LKC03.Name = "LKC03"
        Me.LKC03.Size = New System.Drawing.Size(74, 21)
        Me.LKC03.TabIndex = 577
        Me.LKC03.TabStop = True
        Me.LKC03.Text = "備註"
        Me.LKC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = True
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C01.DefaultCellStyle = DataGridViewCellStyle4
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
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        Me.C05.ReadOnly = True
        '
        'C07
        '
        Me.C07.DataPropertyName = "C07"
        Me.C07.HeaderText = "C07"
        Me.C07.Name = "C07"
        Me.C07.ReadOnly = True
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
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "C04"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "C06"
        Me.C06.Name = "C06"
        Me.C06.ReadOnly = True
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "單位"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        '
        'Loca
        '
        Me.Loca.DataPropertyName = "Loca"
        Me.Loca.HeaderText = "架位"
        Me.Loca.Name = "Loca"
        Me.Loca.ReadOnly = True
        '
        'locaEdit
        '
        Me.locaEdit.DataPropertyName = "locaEdit"
        Me.locaEdit.HeaderText = "編輯架位"
        Me.locaEdit.Name = "locaEdit"
        Me.locaEdit.ReadOnly = True
        Me.locaEdit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.locaEdit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'GS1
        '
        Me.GS1.DataPropertyName = "GS1"
        Me.GS1.HeaderText = "GS1"
        Me.GS1.Name = "GS1"
        Me.GS1.ReadOnly = True
        '
        'GS1cmd
        '
        Me.GS1cmd.DataPropertyName = "GS1cmd"
        Me.GS1cmd.HeaderText = "GS1cmd"
        Me.GS1cmd.Name = "GS1cmd"
        Me.GS1cmd.ReadOnly = True
        Me.GS1cmd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GS1cmd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'GS2
        '
        Me.GS2.DataPropertyName = "GS2"
        Me.GS2.HeaderText = "GS2"
        Me.GS2.Name = "GS2"
        Me.GS2.ReadOnly = True
        '
        'GS2cmd
        '
        Me.GS2cmd.DataPropertyName = "GS2cmd"
        Me.GS2cmd.HeaderText = "GS2cmd"
        Me.GS2cmd.Name = "GS2cmd"
        Me.GS2cmd.ReadOnly = True
        Me.GS2cmd.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GS2cmd.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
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
        'C08
        '
        Me.C08.DataPropertyName = "C08"
        Me.C08.HeaderText = "C08"
        Me.C08.Name = "C08"
        Me.C08.ReadOnly = True
        Me.C08.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C08.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'A03
        '
        Me.A03.DataPropertyName = "A03"
        Me.A03.HeaderText = "A03"
        Me.A03.Name = "A03"
        Me.A03.ReadOnly = True
        '
        'frmInvtryChange
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.LKC03)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.PanLoad)
        Me.Controls.Add(Me.CheckOPEN)
        Me.Controls.Add(Me.txtC14)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.rbC03b)
        Me.Controls.Add(Me.rbC03a)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.ComboC13)
        Me.Controls.Add(Me.LabC13)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtC10)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtC09)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC01)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmInvtryChange"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "庫存調整"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.PanLoad.ResumeLayout(False)
        Me.PanLoad.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
