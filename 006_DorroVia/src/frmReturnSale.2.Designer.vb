Partial Class frmReturnSale
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.cmdReturnAll = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.TxtC04L2 = New System.Windows.Forms.Label()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.txtPS = New System.Windows.Forms.TextBox()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabC35 = New System.Windows.Forms.LinkLabel()
        Me.LabelPAY1 = New System.Windows.Forms.LinkLabel()
        Me.LinkTax2 = New System.Windows.Forms.LinkLabel()
        Me.LabelC52 = New System.Windows.Forms.Label()
        Me.LabelC46 = New System.Windows.Forms.Label()
        Me.LabC37 = New System.Windows.Forms.LinkLabel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.Txttax3 = New System.Windows.Forms.TextBox()
        Me.Txttax2 = New System.Windows.Forms.TextBox()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.LabC35 = New System.Windows.Forms.Label()
        Me.Txttax1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.LabelPAY2 = New System.Windows.Forms.LinkLabel()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.CheckBoxPAY1 = New System.Windows.Forms.CheckBox()
        Me.Labeltax2 = New System.Windows.Forms.Label()
        Me.LabelPAY3 = New System.Windows.Forms.LinkLabel()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.LabC11 = New System.Windows.Forms.Label()
        Me.LinkTax3 = New System.Windows.Forms.LinkLabel()
        Me.Labeltax3 = New System.Windows.Forms.Label()
        Me.TxtC52 = New System.Windows.Forms.TextBox()
        Me.LinkLabelC52 = New System.Windows.Forms.LinkLabel()
        Me.LabC52 = New System.Windows.Forms.Label()
        Me.LabC51 = New System.Windows.Forms.Label()
        Me.TxtC51 = New System.Windows.Forms.TextBox()
        Me.LabC12 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LabeC33 = New System.Windows.Forms.Label()
        Me.TxtC33 = New System.Windows.Forms.TextBox()
        Me.txtPS1 = New System.Windows.Forms.TextBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.LabC39 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC40 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC39 = New System.Windows.Forms.TextBox()
        Me.TxtC42 = New System.Windows.Forms.TextBox()
        Me.linkC60 = New System.Windows.Forms.LinkLabel()
        Me.PanelC108 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        Me.Labelmsg3 = New System.Windows.Forms.Label()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.TimerFIX = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabC33 = New System.Windows.Forms.LinkLabel()
        Me.LKC03 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabeC33 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LabelCCmsg = New System.Windows.Forms.Label()
        Me.TxtC44 = New System.Windows.Forms.TextBox()
        Me.panKey = New System.Windows.Forms.Panel()
        Me.btnClosePan = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabeldoor = New System.Windows.Forms.LinkLabel()
        Me.LabelCC = New System.Windows.Forms.Label()
        Me.TimerCCARD = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCMONEY = New System.Windows.Forms.Label()
        Me.Linksummons = New System.Windows.Forms.LinkLabel()
        Me.LabEnter = New System.Windows.Forms.Label()
        Me.txtC55 = New System.Windows.Forms.TextBox()
        Me.txtC63 = New System.Windows.Forms.TextBox()
        Me.txtC70 = New System.Windows.Forms.TextBox()
        Me.LinkLabC70 = New System.Windows.Forms.LinkLabel()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.LabC55 = New System.Windows.Forms.Label()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelC108.SuspendLayout()
        Me.panKey.SuspendLayout()
        Me.SuspendLayout()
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
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(ItemColC21, ItemColC21)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdReturnAll, Me.cmdPrint, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 278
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
        'cmdReturnAll
        '
        Me.cmdReturnAll.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdReturnAll.ForeColor = System.Drawing.Color.White
        Me.cmdReturnAll.Image = My.Resources.Resources.table_edit
        Me.cmdReturnAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdReturnAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdReturnAll.Name = "cmdReturnAll"
        Me.cmdReturnAll.Size = New System.Drawing.Size(40, 59)
        Me.cmdReturnAll.Text = "批退"
        Me.cmdReturnAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdReturnAll.ToolTipText = "將銷售單據整張退貨"
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.White
        Me.cmdPrint.Image = My.Resources.Resources.print
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(40, 59)
        Me.cmdPrint.Text = "列印"
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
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
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2Image})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(0, 263)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = ItemColC17
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 77)
        Me.DataGridView2.TabIndex = ItemColC19
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G2Image"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label6.TabIndex = 270
        Me.Label6.Text = "退貨備註"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(395, 68)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label4.TabIndex = 267
        Me.Label4.Text = "銷退單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(931, 68)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(47, ItemColC16)
        Me.TxtC02.TabIndex = 273
        Me.TxtC02.TabStop = False
        '
        'TxtC04L2
        '
        Me.TxtC04L2.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04L2.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L2.Location = New System.Drawing.Point(245, 124)
        Me.TxtC04L2.Name = "TxtC04L2"
        Me.TxtC04L2.Size = New System.Drawing.Size(757, ItemColC17)
        Me.TxtC04L2.TabIndex = 276
        Me.TxtC04L2.Text = "會員 RG0001 2011/12/01 貴賓 TG0001 2011/12/02"
        Me.TxtC04L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC24
        '
        Me.TxtC24.ForeColor = System.Drawing.Color.Black
        Me.TxtC24.Location = New System.Drawing.Point(470, 462)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(121, ItemColC16)
        Me.TxtC24.TabIndex = 269
        Me.TxtC24.TabStop = False
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC24.Visible = False
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(476, 68)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(162, ItemColC16)
        Me.TxtA01.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(755, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(73, ItemColC16)
        Me.Label3.TabIndex = 265
        Me.Label3.Text = "退貨日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(837, 68)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(88, ItemColC16)
        Me.TxtC01.TabIndex = 4
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.ForeColor = System.Drawing.Color.Black
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(94, 126)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(134, ItemColC17)
        Me.ComboC05.TabIndex = ItemCol有效日
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(94, 221)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(244, ItemColC25)
        Me.TxtIn.TabIndex = ItemColC05
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.ForeColor = System.Drawing.Color.Black
        Me.lbl_B39.Location = New System.Drawing.Point(344, 346)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, ItemColA03)
        Me.lbl_B39.TabIndex = 287
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'PrintDocument2
        '
        Me.PrintDocument2.DocumentName = "列印帳單"
        '
        'txtPS
        '
        Me.txtPS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS.ForeColor = System.Drawing.Color.Black
        Me.txtPS.Location = New System.Drawing.Point(476, 154)
        Me.txtPS.Multiline = True
        Me.txtPS.Name = "txtPS"
        Me.txtPS.ReadOnly = True
        Me.txtPS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS.Size = New System.Drawing.Size(241, 53)
        Me.txtPS.TabIndex = 16
        '
        'PrintDocument3
        '
        Me.PrintDocument3.DocumentName = "列印帳單"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LinkLabC35)
        Me.GroupBox1.Controls.Add(Me.LabelPAY1)
        Me.GroupBox1.Controls.Add(Me.LinkTax2)
        Me.GroupBox1.Controls.Add(Me.LabelC52)
        Me.GroupBox1.Controls.Add(Me.LabelC46)
        Me.GroupBox1.Controls.Add(Me.LabC37)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.TxtC36)
        Me.GroupBox1.Controls.Add(Me.Txttax3)
        Me.GroupBox1.Controls.Add(Me.Txttax2)
        Me.GroupBox1.Controls.Add(Me.TxtC35)
        Me.GroupBox1.Controls.Add(Me.LabC35)
        Me.GroupBox1.Controls.Add(Me.Txttax1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtC15)
        Me.GroupBox1.Controls.Add(Me.Labeltax1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtC10)
        Me.GroupBox1.Controls.Add(Me.LabC13)
        Me.GroupBox1.Controls.Add(Me.LabelPAY2)
        Me.GroupBox1.Controls.Add(Me.TxtC37)
        Me.GroupBox1.Controls.Add(Me.TxtC13)
        Me.GroupBox1.Controls.Add(Me.TxtC25)
        Me.GroupBox1.Controls.Add(Me.CheckBoxPAY1)
        Me.GroupBox1.Controls.Add(Me.Labeltax2)
        Me.GroupBox1.Controls.Add(Me.LabelPAY3)
        Me.GroupBox1.Controls.Add(Me.TxtC11)
        Me.GroupBox1.Controls.Add(Me.LabC11)
        Me.GroupBox1.Controls.Add(Me.LinkTax3)
        Me.GroupBox1.Controls.Add(Me.Labeltax3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(805, 263)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 441)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = False
        '
        'LinkLabC35
        '
        Me.LinkLabC35.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC35.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC35.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC35.Location = New System.Drawing.Point(9, 79)
        Me.LinkLabC35.Name = "LinkLabC35"
        Me.LinkLabC35.Size = New System.Drawing.Size(101, ItemColC16)
        Me.LinkLabC35.TabIndex = 572
        Me.LinkLabC35.TabStop = True
        Me.LinkLabC35.Text = "- 原銷單折扣"
        Me.LinkLabC35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelPAY1
        '
        Me.LabelPAY1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY1.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY1.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY1.Location = New System.Drawing.Point(8, 222)
        Me.LabelPAY1.Name = "LabelPAY1"
        Me.LabelPAY1.Size = New System.Drawing.Size(187, ItemColC13)
        Me.LabelPAY1.TabIndex = 407
        Me.LabelPAY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkTax2
        '
        Me.LinkTax2.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax2.ForeColor = System.Drawing.Color.Black
        Me.LinkTax2.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax2.Location = New System.Drawing.Point(ItemColC07, 347)
        Me.LinkTax2.Name = "LinkTax2"
        Me.LinkTax2.Size = New System.Drawing.Size(99, ItemColC16)
        Me.LinkTax2.TabIndex = 459
        Me.LinkTax2.TabStop = True
        Me.LinkTax2.Text = "稅額"
        Me.LinkTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC52
        '
        Me.LabelC52.BackColor = System.Drawing.Color.Transparent
        Me.LabelC52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC52.ForeColor = System.Drawing.Color.Navy
        Me.LabelC52.Location = New System.Drawing.Point(8, 397)
        Me.LabelC52.Name = "LabelC52"
        Me.LabelC52.Size = New System.Drawing.Size(63, ItemColPur)
        Me.LabelC52.TabIndex = 458
        Me.LabelC52.Text = "0"
        Me.LabelC52.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelC52.Visible = False
        '
        'LabelC46
        '
        Me.LabelC46.BackColor = System.Drawing.Color.Transparent
        Me.LabelC46.ForeColor = System.Drawing.Color.Gray
        Me.LabelC46.Location = New System.Drawing.Point(95, 402)
        Me.LabelC46.Name = "LabelC46"
        Me.LabelC46.Size = New System.Drawing.Size(99, ItemColC16)
        Me.LabelC46.TabIndex = 455
        Me.LabelC46.Text = "LabelC46"
        Me.LabelC46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC37
        '
        Me.LabC37.BackColor = System.Drawing.Color.Transparent
        Me.LabC37.ForeColor = System.Drawing.Color.Black
        Me.LabC37.LinkColor = System.Drawing.Color.Navy
        Me.LabC37.Location = New System.Drawing.Point(ItemColC08, 192)
        Me.LabC37.Name = "LabC37"
        Me.LabC37.Size = New System.Drawing.Size(100, ItemColC15)
        Me.LabC37.TabIndex = 454
        Me.LabC37.TabStop = True
        Me.LabC37.Text = "應收帳款"
        Me.LabC37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(9, ItemColC15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(101, ItemColC16)
        Me.Label19.TabIndex = 212
        Me.Label19.Text = "原銷單運費"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC36
        '
        Me.TxtC36.ForeColor = System.Drawing.Color.Black
        Me.TxtC36.Location = New System.Drawing.Point(118, ItemColC15)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC36.TabIndex = 42
        Me.TxtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax3
        '
        Me.Txttax3.ForeColor = System.Drawing.Color.Black
        Me.Txttax3.Location = New System.Drawing.Point(118, 376)
        Me.Txttax3.Name = "Txttax3"
        Me.Txttax3.Size = New System.Drawing.Size(76, ItemColC16)
        Me.Txttax3.TabIndex = 205
        Me.Txttax3.TabStop = False
        Me.Txttax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax2
        '
        Me.Txttax2.ForeColor = System.Drawing.Color.Black
        Me.Txttax2.Location = New System.Drawing.Point(118, 347)
        Me.Txttax2.Name = "Txttax2"
        Me.Txttax2.Size = New System.Drawing.Size(76, ItemColC16)
        Me.Txttax2.TabIndex = 203
        Me.Txttax2.TabStop = False
        Me.Txttax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC35
        '
        Me.TxtC35.ForeColor = System.Drawing.Color.Black
        Me.TxtC35.Location = New System.Drawing.Point(118, 79)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC35.TabIndex = 44
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC35
        '
        Me.LabC35.BackColor = System.Drawing.Color.Transparent
        Me.LabC35.ForeColor = System.Drawing.Color.Black
        Me.LabC35.Location = New System.Drawing.Point(9, 79)
        Me.LabC35.Name = "LabC35"
        Me.LabC35.Size = New System.Drawing.Size(101, ItemColC16)
        Me.LabC35.TabIndex = 210
        Me.LabC35.Text = "原銷單折扣"
        Me.LabC35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txttax1
        '
        Me.Txttax1.ForeColor = System.Drawing.Color.Black
        Me.Txttax1.Location = New System.Drawing.Point(118, 318)
        Me.Txttax1.Name = "Txttax1"
        Me.Txttax1.Size = New System.Drawing.Size(76, ItemColC16)
        Me.Txttax1.TabIndex = 202
        Me.Txttax1.TabStop = False
        Me.Txttax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(9, 110)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(101, ItemColC16)
        Me.Label10.TabIndex = 192
        Me.Label10.Text = "=總計"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC15
        '
        Me.TxtC15.ForeColor = System.Drawing.Color.Black
        Me.TxtC15.Location = New System.Drawing.Point(118, 109)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC15.TabIndex = 193
        Me.TxtC15.TabStop = False
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labeltax1
        '
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.ForeColor = System.Drawing.Color.Black
        Me.Labeltax1.Location = New System.Drawing.Point(9, 318)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(101, ItemColC16)
        Me.Labeltax1.TabIndex = 200
        Me.Labeltax1.Text = "未稅額"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(9, 50)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, ItemColC16)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "+商品小計"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.ForeColor = System.Drawing.Color.Black
        Me.TxtC10.Location = New System.Drawing.Point(118, 50)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC10.TabIndex = 189
        Me.TxtC10.TabStop = False
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(ItemColA03, 191)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(80, ItemColC16)
        Me.LabC13.TabIndex = 194
        Me.LabC13.Text = "退現金"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPAY2
        '
        Me.LabelPAY2.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY2.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY2.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY2.Location = New System.Drawing.Point(8, 244)
        Me.LabelPAY2.Name = "LabelPAY2"
        Me.LabelPAY2.Size = New System.Drawing.Size(188, ItemColC13)
        Me.LabelPAY2.TabIndex = 408
        Me.LabelPAY2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC37
        '
        Me.TxtC37.ForeColor = System.Drawing.Color.Black
        Me.TxtC37.Location = New System.Drawing.Point(119, 191)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC37.TabIndex = 214
        Me.TxtC37.TabStop = False
        Me.TxtC37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC13
        '
        Me.TxtC13.ForeColor = System.Drawing.Color.Black
        Me.TxtC13.Location = New System.Drawing.Point(118, 190)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC13.TabIndex = 195
        Me.TxtC13.TabStop = False
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(119, 191)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC25.TabIndex = 177
        Me.TxtC25.TabStop = False
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'CheckBoxPAY1
        '
        Me.CheckBoxPAY1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPAY1.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPAY1.Location = New System.Drawing.Point(117, 221)
        Me.CheckBoxPAY1.Name = "CheckBoxPAY1"
        Me.CheckBoxPAY1.Size = New System.Drawing.Size(77, ItemColC14)
        Me.CheckBoxPAY1.TabIndex = 399
        Me.CheckBoxPAY1.Text = "已退款"
        Me.CheckBoxPAY1.UseVisualStyleBackColor = False
        '
        'Labeltax2
        '
        Me.Labeltax2.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax2.ForeColor = System.Drawing.Color.Black
        Me.Labeltax2.Location = New System.Drawing.Point(9, 346)
        Me.Labeltax2.Name = "Labeltax2"
        Me.Labeltax2.Size = New System.Drawing.Size(101, ItemColC16)
        Me.Labeltax2.TabIndex = 201
        Me.Labeltax2.Text = "稅額"
        Me.Labeltax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPAY3
        '
        Me.LabelPAY3.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY3.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY3.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY3.Location = New System.Drawing.Point(8, 263)
        Me.LabelPAY3.Name = "LabelPAY3"
        Me.LabelPAY3.Size = New System.Drawing.Size(186, 52)
        Me.LabelPAY3.TabIndex = 460
        Me.LabelPAY3.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.LabelPAY3.Visible = False
        '
        'TxtC11
        '
        Me.TxtC11.ForeColor = System.Drawing.Color.Black
        Me.TxtC11.Location = New System.Drawing.Point(118, 135)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC11.TabIndex = 191
        Me.TxtC11.TabStop = False
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC11
        '
        Me.LabC11.BackColor = System.Drawing.Color.Transparent
        Me.LabC11.ForeColor = System.Drawing.Color.Black
        Me.LabC11.Location = New System.Drawing.Point(9, 138)
        Me.LabC11.Name = "LabC11"
        Me.LabC11.Size = New System.Drawing.Size(101, 42)
        Me.LabC11.TabIndex = 190
        Me.LabC11.Text = "小數點調整/" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "配組折扣"
        Me.LabC11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkTax3
        '
        Me.LinkTax3.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax3.ForeColor = System.Drawing.Color.Black
        Me.LinkTax3.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax3.Location = New System.Drawing.Point(-2, 376)
        Me.LinkTax3.Name = "LinkTax3"
        Me.LinkTax3.Size = New System.Drawing.Size(112, ItemColC16)
        Me.LinkTax3.TabIndex = 571
        Me.LinkTax3.TabStop = True
        Me.LinkTax3.Text = "合稅總計"
        Me.LinkTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax3
        '
        Me.Labeltax3.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax3.ForeColor = System.Drawing.Color.Black
        Me.Labeltax3.Location = New System.Drawing.Point(ItemColC07, 374)
        Me.Labeltax3.Name = "Labeltax3"
        Me.Labeltax3.Size = New System.Drawing.Size(101, ItemColC16)
        Me.Labeltax3.TabIndex = 204
        Me.Labeltax3.Text = "含稅總計"
        Me.Labeltax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC52
        '
        Me.TxtC52.ForeColor = System.Drawing.Color.Black
        Me.TxtC52.Location = New System.Drawing.Point(302, 5)
        Me.TxtC52.Name = "TxtC52"
        Me.TxtC52.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC52.TabIndex = 456
        Me.TxtC52.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LinkLabelC52
        '
        Me.LinkLabelC52.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelC52.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelC52.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelC52.Location = New System.Drawing.Point(182, 8)
        Me.LinkLabelC52.Name = "LinkLabelC52"
        Me.LinkLabelC52.Size = New System.Drawing.Size(116, ItemColC15)
        Me.LinkLabelC52.TabIndex = 459
        Me.LinkLabelC52.TabStop = True
        Me.LinkLabelC52.Text = "向顧客收運費"
        Me.LinkLabelC52.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabC52
        '
        Me.LabC52.BackColor = System.Drawing.Color.Transparent
        Me.LabC52.ForeColor = System.Drawing.Color.Black
        Me.LabC52.Location = New System.Drawing.Point(182, 8)
        Me.LabC52.Name = "LabC52"
        Me.LabC52.Size = New System.Drawing.Size(116, ItemColC15)
        Me.LabC52.TabIndex = 460
        Me.LabC52.Text = "向顧客收運費"
        Me.LabC52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC51
        '
        Me.LabC51.BackColor = System.Drawing.Color.Transparent
        Me.LabC51.ForeColor = System.Drawing.Color.Black
        Me.LabC51.Location = New System.Drawing.Point(428, 284)
        Me.LabC51.Name = "LabC51"
        Me.LabC51.Size = New System.Drawing.Size(124, ItemColC16)
        Me.LabC51.TabIndex = 459
        Me.LabC51.Text = "支付物流商運費"
        Me.LabC51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC51.Visible = False
        '
        'TxtC51
        '
        Me.TxtC51.ForeColor = System.Drawing.Color.Black
        Me.TxtC51.Location = New System.Drawing.Point(558, 284)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(70, ItemColC16)
        Me.TxtC51.TabIndex = 458
        Me.TxtC51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC51.Visible = False
        '
        'LabC12
        '
        Me.LabC12.BackColor = System.Drawing.Color.Transparent
        Me.LabC12.ForeColor = System.Drawing.Color.Black
        Me.LabC12.Location = New System.Drawing.Point(391, 577)
        Me.LabC12.Name = "LabC12"
        Me.LabC12.Size = New System.Drawing.Size(80, ItemColC16)
        Me.LabC12.TabIndex = 196
        Me.LabC12.Text = "退刷卡"
        Me.LabC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC12.Visible = False
        '
        'TxtC12
        '
        Me.TxtC12.ForeColor = System.Drawing.Color.Black
        Me.TxtC12.Location = New System.Drawing.Point(470, 577)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC12.TabIndex = 46
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC12.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(488, 326)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(91, ItemColC14)
        Me.CheckBox1.TabIndex = 214
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "金額含稅"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(323, 372)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label13.TabIndex = 198
        Me.Label13.Text = "回數券抵扣"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(409, 372)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC14.TabIndex = 199
        Me.TxtC14.TabStop = False
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC14.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(390, 648)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "儲值抵扣"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(390, 622)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label14.TabIndex = 186
        Me.Label14.Text = "儲值存入"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'TxtC26
        '
        Me.TxtC26.ForeColor = System.Drawing.Color.Black
        Me.TxtC26.Location = New System.Drawing.Point(476, 622)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(76, ItemColC16)
        Me.TxtC26.TabIndex = 187
        Me.TxtC26.TabStop = False
        Me.TxtC26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC26.Visible = False
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(94, 126)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(134, ItemColC16)
        Me.TxtC05.TabIndex = 277
        '
        'TxtC04L1
        '
        Me.TxtC04L1.AutoSize = True
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(245, 99)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L1.TabIndex = 280
        Me.TxtC04L1.TabStop = True
        Me.TxtC04L1.Text = "查看"
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(94, 154)
        Me.TxtC03.Multiline = True
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03.Size = New System.Drawing.Size(244, 60)
        Me.TxtC03.TabIndex = ItemColC08
        '
        'TxtC04
        '
        Me.TxtC04.ForeColor = System.Drawing.Color.Black
        Me.TxtC04.Location = New System.Drawing.Point(94, 96)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(134, ItemColC16)
        Me.TxtC04.TabIndex = 8
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(193, 520)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, ItemColC16)
        Me.txtPhoto.TabIndex = 283
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(395, 154)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label18.TabIndex = 288
        Me.Label18.Text = "顧客備註"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 124)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, ItemColC17)
        Me.Label2.TabIndex = 263
        Me.Label2.Text = "打單人員"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(476, 490)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, ItemColC17)
        Me.ComboA02.TabIndex = 262
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(6, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label9.TabIndex = 260
        Me.Label9.Text = "顧客代碼"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(392, 490)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, ItemColC17)
        Me.Label1.TabIndex = 259
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'LabeC33
        '
        Me.LabeC33.BackColor = System.Drawing.Color.Transparent
        Me.LabeC33.ForeColor = System.Drawing.Color.Black
        Me.LabeC33.Location = New System.Drawing.Point(ItemCol有效日, 67)
        Me.LabeC33.Name = "LabeC33"
        Me.LabeC33.Size = New System.Drawing.Size(76, ItemColC16)
        Me.LabeC33.TabIndex = 290
        Me.LabeC33.Text = "銷售單號"
        Me.LabeC33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC33
        '
        Me.TxtC33.ForeColor = System.Drawing.Color.Black
        Me.TxtC33.Location = New System.Drawing.Point(94, 68)
        Me.TxtC33.Name = "TxtC33"
        Me.TxtC33.Size = New System.Drawing.Size(134, ItemColC16)
        Me.TxtC33.TabIndex = 6
        '
        'txtPS1
        '
        Me.txtPS1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS1.ForeColor = System.Drawing.Color.Black
        Me.txtPS1.Location = New System.Drawing.Point(718, 154)
        Me.txtPS1.Multiline = True
        Me.txtPS1.Name = "txtPS1"
        Me.txtPS1.ReadOnly = True
        Me.txtPS1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS1.Size = New System.Drawing.Size(282, 53)
        Me.txtPS1.TabIndex = ItemColC12
        '
        'lblLate
        '
        Me.lblLate.AutoSize = True
        Me.lblLate.BackColor = System.Drawing.Color.Transparent
        Me.lblLate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLate.ForeColor = System.Drawing.Color.Black
        Me.lblLate.Location = New System.Drawing.Point(356, 99)
        Me.lblLate.Name = "lblLate"
        Me.lblLate.Size = New System.Drawing.Size(0, 16)
        Me.lblLate.TabIndex = 293
        Me.lblLate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLate.Visible = False
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.Color.Black
        Me.TL1.Location = New System.Drawing.Point(373, 312)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(ItemColC11, ItemColC12)
        Me.TL1.TabIndex = 340
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(49, 220)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(46, 42)
        Me.CheckBox2.TabIndex = 388
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.ForeColor = System.Drawing.Color.Black
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(837, 95)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(163, ItemColC17)
        Me.ComboC43.TabIndex = 401
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(751, 95)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(76, ItemColC17)
        Me.LabC43.TabIndex = 402
        Me.LabC43.Text = "據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC39
        '
        Me.LabC39.BackColor = System.Drawing.Color.Transparent
        Me.LabC39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC39.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabC39.Location = New System.Drawing.Point(6, ItemColC20)
        Me.LabC39.Name = "LabC39"
        Me.LabC39.Size = New System.Drawing.Size(160, ItemColPur)
        Me.LabC39.TabIndex = 400
        Me.LabC39.Text = "xxxx,貨到收款"
        Me.LabC39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(168, ItemColC22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, ItemColC16)
        Me.Label12.TabIndex = 398
        Me.Label12.Text = "物流單號"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC40
        '
        Me.TxtC40.ForeColor = System.Drawing.Color.Black
        Me.TxtC40.Location = New System.Drawing.Point(263, ItemColC22)
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.Size = New System.Drawing.Size(151, ItemColC16)
        Me.TxtC40.TabIndex = 397
        Me.TxtC40.Text = "123456789012"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(1, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, ItemColC16)
        Me.Label11.TabIndex = 396
        Me.Label11.Text = "物流商"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC39
        '
        Me.TxtC39.ForeColor = System.Drawing.Color.Black
        Me.TxtC39.Location = New System.Drawing.Point(63, 5)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(54, ItemColC16)
        Me.TxtC39.TabIndex = 395
        Me.TxtC39.Text = "123456"
        '
        'TxtC42
        '
        Me.TxtC42.ForeColor = System.Drawing.Color.Black
        Me.TxtC42.Location = New System.Drawing.Point(118, 5)
        Me.TxtC42.Name = "TxtC42"
        Me.TxtC42.Size = New System.Drawing.Size(47, ItemColC16)
        Me.TxtC42.TabIndex = 399
        '
        'linkC60
        '
        Me.linkC60.BackColor = System.Drawing.Color.Transparent
        Me.linkC60.ForeColor = System.Drawing.Color.Black
        Me.linkC60.LinkColor = System.Drawing.Color.Navy
        Me.linkC60.Location = New System.Drawing.Point(168, ItemColC22)
        Me.linkC60.Name = "linkC60"
        Me.linkC60.Size = New System.Drawing.Size(80, ItemColC16)
        Me.linkC60.TabIndex = 414
        Me.linkC60.TabStop = True
        Me.linkC60.Text = "物流單號"
        Me.linkC60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PanelC108
        '
        Me.PanelC108.BackColor = System.Drawing.Color.Transparent
        Me.PanelC108.Controls.Add(Me.LinkLabel1)
        Me.PanelC108.Controls.Add(Me.TxtC42)
        Me.PanelC108.Controls.Add(Me.TxtC52)
        Me.PanelC108.Controls.Add(Me.TxtC39)
        Me.PanelC108.Controls.Add(Me.Label11)
        Me.PanelC108.Controls.Add(Me.LabC39)
        Me.PanelC108.Controls.Add(Me.TxtC40)
        Me.PanelC108.Controls.Add(Me.linkC60)
        Me.PanelC108.Controls.Add(Me.LinkLabelC52)
        Me.PanelC108.Controls.Add(Me.LabC52)
        Me.PanelC108.Controls.Add(Me.Label12)
        Me.PanelC108.ForeColor = System.Drawing.Color.Black
        Me.PanelC108.Location = New System.Drawing.Point(372, 207)
        Me.PanelC108.Name = "PanelC108"
        Me.PanelC108.Size = New System.Drawing.Size(437, 63)
        Me.PanelC108.TabIndex = 415
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(381, 6)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(ItemColC16, ItemColC15)
        Me.LinkLabel1.TabIndex = 461
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "?"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(246, 99)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(105, 16)
        Me.TxtC04L.TabIndex = 416
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "儲值：1234567"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(445, 368)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, ItemColC13)
        Me.lblimg.TabIndex = 453
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.ForeColor = System.Drawing.Color.Black
        Me.Labelmsg3.Location = New System.Drawing.Point(296, 62)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(189, ItemColC13)
        Me.Labelmsg3.TabIndex = 457
        Me.Labelmsg3.Text = "請按【查詢】或【新增】"
        Me.Labelmsg3.Visible = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(800, 710)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(213, ItemColC16)
        Me.LabEditEND.TabIndex = 566
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimerFIX
        '
        Me.TimerFIX.Interval = 200
        '
        'LinkLabC33
        '
        Me.LinkLabC33.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC33.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC33.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC33.Location = New System.Drawing.Point(234, 67)
        Me.LinkLabC33.Name = "LinkLabC33"
        Me.LinkLabC33.Size = New System.Drawing.Size(80, ItemColC16)
        Me.LinkLabC33.TabIndex = 567
        Me.LinkLabC33.TabStop = True
        Me.LinkLabC33.Text = "作廢發票"
        Me.LinkLabC33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabC33.Visible = False
        '
        'LKC03
        '
        Me.LKC03.BackColor = System.Drawing.Color.Transparent
        Me.LKC03.ForeColor = System.Drawing.Color.Black
        Me.LKC03.LinkColor = System.Drawing.Color.Navy
        Me.LKC03.Location = New System.Drawing.Point(ItemColC08, 155)
        Me.LKC03.Name = "LKC03"
        Me.LKC03.Size = New System.Drawing.Size(74, ItemColC15)
        Me.LKC03.TabIndex = 578
        Me.LKC03.TabStop = True
        Me.LKC03.Text = "退貨備註"
        Me.LKC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabeC33
        '
        Me.LinkLabeC33.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabeC33.ForeColor = System.Drawing.Color.Black
        Me.LinkLabeC33.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabeC33.Location = New System.Drawing.Point(6, 68)
        Me.LinkLabeC33.Name = "LinkLabeC33"
        Me.LinkLabeC33.Size = New System.Drawing.Size(80, ItemColC16)
        Me.LinkLabeC33.TabIndex = 579
        Me.LinkLabeC33.TabStop = True
        Me.LinkLabeC33.Text = "銷售單號"
        Me.LinkLabeC33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(6, 215)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(44, 50)
        Me.LinkLabel3.TabIndex = 584
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "常用商品"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCCmsg
        '
        Me.LabelCCmsg.BackColor = System.Drawing.Color.Transparent
        Me.LabelCCmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCCmsg.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCCmsg.ForeColor = System.Drawing.Color.Black
        Me.LabelCCmsg.Location = New System.Drawing.Point(395, 316)
        Me.LabelCCmsg.Name = "LabelCCmsg"
        Me.LabelCCmsg.Size = New System.Drawing.Size(224, 102)
        Me.LabelCCmsg.TabIndex = 587
        Me.LabelCCmsg.Text = "刷卡訊息"
        Me.LabelCCmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCCmsg.Visible = False
        '
        'TxtC44
        '
        Me.TxtC44.Location = New System.Drawing.Point(655, 358)
        Me.TxtC44.Name = "TxtC44"
        Me.TxtC44.Size = New System.Drawing.Size(94, ItemColC16)
        Me.TxtC44.TabIndex = 588
        Me.TxtC44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC44.Visible = False
        '
        'panKey
        '
        Me.panKey.BackColor = System.Drawing.Color.Transparent
        Me.panKey.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.panKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panKey.Controls.Add(Me.btnClosePan)
        Me.panKey.Controls.Add(Me.TextBox1)
        Me.panKey.Controls.Add(Me.LinkLabel4)
        Me.panKey.Controls.Add(Me.LinkLabeldoor)
        Me.panKey.Location = New System.Drawing.Point(9, 421)
        Me.panKey.Name = "panKey"
        Me.panKey.Size = New System.Drawing.Size(412, 297)
        Me.panKey.TabIndex = 589
        Me.panKey.Visible = False
        '
        'btnClosePan
        '
        Me.btnClosePan.BackColor = System.Drawing.Color.Transparent
        Me.btnClosePan.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClosePan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClosePan.FlatAppearance.BorderSize = 0
        Me.btnClosePan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClosePan.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosePan.ForeColor = System.Drawing.Color.Black
        Me.btnClosePan.Location = New System.Drawing.Point(318, 251)
        Me.btnClosePan.Name = "btnClosePan"
        Me.btnClosePan.Size = New System.Drawing.Size(85, 40)
        Me.btnClosePan.TabIndex = 114
        Me.btnClosePan.Text = "關閉"
        Me.btnClosePan.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(9, 8)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(391, 237)
        Me.TextBox1.TabIndex = 0
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel4.Location = New System.Drawing.Point(9, 264)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(141, ItemColC15)
        Me.LinkLabel4.TabIndex = 409
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "取消信用卡交易"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabeldoor
        '
        Me.LinkLabeldoor.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabeldoor.ForeColor = System.Drawing.Color.Black
        Me.LinkLabeldoor.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabeldoor.Location = New System.Drawing.Point(9, 264)
        Me.LinkLabeldoor.Name = "LinkLabeldoor"
        Me.LinkLabeldoor.Size = New System.Drawing.Size(141, ItemColC15)
        Me.LinkLabeldoor.TabIndex = 415
        Me.LinkLabeldoor.TabStop = True
        Me.LinkLabeldoor.Text = "取消多元支付交易"
        Me.LinkLabeldoor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelCC
        '
        Me.LabelCC.BackColor = System.Drawing.Color.Transparent
        Me.LabelCC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCC.ForeColor = System.Drawing.Color.Navy
        Me.LabelCC.Location = New System.Drawing.Point(638, 555)
        Me.LabelCC.Name = "LabelCC"
        Me.LabelCC.Size = New System.Drawing.Size(63, ItemColPur)
        Me.LabelCC.TabIndex = 590
        Me.LabelCC.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCC.Visible = False
        '
        'TimerCCARD
        '
        Me.TimerCCARD.Interval = 1000
        '
        'LabelCMONEY
        '
        Me.LabelCMONEY.BackColor = System.Drawing.Color.Transparent
        Me.LabelCMONEY.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCMONEY.ForeColor = System.Drawing.Color.Navy
        Me.LabelCMONEY.Location = New System.Drawing.Point(707, 557)
        Me.LabelCMONEY.Name = "LabelCMONEY"
        Me.LabelCMONEY.Size = New System.Drawing.Size(63, ItemColPur)
        Me.LabelCMONEY.TabIndex = 591
        Me.LabelCMONEY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCMONEY.Visible = False
        '
        'Linksummons
        '
        Me.Linksummons.BackColor = System.Drawing.Color.Transparent
        Me.Linksummons.ForeColor = System.Drawing.Color.Black
        Me.Linksummons.LinkColor = System.Drawing.Color.Navy
        Me.Linksummons.Location = New System.Drawing.Point(640, 69)
        Me.Linksummons.Name = "Linksummons"
        Me.Linksummons.Size = New System.Drawing.Size(ItemColC17, ItemColC15)
        Me.Linksummons.TabIndex = 926
        Me.Linksummons.TabStop = True
        Me.Linksummons.Text = "傳"
        Me.Linksummons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabEnter
        '
        Me.LabEnter.BackColor = System.Drawing.Color.Transparent
        Me.LabEnter.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEnter.ForeColor = System.Drawing.Color.Black
        Me.LabEnter.Location = New System.Drawing.Point(234, 72)
        Me.LabEnter.Name = "LabEnter"
        Me.LabEnter.Size = New System.Drawing.Size(ItemColC22, ItemColC16)
        Me.LabEnter.TabIndex = 982
        Me.LabEnter.Text = "<┘"
        Me.LabEnter.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC55
        '
        Me.txtC55.Location = New System.Drawing.Point(903, 215)
        Me.txtC55.Name = "txtC55"
        Me.txtC55.Size = New System.Drawing.Size(95, ItemColC16)
        Me.txtC55.TabIndex = 983
        Me.txtC55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC55.Visible = False
        '
        'txtC63
        '
        Me.txtC63.Location = New System.Drawing.Point(606, 485)
        Me.txtC63.Name = "txtC63"
        Me.txtC63.Size = New System.Drawing.Size(95, ItemColC16)
        Me.txtC63.TabIndex = 984
        Me.txtC63.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC63.Visible = False
        '
        'txtC70
        '
        Me.txtC70.Location = New System.Drawing.Point(903, 240)
        Me.txtC70.Name = "txtC70"
        Me.txtC70.Size = New System.Drawing.Size(95, ItemColC16)
        Me.txtC70.TabIndex = 989
        Me.txtC70.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LinkLabC70
        '
        Me.LinkLabC70.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC70.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC70.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC70.Location = New System.Drawing.Point(820, 240)
        Me.LinkLabC70.Name = "LinkLabC70"
        Me.LinkLabC70.Size = New System.Drawing.Size(78, ItemColC16)
        Me.LinkLabC70.TabIndex = 988
        Me.LinkLabC70.TabStop = True
        Me.LinkLabC70.Text = "歸還積點"
        Me.LinkLabC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(799, 240)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(99, ItemColC16)
        Me.LabC63.TabIndex = 987
        Me.LabC63.Text = "歸還積點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC55
        '
        Me.LabC55.BackColor = System.Drawing.Color.Transparent
        Me.LabC55.ForeColor = System.Drawing.Color.Black
        Me.LabC55.Location = New System.Drawing.Point(815, 215)
        Me.LabC55.Name = "LabC55"
        Me.LabC55.Size = New System.Drawing.Size(83, ItemColC16)
        Me.LabC55.TabIndex = 986
        Me.LabC55.Text = "扣除積點"
        Me.LabC55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC55.Visible = False
        '
        'frmReturnSale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 735)
        Me.Controls.Add(Me.txtC70)
        Me.Controls.Add(Me.LabC55)
        Me.Controls.Add(Me.txtC55)
        Me.Controls.Add(Me.txtC63)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.LinkLabC33)
        Me.Controls.Add(Me.LabEnter)
        Me.Controls.Add(Me.LabelCCmsg)
        Me.Controls.Add(Me.LabelCMONEY)
        Me.Controls.Add(Me.LabelCC)
        Me.Controls.Add(Me.panKey)
        Me.Controls.Add(Me.TxtC44)
        Me.Controls.Add(Me.LKC03)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.TxtC51)
        Me.Controls.Add(Me.LabC51)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.ComboC43)
        Me.Controls.Add(Me.LabC43)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.LabC12)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.lblLate)
        Me.Controls.Add(Me.txtPS1)
        Me.Controls.Add(Me.TxtC33)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.TxtC04L2)
        Me.Controls.Add(Me.TxtC24)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.txtPS)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.TxtC26)
        Me.Controls.Add(Me.TxtC04L1)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.PanelC108)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.Linksummons)
        Me.Controls.Add(Me.LinkLabeC33)
        Me.Controls.Add(Me.LabeC33)
        Me.Controls.Add(Me.LinkLabC70)
        Me.Controls.Add(Me.LabC63)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmReturnSale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷退單"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelC108.ResumeLayout(False)
        Me.PanelC108.PerformLayout()
        Me.panKey.ResumeLayout(False)
        Me.panKey.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
