Partial Class prnAPLIstP2
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.cKprn0 = New System.Windows.Forms.CheckBox()
        Me.rbC02 = New System.Windows.Forms.RadioButton()
        Me.rbC04 = New System.Windows.Forms.RadioButton()
        Me.ckPrnPs = New System.Windows.Forms.CheckBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.txtC02 = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabC04 = New System.Windows.Forms.Label()
        Me.txtC04 = New System.Windows.Forms.TextBox()
        Me.cmdQuest = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.classType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.className = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.單號 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.日期 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代號名稱 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.付款方式 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應付帳款 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.已付帳款 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.未付帳款 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.聯絡方式 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代號區分 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.交易備註 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.廠商單號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.廠商發票 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComTypeIn = New System.Windows.Forms.ComboBox()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.LabC23 = New System.Windows.Forms.Label()
        Me.ComboC23 = New System.Windows.Forms.ComboBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.ck1 = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(874, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 40)
        Me.Button2.TabIndex = 467
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdExcel.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExcel.FlatAppearance.BorderSize = 0
        Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.ForeColor = System.Drawing.Color.Black
        Me.cmdExcel.Location = New System.Drawing.Point(755, 7)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(113, 40)
        Me.cmdExcel.TabIndex = 466
        Me.cmdExcel.Text = "列印"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Checked = True
        Me.CheckBox1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox1.Location = New System.Drawing.Point(628, 55)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(107, 20)
        Me.CheckBox1.TabIndex = 465
        Me.CheckBox1.Text = "含進貨退回"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'cKprn0
        '
        Me.cKprn0.BackColor = System.Drawing.Color.Transparent
        Me.cKprn0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKprn0.Location = New System.Drawing.Point(844, 55)
        Me.cKprn0.Name = "cKprn0"
        Me.cKprn0.Size = New System.Drawing.Size(168, 22)
        Me.cKprn0.TabIndex = 464
        Me.cKprn0.Text = "列出應付金額為零"
        Me.cKprn0.UseVisualStyleBackColor = False
        '
        'rbC02
        '
        Me.rbC02.BackColor = System.Drawing.Color.Transparent
        Me.rbC02.Checked = True
        Me.rbC02.Location = New System.Drawing.Point(98, 42)
        Me.rbC02.Name = "rbC02"
        Me.rbC02.Size = New System.Drawing.Size(66, 28)
        Me.rbC02.TabIndex = 463
        Me.rbC02.TabStop = True
        Me.rbC02.Text = "廠商"
        Me.rbC02.UseVisualStyleBackColor = False
        '
        'rbC04
        '
        Me.rbC04.BackColor = System.Drawing.Color.Transparent
        Me.rbC04.Location = New System.Drawing.Point(182, 42)
        Me.rbC04.Name = "rbC04"
        Me.rbC04.Size = New System.Drawing.Size(66, 28)
        Me.rbC04.TabIndex = 462
        Me.rbC04.Text = "顧客"
        Me.rbC04.UseVisualStyleBackColor = False
        '
        'ckPrnPs
        '
        Me.ckPrnPs.AutoSize = True
        Me.ckPrnPs.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnPs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnPs.Location = New System.Drawing.Point(747, 55)
        Me.ckPrnPs.Name = "ckPrnPs"
        Me.ckPrnPs.Size = New System.Drawing.Size(91, 22)
        Me.ckPrnPs.TabIndex = 458
        Me.ckPrnPs.Text = "列印備註"
        Me.ckPrnPs.UseVisualStyleBackColor = False
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(5, 12)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(80, 24)
        Me.LabWarehouse.TabIndex = 457
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(97, 12)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(180, 24)
        Me.ComboWarehouse.TabIndex = 456
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(284, 134)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(180, 24)
        Me.LabC02.TabIndex = 455
        Me.LabC02.Text = "廠商名稱"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(6, 133)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(80, 24)
        Me.lblC02.TabIndex = 453
        Me.lblC02.Text = "廠商代號"
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC02
        '
        Me.txtC02.Location = New System.Drawing.Point(98, 134)
        Me.txtC02.Name = "txtC02"
        Me.txtC02.Size = New System.Drawing.Size(180, 22)
        Me.txtC02.TabIndex = 454
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(98, 162)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(180, 22)
        Me.txtKW.TabIndex = 452
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 450
        Me.Label1.Text = "關鍵字"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(284, 162)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(203, 24)
        Me.Label3.TabIndex = 451
        Me.Label3.Text = "(廠商名稱、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(925, 133)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(62, 24)
        Me.LinkLabel1.TabIndex = 449
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(469, 14)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 24)
        Me.Label2.TabIndex = 447
        Me.Label2.Text = "~"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(493, 14)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(87, 22)
        Me.TxtDay2.TabIndex = 448
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(292, 12)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 24)
        Me.Label9.TabIndex = 445
        Me.Label9.Text = "日期起迄"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(378, 14)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(87, 22)
        Me.TxtDay1.TabIndex = 446
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(349, 500)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(261, 32)
        Me.ProgressBar1.TabIndex = 444
        Me.ProgressBar1.Visible = False
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(284, 107)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(180, 24)
        Me.LabC04.TabIndex = 461
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC04
        '
        Me.txtC04.Location = New System.Drawing.Point(98, 107)
        Me.txtC04.Name = "txtC04"
        Me.txtC04.Size = New System.Drawing.Size(180, 22)
        Me.txtC04.TabIndex = 460
        '
        'cmdQuest
        '
        Me.cmdQuest.BackColor = System.Drawing.Color.Transparent
        Me.cmdQuest.BackgroundImage = My.Resources.Resources.black_icon2
        Me.cmdQuest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdQuest.FlatAppearance.BorderSize = 0
        Me.cmdQuest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuest.ForeColor = System.Drawing.Color.Black
        Me.cmdQuest.Location = New System.Drawing.Point(636, 7)
        Me.cmdQuest.Name = "cmdQuest"
        Me.cmdQuest.Size = New System.Drawing.Size(113, 40)
        Me.cmdQuest.TabIndex = 557
        Me.cmdQuest.Text = "查詢"
        Me.cmdQuest.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.classType, Me.className, Me.單號, Me.日期, Me.代號, Me.代號名稱, Me.付款方式, Me.應付帳款, Me.已付帳款, Me.未付帳款, Me.聯絡方式, Me.Color, Me.代號區分, Me.交易備註, Me.廠商單號, Me.廠商發票})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.Location = New System.Drawing.Point(1, 201)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1001, 574)
        Me.DataGridView1.TabIndex = 558
        Me.DataGridView1.TabStop = False
        '
        'classType
        '
        Me.classType.DataPropertyName = "classType"
        Me.classType.Frozen = True
        Me.classType.HeaderText = "classType"
        Me.classType.Name = "classType"
        Me.classType.ReadOnly = True
        Me.classType.Visible = False
        '
        'className
        '
        Me.className.DataPropertyName = "className"
        Me.className.Frozen = True
        Me.className.HeaderText = "分類"
        Me.className.Name = "className"
        Me.className.ReadOnly = True
        '
        '單號
        '
        Me.單號.DataPropertyName = "單號"
        Me.單號.Frozen = True
        Me.單號.HeaderText = "單號"
        Me.單號.Name = "單號"
        Me.單號.ReadOnly = True
        Me.單號.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.單號.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        '日期
        '
        Me.日期.DataPropertyName = "日期"
        Me.日期.Frozen = True
        Me.日期.HeaderText = "日期"
        Me.日期.Name = "日期"
        Me.日期.ReadOnly = True
        '
        '代號
        '
        Me.代號.DataPropertyName = "代號"
        Me.代號.Frozen = True
        Me.代號.HeaderText = "代號"
        Me.代號.Name = "代號"
        Me.代號.ReadOnly = True
        '
        '代號名稱
        '
        Me.代號名稱.DataPropertyName = "代號名稱"
        Me.代號名稱.Frozen = True
        Me.代號名稱.HeaderText = "代號名稱"
        Me.代號名稱.Name = "代號名稱"
        Me.代號名稱.ReadOnly = True
        Me.代號名稱.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.代號名稱.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        '付款方式
        '
        Me.付款方式.DataPropertyName = "付款方式"
        Me.付款方式.Frozen = True
        Me.付款方式.HeaderText = "付款方式"
        Me.付款方式.Name = "付款方式"
        Me.付款方式.ReadOnly = True
        '
        '應付帳款
        '
        Me.應付帳款.DataPropertyName = "應付帳款"
        Me.應付帳款.Frozen = True
        Me.應付帳款.HeaderText = "應付帳款"
        Me.應付帳款.Name = "應付帳款"
        Me.應付帳款.ReadOnly = True
        '
        '已付帳款
        '
        Me.已付帳款.DataPropertyName = "已付帳款"
        Me.已付帳款.Frozen = True
        Me.已付帳款.HeaderText = "已付帳款"
        Me.已付帳款.Name = "已付帳款"
        Me.已付帳款.ReadOnly = True
        '
        '未付帳款
        '
        Me.未付帳款.DataPropertyName = "未付帳款"
        Me.未付帳款.Frozen = True
        Me.未付帳款.HeaderText = "未付帳款"
        Me.未付帳款.Name = "未付帳款"
        Me.未付帳款.ReadOnly = True
        '
        '聯絡方式
        '
        Me.聯絡方式.DataPropertyName = "聯絡方式"
        Me.聯絡方式.Frozen = True
        Me.聯絡方式.HeaderText = "聯絡方式"
        Me.聯絡方式.Name = "聯絡方式"
        Me.聯絡方式.ReadOnly = True
        '
        'Color
        '
        Me.Color.DataPropertyName = "Color"
        Me.Color.Frozen = True
        Me.Color.HeaderText = "Color"
        Me.Color.Name = "Color"
        Me.Color.ReadOnly = True
        Me.Color.Visible = False
        '
        '代號區分
        '
        Me.代號區分.DataPropertyName = "代號區分"
        Me.代號區分.Frozen = True
        Me.代號區分.HeaderText = "代號區分"
        Me.代號區分.Name = "代號區分"
        Me.代號區分.ReadOnly = True
        Me.代號區分.Visible = False
        '
        '交易備註
        '
        Me.交易備註.DataPropertyName = "交易備註"
        Me.交易備註.Frozen = True
        Me.交易備註.HeaderText = "交易備註"
        Me.交易備註.Name = "交易備註"
        Me.交易備註.ReadOnly = True
        Me.交易備註.Visible = False
        '
        '廠商單號
        '
        Me.廠商單號.DataPropertyName = "廠商單號"
        Me.廠商單號.Frozen = True
        Me.廠商單號.HeaderText = "廠商單號"
        Me.廠商單號.Name = "廠商單號"
        Me.廠商單號.ReadOnly = True
        '
        '廠商發票
        '
        Me.廠商發票.DataPropertyName = "廠商發票"
        Me.廠商發票.Frozen = True
        Me.廠商發票.HeaderText = "廠商發票"
        Me.廠商發票.Name = "廠商發票"
        Me.廠商發票.ReadOnly = True
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(376, 366)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(239, 34)
        Me.AA03.TabIndex = 560
        Me.AA03.Text = "讀取中請稍後......"
        Me.AA03.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(284, 41)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(88, 22)
        Me.Label4.TabIndex = 562
        Me.Label4.Text = "帳款類別"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComTypeIn
        '
        Me.ComTypeIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComTypeIn.FormattingEnabled = True
        Me.ComTypeIn.Location = New System.Drawing.Point(378, 41)
        Me.ComTypeIn.Name = "ComTypeIn"
        Me.ComTypeIn.Size = New System.Drawing.Size(202, 24)
        Me.ComTypeIn.TabIndex = 561
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Navy
        Me.lblCount.Location = New System.Drawing.Point(504, 162)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(75, 24)
        Me.lblCount.TabIndex = 563
        Me.lblCount.Text = "共0筆"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC23
        '
        Me.LabC23.BackColor = System.Drawing.Color.Transparent
        Me.LabC23.ForeColor = System.Drawing.Color.Black
        Me.LabC23.Location = New System.Drawing.Point(624, 109)
        Me.LabC23.Name = "LabC23"
        Me.LabC23.Size = New System.Drawing.Size(88, 22)
        Me.LabC23.TabIndex = 565
        Me.LabC23.Text = "進貨發票"
        Me.LabC23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC23
        '
        Me.ComboC23.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC23.FormattingEnabled = True
        Me.ComboC23.Location = New System.Drawing.Point(718, 109)
        Me.ComboC23.Name = "ComboC23"
        Me.ComboC23.Size = New System.Drawing.Size(150, 24)
        Me.ComboC23.TabIndex = 564
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(607, 139)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(99, 25)
        Me.lkSort.TabIndex = 634
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序方式A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(718, 139)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(202, 24)
        Me.ComboSort.TabIndex = 633
        '
        'ck1
        '
        Me.ck1.BackColor = System.Drawing.Color.Transparent
        Me.ck1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ck1.Location = New System.Drawing.Point(627, 76)
        Me.ck1.Name = "ck1"
        Me.ck1.Size = New System.Drawing.Size(186, 30)
        Me.ck1.TabIndex = 635
        Me.ck1.Text = "列印廠商發票與單號"
        Me.ck1.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(-14, 107)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(99, 25)
        Me.LinkLabel2.TabIndex = 636
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "顧客代碼"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(284, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 22)
        Me.Label5.TabIndex = 638
        Me.Label5.Text = "立帳單據"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(378, 71)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(202, 24)
        Me.ComboType.TabIndex = 637
        '
        'prnAPLIstP2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1014, 787)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.ck1)
        Me.Controls.Add(Me.lkSort)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.LabC23)
        Me.Controls.Add(Me.ComboC23)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ComTypeIn)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.cmdQuest)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.cKprn0)
        Me.Controls.Add(Me.rbC02)
        Me.Controls.Add(Me.rbC04)
        Me.Controls.Add(Me.ckPrnPs)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.txtC02)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.LabC04)
        Me.Controls.Add(Me.txtC04)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "prnAPLIstP2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "應付帳款表"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
