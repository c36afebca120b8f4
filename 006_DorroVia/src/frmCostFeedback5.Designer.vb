Partial Class frmCostFeedback5
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button8 = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtCount = New System.Windows.Forms.TextBox
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.LabC01 = New System.Windows.Forms.Label
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.Cquest = New System.Windows.Forms.ToolStripButton
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G1類別代號 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G1類別名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G1項目代號 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G1項目名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G1紅藍標 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.DataGridView4 = New System.Windows.Forms.DataGridView
        Me.G4D = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G4顧客身份代號 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G4顧客身份名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.DataGridView3 = New System.Windows.Forms.DataGridView
        Me.G3D = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G3據點代號 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G3據點名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.CSelect = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ckC10 = New System.Windows.Forms.CheckBox
        Me.TxtC03 = New System.Windows.Forms.TextBox
        Me.TxtC02 = New System.Windows.Forms.TextBox
        Me.ckC07 = New System.Windows.Forms.CheckBox
        Me.ckC04 = New System.Windows.Forms.CheckBox
        Me.ckC06 = New System.Windows.Forms.CheckBox
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton
        Me.ckC09 = New System.Windows.Forms.CheckBox
        Me.ckC05 = New System.Windows.Forms.CheckBox
        Me.ckC08 = New System.Windows.Forms.CheckBox
        Me.gb = New System.Windows.Forms.GroupBox
        Me.DataGridView5 = New System.Windows.Forms.DataGridView
        Me.G5D = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G5指定日期 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cmdLast = New System.Windows.Forms.ToolStripButton
        Me.LabA01 = New System.Windows.Forms.Label
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdNext = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.TxtC01 = New System.Windows.Forms.TextBox
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton
        Me.TxtA01 = New System.Windows.Forms.TextBox
        Me.CkC11 = New System.Windows.Forms.CheckBox
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.cmdInput = New System.Windows.Forms.ToolStripButton
        Me.cmdOutput = New System.Windows.Forms.ToolStripButton
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn
        Me.G2數量 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2折扣依據 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.G2折扣類型 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.G2金額折數 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2贈品一代號 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2贈品一 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2數量1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2贈品二代號 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2贈品二 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2數量2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2贈品三代號 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2贈品三 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2數量3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2最低贈品 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.G2數量4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2紅標數 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.G2藍標數 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gb.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Button8)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtCount)
        Me.GroupBox2.Controls.Add(Me.DataGridView2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(217, 409)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(803, 317)
        Me.GroupBox2.TabIndex = 488
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "折扣方式、紅藍標僅適用於POS介面"
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(186, 19)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(95, 26)
        Me.Button8.TabIndex = 618
        Me.Button8.Text = "新增"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 21)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 22)
        Me.Label4.TabIndex = 475
        Me.Label4.Text = "銷售數量"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtCount
        '
        Me.TxtCount.Location = New System.Drawing.Point(92, 21)
        Me.TxtCount.Name = "TxtCount"
        Me.TxtCount.Size = New System.Drawing.Size(88, 22)
        Me.TxtCount.TabIndex = 431
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2數量, Me.G2折扣依據, Me.G2折扣類型, Me.G2金額折數, Me.G2贈品一代號, Me.G2贈品一, Me.G2數量1, Me.G2贈品二代號, Me.G2贈品二, Me.G2數量2, Me.G2贈品三代號, Me.G2贈品三, Me.G2數量3, Me.G2最低贈品, Me.G2數量4, Me.G2紅標數, Me.G2藍標數})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(6, 49)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(790, 262)
        Me.DataGridView2.TabIndex = 430
        '
        'LabC01
        '
        Me.LabC01.BackColor = System.Drawing.Color.Transparent
        Me.LabC01.ForeColor = System.Drawing.Color.Black
        Me.LabC01.Location = New System.Drawing.Point(254, 73)
        Me.LabC01.Name = "LabC01"
        Me.LabC01.Size = New System.Drawing.Size(83, 22)
        Me.LabC01.TabIndex = 483
        Me.LabC01.Text = "折扣名稱"
        Me.LabC01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(217, 110)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(354, 293)
        Me.GroupBox1.TabIndex = 487
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "限制商品/類別"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1類別代號, Me.G1類別名稱, Me.G1項目代號, Me.G1項目名稱, Me.G1紅藍標})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(6, 23)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(342, 263)
        Me.DataGridView1.TabIndex = 430
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = True
        '
        'G1類別代號
        '
        Me.G1類別代號.DataPropertyName = "G1類別代號"
        Me.G1類別代號.HeaderText = "類別代號"
        Me.G1類別代號.Name = "G1類別代號"
        Me.G1類別代號.ReadOnly = True
        '
        'G1類別名稱
        '
        Me.G1類別名稱.DataPropertyName = "G1類別名稱"
        Me.G1類別名稱.HeaderText = "類別名稱"
        Me.G1類別名稱.Name = "G1類別名稱"
        Me.G1類別名稱.ReadOnly = True
        '
        'G1項目代號
        '
        Me.G1項目代號.DataPropertyName = "G1項目代號"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.G1項目代號.DefaultCellStyle = DataGridViewCellStyle3
        Me.G1項目代號.HeaderText = "項目代號"
        Me.G1項目代號.Name = "G1項目代號"
        Me.G1項目代號.ReadOnly = True
        Me.G1項目代號.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G1項目代號.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'G1項目名稱
        '
        Me.G1項目名稱.DataPropertyName = "G1項目名稱"
        Me.G1項目名稱.HeaderText = "項目名稱"
        Me.G1項目名稱.Name = "G1項目名稱"
        Me.G1項目名稱.ReadOnly = True
        Me.G1項目名稱.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'G1紅藍標
        '
        Me.G1紅藍標.DataPropertyName = "G1紅藍標"
        Me.G1紅藍標.HeaderText = "G1紅藍標"
        Me.G1紅藍標.Name = "G1紅藍標"
        Me.G1紅藍標.ReadOnly = True
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.DataGridView4)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(804, 110)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(212, 293)
        Me.GroupBox4.TabIndex = 490
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "限制顧客身份"
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.AllowUserToResizeRows = False
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G4D, Me.G4顧客身份代號, Me.G4顧客身份名稱})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView4.Location = New System.Drawing.Point(6, 23)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowTemplate.Height = 24
        Me.DataGridView4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView4.Size = New System.Drawing.Size(193, 263)
        Me.DataGridView4.TabIndex = 430
        '
        'G4D
        '
        Me.G4D.DataPropertyName = "G4D"
        Me.G4D.HeaderText = "G4D"
        Me.G4D.Name = "G4D"
        Me.G4D.ReadOnly = True
        '
        'G4顧客身份代號
        '
        Me.G4顧客身份代號.DataPropertyName = "G4顧客身份代號"
        Me.G4顧客身份代號.HeaderText = "顧客身份代碼"
        Me.G4顧客身份代號.Name = "G4顧客身份代號"
        Me.G4顧客身份代號.ReadOnly = True
        '
        'G4顧客身份名稱
        '
        Me.G4顧客身份名稱.DataPropertyName = "G4顧客身份名稱"
        Me.G4顧客身份名稱.HeaderText = "顧客身份"
        Me.G4顧客身份名稱.Name = "G4顧客身份名稱"
        Me.G4顧客身份名稱.ReadOnly = True
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.DataGridView3)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(582, 110)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(216, 293)
        Me.GroupBox3.TabIndex = 489
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "限制據點"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G3D, Me.G3據點代號, Me.G3據點名稱})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView3.Location = New System.Drawing.Point(6, 23)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView3.Size = New System.Drawing.Size(204, 263)
        Me.DataGridView3.TabIndex = 430
        '
        'G3D
        '
        Me.G3D.DataPropertyName = "G3D"
        Me.G3D.HeaderText = "G3D"
        Me.G3D.Name = "G3D"
        Me.G3D.ReadOnly = True
        '
        'G3據點代號
        '
        Me.G3據點代號.DataPropertyName = "G3據點代號"
        Me.G3據點代號.HeaderText = "據點代號"
        Me.G3據點代號.Name = "G3據點代號"
        Me.G3據點代號.ReadOnly = True
        '
        'G3據點名稱
        '
        Me.G3據點名稱.DataPropertyName = "G3據點名稱"
        Me.G3據點名稱.HeaderText = "據點名稱"
        Me.G3據點名稱.Name = "G3據點名稱"
        Me.G3據點名稱.ReadOnly = True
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
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(8, 189)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(92, 22)
        Me.Label5.TabIndex = 476
        Me.Label5.Text = "指定日期"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 134)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 22)
        Me.Label2.TabIndex = 474
        Me.Label2.Text = "日期起迄"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckC10
        '
        Me.ckC10.ForeColor = System.Drawing.Color.Black
        Me.ckC10.Location = New System.Drawing.Point(Co2贈品三代號, 104)
        Me.ckC10.Name = "ckC10"
        Me.ckC10.Size = New System.Drawing.Size(84, 21)
        Me.ckC10.TabIndex = 292
        Me.ckC10.Text = "星期日"
        Me.ckC10.UseVisualStyleBackColor = True
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(101, 161)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(88, 22)
        Me.TxtC03.TabIndex = 347
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(7, 161)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(88, 22)
        Me.TxtC02.TabIndex = 345
        '
        'ckC07
        '
        Me.ckC07.ForeColor = System.Drawing.Color.Black
        Me.ckC07.Location = New System.Drawing.Point(101, 50)
        Me.ckC07.Name = "ckC07"
        Me.ckC07.Size = New System.Drawing.Size(84, 21)
        Me.ckC07.TabIndex = 289
        Me.ckC07.Text = "星期四"
        Me.ckC07.UseVisualStyleBackColor = True
        '
        'ckC04
        '
        Me.ckC04.ForeColor = System.Drawing.Color.Black
        Me.ckC04.Location = New System.Drawing.Point(Co2贈品三代號, 23)
        Me.ckC04.Name = "ckC04"
        Me.ckC04.Size = New System.Drawing.Size(84, 21)
        Me.ckC04.TabIndex = 286
        Me.ckC04.Text = "星期一"
        Me.ckC04.UseVisualStyleBackColor = True
        '
        'ckC06
        '
        Me.ckC06.ForeColor = System.Drawing.Color.Black
        Me.ckC06.Location = New System.Drawing.Point(Co2贈品三代號, 50)
        Me.ckC06.Name = "ckC06"
        Me.ckC06.Size = New System.Drawing.Size(84, 21)
        Me.ckC06.TabIndex = 288
        Me.ckC06.Text = "星期三"
        Me.ckC06.UseVisualStyleBackColor = True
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
        'ckC09
        '
        Me.ckC09.ForeColor = System.Drawing.Color.Black
        Me.ckC09.Location = New System.Drawing.Point(101, 77)
        Me.ckC09.Name = "ckC09"
        Me.ckC09.Size = New System.Drawing.Size(84, 21)
        Me.ckC09.TabIndex = 291
        Me.ckC09.Text = "星期六"
        Me.ckC09.UseVisualStyleBackColor = True
        '
        'ckC05
        '
        Me.ckC05.ForeColor = System.Drawing.Color.Black
        Me.ckC05.Location = New System.Drawing.Point(101, 23)
        Me.ckC05.Name = "ckC05"
        Me.ckC05.Size = New System.Drawing.Size(84, 21)
        Me.ckC05.TabIndex = 287
        Me.ckC05.Text = "星期二"
        Me.ckC05.UseVisualStyleBackColor = True
        '
        'ckC08
        '
        Me.ckC08.ForeColor = System.Drawing.Color.Black
        Me.ckC08.Location = New System.Drawing.Point(Co2贈品三代號, 77)
        Me.ckC08.Name = "ckC08"
        Me.ckC08.Size = New System.Drawing.Size(84, 21)
        Me.ckC08.TabIndex = 290
        Me.ckC08.Text = "星期五"
        Me.ckC08.UseVisualStyleBackColor = True
        '
        'gb
        '
        Me.gb.BackColor = System.Drawing.Color.Transparent
        Me.gb.Controls.Add(Me.DataGridView5)
        Me.gb.Controls.Add(Me.Label5)
        Me.gb.Controls.Add(Me.Label2)
        Me.gb.Controls.Add(Me.ckC10)
        Me.gb.Controls.Add(Me.TxtC03)
        Me.gb.Controls.Add(Me.TxtC02)
        Me.gb.Controls.Add(Me.ckC07)
        Me.gb.Controls.Add(Me.ckC04)
        Me.gb.Controls.Add(Me.ckC06)
        Me.gb.Controls.Add(Me.ckC09)
        Me.gb.Controls.Add(Me.ckC05)
        Me.gb.Controls.Add(Me.ckC08)
        Me.gb.ForeColor = System.Drawing.Color.Black
        Me.gb.Location = New System.Drawing.Point(Co2低價為贈品, 110)
        Me.gb.Name = "gb"
        Me.gb.Size = New System.Drawing.Size(193, 616)
        Me.gb.TabIndex = 485
        Me.gb.TabStop = False
        Me.gb.Text = "限制時間"
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.AllowUserToResizeRows = False
        Me.DataGridView5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G5D, Me.G5指定日期})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView5.Location = New System.Drawing.Point(7, 214)
        Me.DataGridView5.MultiSelect = False
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.RowTemplate.Height = 24
        Me.DataGridView5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView5.Size = New System.Drawing.Size(178, 396)
        Me.DataGridView5.TabIndex = 477
        '
        'G5D
        '
        Me.G5D.DataPropertyName = "G5D"
        Me.G5D.HeaderText = "G5D"
        Me.G5D.Name = "G5D"
        Me.G5D.ReadOnly = True
        '
        'G5指定日期
        '
        Me.G5指定日期.DataPropertyName = "G5指定日期"
        Me.G5指定日期.HeaderText = "指定日期"
        Me.G5指定日期.Name = "G5指定日期"
        Me.G5指定日期.ReadOnly = True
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
        'LabA01
        '
        Me.LabA01.BackColor = System.Drawing.Color.Transparent
        Me.LabA01.ForeColor = System.Drawing.Color.Black
        Me.LabA01.Location = New System.Drawing.Point(-1, 73)
        Me.LabA01.Name = "LabA01"
        Me.LabA01.Size = New System.Drawing.Size(97, 22)
        Me.LabA01.TabIndex = 482
        Me.LabA01.Text = "折扣代碼"
        Me.LabA01.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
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
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(343, 73)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(597, 22)
        Me.TxtC01.TabIndex = 481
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
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(102, 73)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(146, 22)
        Me.TxtA01.TabIndex = 480
        '
        'CkC11
        '
        Me.CkC11.BackColor = System.Drawing.Color.Transparent
        Me.CkC11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkC11.ForeColor = System.Drawing.Color.Black
        Me.CkC11.Location = New System.Drawing.Point(951, 73)
        Me.CkC11.Name = "CkC11"
        Me.CkC11.Size = New System.Drawing.Size(65, 22)
        Me.CkC11.TabIndex = 486
        Me.CkC11.TabStop = False
        Me.CkC11.Text = "失效"
        Me.CkC11.UseVisualStyleBackColor = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdInput, Me.cmdOutput, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 484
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
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'cmdOutput
        '
        Me.cmdOutput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOutput.ForeColor = System.Drawing.Color.White
        Me.cmdOutput.Image = My.Resources.Resources.DataIn
        Me.cmdOutput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOutput.Name = "cmdOutput"
        Me.cmdOutput.Size = New System.Drawing.Size(40, 59)
        Me.cmdOutput.Text = "匯出"
        Me.cmdOutput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdOutput.ToolTipText = "使用EXCEL將商品資料整批匯出"
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.Frozen = True
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        '
        'G2數量
        '
        Me.G2數量.DataPropertyName = "G2數量"
        Me.G2數量.Frozen = True
        Me.G2數量.HeaderText = "數量"
        Me.G2數量.Name = "G2數量"
        Me.G2數量.ReadOnly = True
        '
        'G2折扣依據
        '
        Me.G2折扣依據.DataPropertyName = "G2折扣依據"
        DataGridViewCellStyle7.BackColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Black
        Me.G2折扣依據.DefaultCellStyle = DataGridViewCellStyle7
        Me.G2折扣依據.HeaderText = "折扣依據"
        Me.G2折扣依據.Name = "G2折扣依據"
        Me.G2折扣依據.ReadOnly = True
        '
        'G2折扣類型
        '
        Me.G2折扣類型.DataPropertyName = "G2折扣類型"
        DataGridViewCellStyle8.BackColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.LemonChiffon
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.Color.Black
        Me.G2折扣類型.DefaultCellStyle = DataGridViewCellStyle8
        Me.G2折扣類型.HeaderText = "折扣類型"
        Me.G2折扣類型.Name = "G2折扣類型"
        Me.G2折扣類型.ReadOnly = True
        Me.G2折扣類型.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G2折扣類型.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'G2金額折數
        '
        Me.G2金額折數.DataPropertyName = "G2金額折數"
        Me.G2金額折數.HeaderText = "金額折數"
        Me.G2金額折數.Name = "G2金額折數"
        Me.G2金額折數.ReadOnly = True
        '
        'G2贈品一代號
        '
        Me.G2贈品一代號.DataPropertyName = "G2贈品一代號"
        Me.G2贈品一代號.HeaderText = "贈品一代號"
        Me.G2贈品一代號.Name = "G2贈品一代號"
        Me.G2贈品一代號.ReadOnly = True
        '
        'G2贈品一
        '
        Me.G2贈品一.DataPropertyName = "G2贈品一"
        Me.G2贈品一.HeaderText = "贈品一"
        Me.G2贈品一.Name = "G2贈品一"
        Me.G2贈品一.ReadOnly = True
        '
        'G2數量1
        '
        Me.G2數量1.DataPropertyName = "G2數量1"
        Me.G2數量1.HeaderText = "數量1"
        Me.G2數量1.Name = "G2數量1"
        Me.G2數量1.ReadOnly = True
        '
        'G2贈品二代號
        '
        Me.G2贈品二代號.DataPropertyName = "G2贈品二代號"
        Me.G2贈品二代號.HeaderText = "贈品二代號"
        Me.G2贈品二代號.Name = "G2贈品二代號"
        Me.G2贈品二代號.ReadOnly = True
        '
        'G2贈品二
        '
        Me.G2贈品二.DataPropertyName = "G2贈品二"
        Me.G2贈品二.HeaderText = "贈品二"
        Me.G2贈品二.Name = "G2贈品二"
        Me.G2贈品二.ReadOnly = True
        '
        'G2數量2
        '
        Me.G2數量2.DataPropertyName = "G2數量2"
        Me.G2數量2.HeaderText = "數量2"
        Me.G2數量2.Name = "G2數量2"
        Me.G2數量2.ReadOnly = True
        '
        'G2贈品三代號
        '
        Me.G2贈品三代號.DataPropertyName = "G2贈品三代號"
        Me.G2贈品三代號.HeaderText = "贈品三代號"
        Me.G2贈品三代號.Name = "G2贈品三代號"
        Me.G2贈品三代號.ReadOnly = True
        '
        'G2贈品三
        '
        Me.G2贈品三.DataPropertyName = "G2贈品三"
        Me.G2贈品三.HeaderText = "贈品三"
        Me.G2贈品三.Name = "G2贈品三"
        Me.G2贈品三.ReadOnly = True
        '
        'G2數量3
        '
        Me.G2數量3.DataPropertyName = "G2數量3"
        Me.G2數量3.HeaderText = "數量3"
        Me.G2數量3.Name = "G2數量3"
        Me.G2數量3.ReadOnly = True
        '
        'G2最低贈品
        '
        Me.G2最低贈品.DataPropertyName = "G2最低贈品"
        Me.G2最低贈品.HeaderText = "全單最低價為贈品"
        Me.G2最低贈品.Name = "G2最低贈品"
        Me.G2最低贈品.ReadOnly = True
        Me.G2最低贈品.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G2最低贈品.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'G2數量4
        '
        Me.G2數量4.DataPropertyName = "G2數量4"
        Me.G2數量4.HeaderText = "數量4"
        Me.G2數量4.Name = "G2數量4"
        Me.G2數量4.ReadOnly = True
        '
        'G2紅標數
        '
        Me.G2紅標數.DataPropertyName = "G2紅標數"
        Me.G2紅標數.HeaderText = "G2紅標數"
        Me.G2紅標數.Name = "G2紅標數"
        Me.G2紅標數.ReadOnly = True
        '
        'G2藍標數
        '
        Me.G2藍標數.DataPropertyName = "G2藍標數"
        Me.G2藍標數.HeaderText = "G2藍標數"
        Me.G2藍標數.Name = "G2藍標數"
        Me.G2藍標數.ReadOnly = True
        '
        'frmCostFeedback5
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.LabC01)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.gb)
        Me.Controls.Add(Me.LabA01)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.CkC11)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCostFeedback5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "多元折扣"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gb.ResumeLayout(False)
        Me.gb.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
