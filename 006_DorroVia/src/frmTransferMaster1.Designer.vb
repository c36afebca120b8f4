<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferMaster1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LabLoad = New System.Windows.Forms.Label()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.PanLoad = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ComboC790 = New System.Windows.Forms.ComboBox()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.ComboC789 = New System.Windows.Forms.ComboBox()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ComboC02 = New System.Windows.Forms.ComboBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.ComboC03 = New System.Windows.Forms.ComboBox()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Cquest1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.Cbarcode = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdsetup = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.LabC03 = New System.Windows.Forms.Label()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MC02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MC03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.outLoca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.inLoca = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS1_1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GS2_1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.btnR = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.linkC06 = New System.Windows.Forms.LinkLabel()
        Me.ComboC07 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC06 = New System.Windows.Forms.TextBox()
        Me.LKC05 = New System.Windows.Forms.LinkLabel()
        Me.PanLoad.SuspendLayout()
        Me.panOut1.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 21.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(111, 212)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(532, 42)
        Me.TxtIn.TabIndex = 946
        '
        'PanLoad
        '
        Me.PanLoad.Controls.Add(Me.LabLoad)
        Me.PanLoad.Controls.Add(Me.ProgressBar1)
        Me.PanLoad.Location = New System.Drawing.Point(211, 556)
        Me.PanLoad.Name = "PanLoad"
        Me.PanLoad.Size = New System.Drawing.Size(310, 66)
        Me.PanLoad.TabIndex = 952
        Me.PanLoad.Visible = False
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 8)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 50)
        Me.ProgressBar1.TabIndex = 449
        '
        'ComboC790
        '
        Me.ComboC790.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC790.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC790.FormattingEnabled = True
        Me.ComboC790.Location = New System.Drawing.Point(93, 77)
        Me.ComboC790.Name = "ComboC790"
        Me.ComboC790.Size = New System.Drawing.Size(96, 24)
        Me.ComboC790.TabIndex = 665
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.ComboC790)
        Me.panOut1.Controls.Add(Me.ComboC789)
        Me.panOut1.Controls.Add(Me.Label108)
        Me.panOut1.Controls.Add(Me.Label107)
        Me.panOut1.Controls.Add(Me.Label106)
        Me.panOut1.Controls.Add(Me.Button2)
        Me.panOut1.Location = New System.Drawing.Point(599, 384)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(295, 128)
        Me.panOut1.TabIndex = 951
        Me.panOut1.Visible = False
        '
        'ComboC789
        '
        Me.ComboC789.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC789.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ComboC789.FormattingEnabled = True
        Me.ComboC789.Location = New System.Drawing.Point(93, 41)
        Me.ComboC789.Name = "ComboC789"
        Me.ComboC789.Size = New System.Drawing.Size(96, 24)
        Me.ComboC789.TabIndex = 664
        '
        'Label108
        '
        Me.Label108.BackColor = System.Drawing.Color.Transparent
        Me.Label108.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.ForeColor = System.Drawing.Color.Black
        Me.Label108.Location = New System.Drawing.Point(Col_GS4, 78)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(73, 21)
        Me.Label108.TabIndex = 663
        Me.Label108.Text = "調入據點"
        Me.Label108.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label107
        '
        Me.Label107.BackColor = System.Drawing.Color.Transparent
        Me.Label107.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label107.ForeColor = System.Drawing.Color.Black
        Me.Label107.Location = New System.Drawing.Point(Col_GS4, 42)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(73, 21)
        Me.Label107.TabIndex = 662
        Me.Label107.Text = "調出據點"
        Me.Label107.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label106
        '
        Me.Label106.BackColor = System.Drawing.Color.Transparent
        Me.Label106.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label106.ForeColor = System.Drawing.Color.Black
        Me.Label106.Location = New System.Drawing.Point(Col_GS4, 9)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(120, 21)
        Me.Label106.TabIndex = 661
        Me.Label106.Text = "員工鎖定據點時"
        Me.Label106.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(242, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 30)
        Me.Button2.TabIndex = 559
        Me.Button2.Text = "X"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(792, 232)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(222, 22)
        Me.LabEditEND.TabIndex = 950
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(444, 337)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 949
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'ComboC02
        '
        Me.ComboC02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC02.ForeColor = System.Drawing.Color.Black
        Me.ComboC02.FormattingEnabled = True
        Me.ComboC02.Location = New System.Drawing.Point(786, 71)
        Me.ComboC02.Name = "ComboC02"
        Me.ComboC02.Size = New System.Drawing.Size(173, 24)
        Me.ComboC02.TabIndex = 948
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = Global.DorroVia.My.Resources.Resources.resultset_next
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(51, 59)
        Me.cmdNext.Text = "下一筆"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ComboC03
        '
        Me.ComboC03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC03.ForeColor = System.Drawing.Color.Black
        Me.ComboC03.FormattingEnabled = True
        Me.ComboC03.Location = New System.Drawing.Point(786, 100)
        Me.ComboC03.Name = "ComboC03"
        Me.ComboC03.Size = New System.Drawing.Size(173, 24)
        Me.ComboC03.TabIndex = 944
        '
        'cmdLast
        '
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.Color.White
        Me.cmdLast.Image = Global.DorroVia.My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(64, 59)
        Me.cmdLast.Text = "最後一筆"
        Me.cmdLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = Global.DorroVia.My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(64, 59)
        Me.Cquest.Text = "調出查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(10, 219)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(90, 26)
        Me.CheckBox2.TabIndex = 947
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "商品條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = Global.DorroVia.My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(40, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = Global.DorroVia.My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.Cquest1, Me.cmdInput, Me.cmdPrn, Me.Cbarcode, Me.cmdPrn1, Me.cmdsetup, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 943
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = Global.DorroVia.My.Resources.Resources.LOGO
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
        Me.cmdFirst.Image = Global.DorroVia.My.Resources.Resources.resultset_first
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
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest1
        '
        Me.Cquest1.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest1.ForeColor = System.Drawing.Color.White
        Me.Cquest1.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.Cquest1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest1.Name = "Cquest1"
        Me.Cquest1.Size = New System.Drawing.Size(64, 59)
        Me.Cquest1.Text = "調入查詢"
        Me.Cquest1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'cmdPrn
        '
        Me.cmdPrn.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrn.ForeColor = System.Drawing.Color.White
        Me.cmdPrn.Image = Global.DorroVia.My.Resources.Resources.print
        Me.cmdPrn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn.Name = "cmdPrn"
        Me.cmdPrn.Size = New System.Drawing.Size(40, 59)
        Me.cmdPrn.Text = "列印"
        Me.cmdPrn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn.ToolTipText = "列印調撥單"
        '
        'Cbarcode
        '
        Me.Cbarcode.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cbarcode.ForeColor = System.Drawing.Color.White
        Me.Cbarcode.Image = Global.DorroVia.My.Resources.Resources.Documents
        Me.Cbarcode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cbarcode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cbarcode.Name = "Cbarcode"
        Me.Cbarcode.Size = New System.Drawing.Size(40, 59)
        Me.Cbarcode.Text = "條碼"
        Me.Cbarcode.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Cbarcode.ToolTipText = "將進貨商品整批建立條碼"
        '
        'cmdPrn1
        '
        Me.cmdPrn1.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrn1.ForeColor = System.Drawing.Color.White
        Me.cmdPrn1.Image = Global.DorroVia.My.Resources.Resources.Empty_document
        Me.cmdPrn1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn1.Name = "cmdPrn1"
        Me.cmdPrn1.Size = New System.Drawing.Size(64, 59)
        Me.cmdPrn1.Text = "調撥統計"
        Me.cmdPrn1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn1.ToolTipText = "列印調撥統計"
        '
        'cmdsetup
        '
        Me.cmdsetup.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsetup.ForeColor = System.Drawing.Color.White
        Me.cmdsetup.Image = Global.DorroVia.My.Resources.Resources._7_27
        Me.cmdsetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsetup.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsetup.Name = "cmdsetup"
        Me.cmdsetup.Size = New System.Drawing.Size(40, 59)
        Me.cmdsetup.Text = "設定"
        Me.cmdsetup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = Global.DorroVia.My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabC03
        '
        Me.LabC03.BackColor = System.Drawing.Color.Transparent
        Me.LabC03.ForeColor = System.Drawing.Color.Black
        Me.LabC03.Location = New System.Drawing.Point(699, 100)
        Me.LabC03.Name = "LabC03"
        Me.LabC03.Size = New System.Drawing.Size(77, 24)
        Me.LabC03.TabIndex = 945
        Me.LabC03.Text = "調入據點"
        Me.LabC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(111, 158)
        Me.TxtC05.Multiline = True
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC05.Size = New System.Drawing.Size(848, 48)
        Me.TxtC05.TabIndex = 940
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(696, 71)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(80, 24)
        Me.LabC02.TabIndex = 939
        Me.LabC02.Text = "調出據點"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(111, 73)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(173, 22)
        Me.TxtA01.TabIndex = 932
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(21, 73)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 938
        Me.Label7.Text = "申請單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(413, 73)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(155, 22)
        Me.TxtC01.TabIndex = 934
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.C01, Me.C01Name, Me.MC02, Me.MC03, Me.C02, Me.outLoca, Me.inLoca, Me.C03, Me.Unit, Me.GS1, Me.GS2, Me.GS3, Me.GS4, Me.GS1_1, Me.GS2_1, Me.btnR, Me.C05, Me.A02})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.Location = New System.Drawing.Point(6, 259)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(518, 149)
        Me.DataGridView1.TabIndex = 942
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
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C01.DefaultCellStyle = DataGridViewCellStyle8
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
        'MC02
        '
        Me.MC02.DataPropertyName = "MC02"
        Me.MC02.HeaderText = "MC02"
        Me.MC02.Name = "MC02"
        Me.MC02.ReadOnly = True
        '
        'MC03
        '
        Me.MC03.DataPropertyName = "MC03"
        Me.MC03.HeaderText = "MC03"
        Me.MC03.Name = "MC03"
        Me.MC03.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'outLoca
        '
        Me.outLoca.DataPropertyName = "outLoca"
        Me.outLoca.HeaderText = "outLoca"
        Me.outLoca.Name = "outLoca"
        Me.outLoca.ReadOnly = True
        '
        'inLoca
        '
        Me.inLoca.DataPropertyName = "inLoca"
        Me.inLoca.HeaderText = "inLoca"
        Me.inLoca.Name = "inLoca"
        Me.inLoca.ReadOnly = True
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
        'GS1
        '
        Me.GS1.DataPropertyName = "批號"
        Me.GS1.HeaderText = "GS1"
        Me.GS1.Name = "GS1"
        Me.GS1.ReadOnly = True
        '
        'GS2
        '
        Me.GS2.DataPropertyName = "有效日"
        Me.GS2.HeaderText = "GS2"
        Me.GS2.Name = "GS2"
        Me.GS2.ReadOnly = True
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
        'GS1_1
        '
        Me.GS1_1.DataPropertyName = "批號2"
        Me.GS1_1.HeaderText = "GS1_1"
        Me.GS1_1.Name = "GS1_1"
        Me.GS1_1.ReadOnly = True
        Me.GS1_1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GS1_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'GS2_1
        '
        Me.GS2_1.DataPropertyName = "有效日2"
        Me.GS2_1.HeaderText = "GS2_1"
        Me.GS2_1.Name = "GS2_1"
        Me.GS2_1.ReadOnly = True
        Me.GS2_1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GS2_1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'btnR
        '
        Me.btnR.DataPropertyName = "btnR"
        Me.btnR.HeaderText = "btnR"
        Me.btnR.Name = "btnR"
        Me.btnR.ReadOnly = True
        Me.btnR.Visible = False
        '
        'C05
        '
        Me.C05.DataPropertyName = "組合品"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        Me.C05.ReadOnly = True
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        Me.A02.HeaderText = "A02"
        Me.A02.Name = "A02"
        Me.A02.ReadOnly = True
        Me.A02.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.DarkBlue
        Me.Label3.Location = New System.Drawing.Point(208, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 24)
        Me.Label3.TabIndex = 941
        Me.Label3.Text = "姓名"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(314, 73)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(88, 24)
        Me.Label9.TabIndex = 933
        Me.Label9.Text = "申請日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC04
        '
        Me.TxtC04.ForeColor = System.Drawing.Color.Black
        Me.TxtC04.Location = New System.Drawing.Point(111, 102)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(91, 22)
        Me.TxtC04.TabIndex = 937
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(Col有效日, 102)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 24)
        Me.Label6.TabIndex = 936
        Me.Label6.Text = "人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(Col有效日, 159)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 24)
        Me.Label4.TabIndex = 935
        Me.Label4.Text = "備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'linkC06
        '
        Me.linkC06.BackColor = System.Drawing.Color.Transparent
        Me.linkC06.ForeColor = System.Drawing.Color.Black
        Me.linkC06.LinkColor = System.Drawing.Color.Navy
        Me.linkC06.Location = New System.Drawing.Point(965, 132)
        Me.linkC06.Name = "linkC06"
        Me.linkC06.Size = New System.Drawing.Size(46, 22)
        Me.linkC06.TabIndex = 955
        Me.linkC06.TabStop = True
        Me.linkC06.Text = "查看"
        Me.linkC06.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkC06.Visible = False
        '
        'ComboC07
        '
        Me.ComboC07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC07.ForeColor = System.Drawing.Color.Black
        Me.ComboC07.FormattingEnabled = True
        Me.ComboC07.Location = New System.Drawing.Point(786, 130)
        Me.ComboC07.Name = "ComboC07"
        Me.ComboC07.Size = New System.Drawing.Size(173, 24)
        Me.ComboC07.TabIndex = 953
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(699, 130)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 24)
        Me.Label1.TabIndex = 954
        Me.Label1.Text = "狀態"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC06
        '
        Me.TxtC06.ForeColor = System.Drawing.Color.Black
        Me.TxtC06.Location = New System.Drawing.Point(693, 609)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(91, 22)
        Me.TxtC06.TabIndex = 956
        Me.TxtC06.Visible = False
        '
        'LKC05
        '
        Me.LKC05.BackColor = System.Drawing.Color.Transparent
        Me.LKC05.ForeColor = System.Drawing.Color.Black
        Me.LKC05.LinkColor = System.Drawing.Color.Navy
        Me.LKC05.Location = New System.Drawing.Point(27, 162)
        Me.LKC05.Name = "LKC05"
        Me.LKC05.Size = New System.Drawing.Size(74, 21)
        Me.LKC05.TabIndex = 957
        Me.LKC05.TabStop = True
        Me.LKC05.Text = "備註"
        Me.LKC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmTransferMaster1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.LKC05)
        Me.Controls.Add(Me.TxtC06)
        Me.Controls.Add(Me.linkC06)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.PanLoad)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.ComboC02)
        Me.Controls.Add(Me.ComboC03)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LabC03)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboC07)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmTransferMaster1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "調撥申請單"
        Me.PanLoad.ResumeLayout(False)
        Me.PanLoad.PerformLayout()
        Me.panOut1.ResumeLayout(False)
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private components As System.ComponentModel.IContainer
    Friend WithEvents GS1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents GS1_1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents GS2_1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents linkC06 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboC07 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LKC05 As System.Windows.Forms.LinkLabel
End Class
