Partial Class frmPayment
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Button8 = New System.Windows.Forms.Button
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabType = New System.Windows.Forms.Label
        Me.TxtItem = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.BackgroundWorkerBKCk = New System.ComponentModel.BackgroundWorker
        Me.Label3 = New System.Windows.Forms.Label
        Me.TxtC02 = New System.Windows.Forms.TextBox
        Me.cmdNext = New System.Windows.Forms.ToolStripButton
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton
        Me.cmdLast = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton
        Me.cmdOD = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.CSelect = New System.Windows.Forms.ToolStripButton
        Me.Cquest = New System.Windows.Forms.ToolStripButton
        Me.Ccopy = New System.Windows.Forms.ToolStripButton
        Me.cmdZero = New System.Windows.Forms.ToolStripButton
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton
        Me.cmdInput = New System.Windows.Forms.ToolStripButton
        Me.cmdPrn2 = New System.Windows.Forms.ToolStripButton
        Me.cmdDS = New System.Windows.Forms.ToolStripButton
        Me.LabEditEND = New System.Windows.Forms.Label
        Me.TxtC03 = New System.Windows.Forms.TextBox
        Me.LKC02 = New System.Windows.Forms.LinkLabel
        Me.TxtA01 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.ComboC04 = New System.Windows.Forms.ComboBox
        Me.LabC18 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.TxtC08 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtC01 = New System.Windows.Forms.TextBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.G1A = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C07 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C07Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Linksummons = New System.Windows.Forms.LinkLabel
        Me.LabelPAY1 = New System.Windows.Forms.LinkLabel
        Me.CheckBoxPAY1 = New System.Windows.Forms.CheckBox
        Me.lblC10 = New System.Windows.Forms.Label
        Me.TxtC10 = New System.Windows.Forms.TextBox
        Me.LabC19 = New System.Windows.Forms.Label
        Me.TxtC19 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lklC03 = New System.Windows.Forms.LinkLabel
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(368, 506)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(95, 26)
        Me.Button8.TabIndex = 670
        Me.Button8.Text = "新增"
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Visible = False
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 57)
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
        Me.cmdClose.Size = New System.Drawing.Size(40, 57)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LabType
        '
        Me.LabType.BackColor = System.Drawing.Color.Transparent
        Me.LabType.ForeColor = System.Drawing.Color.Black
        Me.LabType.Location = New System.Drawing.Point(559, 154)
        Me.LabType.Name = "LabType"
        Me.LabType.Size = New System.Drawing.Size(294, 24)
        Me.LabType.TabIndex = 661
        Me.LabType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtItem
        '
        Me.TxtItem.ForeColor = System.Drawing.Color.Black
        Me.TxtItem.Location = New System.Drawing.Point(240, 506)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(121, 22)
        Me.TxtItem.TabIndex = 668
        Me.TxtItem.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(186, 506)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 24)
        Me.Label8.TabIndex = 669
        Me.Label8.Text = "品名"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'BackgroundWorkerBKCk
        '
        Me.BackgroundWorkerBKCk.WorkerReportsProgress = True
        Me.BackgroundWorkerBKCk.WorkerSupportsCancellation = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(685, 102)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 24)
        Me.Label3.TabIndex = 662
        Me.Label3.Text = "應付金額"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(107, 102)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 651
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdOD, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdPAdd, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.Ccopy, Me.cmdZero, Me.cmdPrn, Me.cmdInput, Me.cmdPrn2, Me.cmdDS, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 655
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
        'cmdOD
        '
        Me.cmdOD.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOD.ForeColor = System.Drawing.Color.White
        Me.cmdOD.Image = My.Resources.Resources._7_27
        Me.cmdOD.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdOD.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOD.Name = "cmdOD"
        Me.cmdOD.Size = New System.Drawing.Size(64, 59)
        Me.cmdOD.Text = "申購轉入"
        Me.cmdOD.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdOD.ToolTipText = "將申購單轉入採購單"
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
        Me.cmdInput.ToolTipText = "使用EXCEL將訂單資料整批匯入"
        '
        'cmdPrn2
        '
        Me.cmdPrn2.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrn2.ForeColor = System.Drawing.Color.White
        Me.cmdPrn2.Image = My.Resources.Resources.Empty_document
        Me.cmdPrn2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn2.Name = "cmdPrn2"
        Me.cmdPrn2.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrn2.Text = "收支表"
        Me.cmdPrn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn2.ToolTipText = "收支表列印"
        '
        'cmdDS
        '
        Me.cmdDS.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDS.ForeColor = System.Drawing.Color.White
        Me.cmdDS.Image = My.Resources.Resources.table_edit
        Me.cmdDS.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDS.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDS.Name = "cmdDS"
        Me.cmdDS.Size = New System.Drawing.Size(64, 57)
        Me.cmdDS.Text = "固定支出"
        Me.cmdDS.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDS.ToolTipText = "收支表列印"
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(789, 172)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(213, 22)
        Me.LabEditEND.TabIndex = 660
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(107, 161)
        Me.TxtC03.Multiline = True
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03.Size = New System.Drawing.Size(446, 66)
        Me.TxtC03.TabIndex = 659
        '
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(231, 106)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(163, 21)
        Me.LKC02.TabIndex = 658
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "廠商"
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(107, 71)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 644
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 102)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(89, 24)
        Me.Label2.TabIndex = 645
        Me.Label2.Text = "廠商"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(399, 72)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 646
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.ForeColor = System.Drawing.Color.Black
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(766, 71)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(121, 24)
        Me.ComboC04.TabIndex = 656
        '
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(685, 72)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(80, 24)
        Me.LabC18.TabIndex = 657
        Me.LabC18.Text = "據點代號"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(12, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(89, 24)
        Me.Label7.TabIndex = 652
        Me.Label7.Text = "支出單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(766, 102)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(121, 22)
        Me.TxtC08.TabIndex = 650
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(12, 157)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 24)
        Me.Label4.TabIndex = 648
        Me.Label4.Text = "支出說明"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(483, 72)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 647
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1A, Me.G1D, Me.C01, Me.C02, Me.C03, Me.C04, Me.C05, Me.C07, Me.C07Name})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(1, 234)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(778, 149)
        Me.DataGridView1.TabIndex = 654
        '
        'G1A
        '
        Me.G1A.DataPropertyName = "G1A"
        Me.G1A.HeaderText = "G1A"
        Me.G1A.Name = "G1A"
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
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
        'C07
        '
        Me.C07.DataPropertyName = "C07"
        Me.C07.HeaderText = "C07"
        Me.C07.Name = "C07"
        '
        'C07Name
        '
        Me.C07Name.DataPropertyName = "C07Name"
        Me.C07Name.HeaderText = "C07Name"
        Me.C07Name.Name = "C07Name"
        '
        'Linksummons
        '
        Me.Linksummons.BackColor = System.Drawing.Color.Transparent
        Me.Linksummons.ForeColor = System.Drawing.Color.Black
        Me.Linksummons.LinkColor = System.Drawing.Color.Navy
        Me.Linksummons.Location = New System.Drawing.Point(231, 71)
        Me.Linksummons.Name = "Linksummons"
        Me.Linksummons.Size = New System.Drawing.Size(24, 21)
        Me.Linksummons.TabIndex = 1015
        Me.Linksummons.TabStop = True
        Me.Linksummons.Text = "傳"
        Me.Linksummons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelPAY1
        '
        Me.LabelPAY1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY1.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY1.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY1.Location = New System.Drawing.Point(771, 127)
        Me.LabelPAY1.Name = "LabelPAY1"
        Me.LabelPAY1.Size = New System.Drawing.Size(165, 24)
        Me.LabelPAY1.TabIndex = 1016
        Me.LabelPAY1.TabStop = True
        Me.LabelPAY1.Text = "未收款"
        Me.LabelPAY1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxPAY1
        '
        Me.CheckBoxPAY1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPAY1.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPAY1.Location = New System.Drawing.Point(895, 127)
        Me.CheckBoxPAY1.Name = "CheckBoxPAY1"
        Me.CheckBoxPAY1.Size = New System.Drawing.Size(96, 20)
        Me.CheckBoxPAY1.TabIndex = 1017
        Me.CheckBoxPAY1.Text = "現金付清"
        Me.CheckBoxPAY1.UseVisualStyleBackColor = False
        '
        'lblC10
        '
        Me.lblC10.BackColor = System.Drawing.Color.Transparent
        Me.lblC10.ForeColor = System.Drawing.Color.Black
        Me.lblC10.Location = New System.Drawing.Point(399, 102)
        Me.lblC10.Name = "lblC10"
        Me.lblC10.Size = New System.Drawing.Size(80, 24)
        Me.lblC10.TabIndex = 1018
        Me.lblC10.Text = "發票號碼"
        Me.lblC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.ForeColor = System.Drawing.Color.Black
        Me.TxtC10.Location = New System.Drawing.Point(483, 103)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(121, 22)
        Me.TxtC10.TabIndex = 1019
        '
        'LabC19
        '
        Me.LabC19.BackColor = System.Drawing.Color.Transparent
        Me.LabC19.ForeColor = System.Drawing.Color.Navy
        Me.LabC19.Location = New System.Drawing.Point(231, 133)
        Me.LabC19.Name = "LabC19"
        Me.LabC19.Size = New System.Drawing.Size(133, 24)
        Me.LabC19.TabIndex = 1045
        Me.LabC19.Text = "姓名"
        Me.LabC19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC19
        '
        Me.TxtC19.Location = New System.Drawing.Point(107, 133)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(121, 22)
        Me.TxtC19.TabIndex = 1044
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(12, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(89, 24)
        Me.Label6.TabIndex = 1043
        Me.Label6.Text = "申請人"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lklC03
        '
        Me.lklC03.BackColor = System.Drawing.Color.Transparent
        Me.lklC03.ForeColor = System.Drawing.Color.Black
        Me.lklC03.LinkColor = System.Drawing.Color.Navy
        Me.lklC03.Location = New System.Drawing.Point(12, 157)
        Me.lklC03.Name = "lklC03"
        Me.lklC03.Size = New System.Drawing.Size(89, 24)
        Me.lklC03.TabIndex = 1020
        Me.lklC03.TabStop = True
        Me.lklC03.Text = "支出說明"
        Me.lklC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmPayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.LabC19)
        Me.Controls.Add(Me.TxtC19)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.lklC03)
        Me.Controls.Add(Me.lblC10)
        Me.Controls.Add(Me.TxtC10)
        Me.Controls.Add(Me.CheckBoxPAY1)
        Me.Controls.Add(Me.LabelPAY1)
        Me.Controls.Add(Me.Linksummons)
        Me.Controls.Add(Me.Button8)
        Me.Controls.Add(Me.LabType)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.LKC02)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ComboC04)
        Me.Controls.Add(Me.LabC18)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmPayment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "請款單 - release 其他支出"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
