Partial Class prnARListP2
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.classType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.className = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.單號 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.日期 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.收款期限 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代號名稱 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.收款方式 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應收帳款 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應收已結清 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應收未結清 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應退帳款 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應退己結清 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.應退未結清 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.聯絡方式 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Color = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.代號區分 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.交易備註 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelC05 = New System.Windows.Forms.Label()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.ckPrnSign = New System.Windows.Forms.CheckBox()
        Me.ckMemo = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.lblDayE2 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.cmdExcel = New System.Windows.Forms.Button()
        Me.rbC02 = New System.Windows.Forms.RadioButton()
        Me.rbC04 = New System.Windows.Forms.RadioButton()
        Me.cKprn0 = New System.Windows.Forms.CheckBox()
        Me.ckPrnPs = New System.Windows.Forms.CheckBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.ComType = New System.Windows.Forms.ComboBox()
        Me.lblType = New System.Windows.Forms.Label()
        Me.LabC04 = New System.Windows.Forms.Label()
        Me.lblC04 = New System.Windows.Forms.Label()
        Me.txtC04 = New System.Windows.Forms.TextBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.lblDayE = New System.Windows.Forms.Label()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.txtC02 = New System.Windows.Forms.TextBox()
        Me.cmdQuest = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComTypeIn = New System.Windows.Forms.ComboBox()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.classType, Me.className, Me.單號, Me.日期, Me.收款期限, Me.代號, Me.代號名稱, Me.收款方式, Me.應收帳款, Me.應收已結清, Me.應收未結清, Me.應退帳款, Me.應退己結清, Me.應退未結清, Me.聯絡方式, Me.Color, Me.代號區分, Me.交易備註})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(1, 214)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(987, 522)
        Me.DataGridView1.TabIndex = 525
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
        '收款期限
        '
        Me.收款期限.DataPropertyName = "收款期限"
        Me.收款期限.Frozen = True
        Me.收款期限.HeaderText = "收款期限"
        Me.收款期限.Name = "收款期限"
        Me.收款期限.ReadOnly = True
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
        '收款方式
        '
        Me.收款方式.DataPropertyName = "收款方式"
        Me.收款方式.HeaderText = "收款方式"
        Me.收款方式.Name = "收款方式"
        Me.收款方式.ReadOnly = True
        '
        '應收帳款
        '
        Me.應收帳款.DataPropertyName = "應收帳款"
        Me.應收帳款.HeaderText = "應收帳款"
        Me.應收帳款.Name = "應收帳款"
        Me.應收帳款.ReadOnly = True
        '
        '應收已結清
        '
        Me.應收已結清.DataPropertyName = "應收已結清"
        Me.應收已結清.HeaderText = "應收已結清"
        Me.應收已結清.Name = "應收已結清"
        Me.應收已結清.ReadOnly = True
        '
        '應收未結清
        '
        Me.應收未結清.DataPropertyName = "應收未結清"
        Me.應收未結清.HeaderText = "應收未結清"
        Me.應收未結清.Name = "應收未結清"
        Me.應收未結清.ReadOnly = True
        '
        '應退帳款
        '
        Me.應退帳款.DataPropertyName = "應退帳款"
        Me.應退帳款.HeaderText = "應退帳款"
        Me.應退帳款.Name = "應退帳款"
        Me.應退帳款.ReadOnly = True
        '
        '應退己結清
        '
        Me.應退己結清.DataPropertyName = "應退己結清"
        Me.應退己結清.HeaderText = "應退己結清"
        Me.應退己結清.Name = "應退己結清"
        Me.應退己結清.ReadOnly = True
        '
        '應退未結清
        '
        Me.應退未結清.DataPropertyName = "應退未結清"
        Me.應退未結清.HeaderText = "應退未結清"
        Me.應退未結清.Name = "應退未結清"
        Me.應退未結清.ReadOnly = True
        '
        '聯絡方式
        '
        Me.聯絡方式.DataPropertyName = "聯絡方式"
        Me.聯絡方式.HeaderText = "聯絡方式"
        Me.聯絡方式.Name = "聯絡方式"
        Me.聯絡方式.ReadOnly = True
        '
        'Color
        '
        Me.Color.DataPropertyName = "Color"
        Me.Color.HeaderText = "Color"
        Me.Color.Name = "Color"
        Me.Color.ReadOnly = True
        Me.Color.Visible = False
        '
        '代號區分
        '
        Me.代號區分.DataPropertyName = "代號區分"
        Me.代號區分.HeaderText = "代號區分"
        Me.代號區分.Name = "代號區分"
        Me.代號區分.ReadOnly = True
        Me.代號區分.Visible = False
        '
        '交易備註
        '
        Me.交易備註.DataPropertyName = "交易備註"
        Me.交易備註.HeaderText = "交易備註"
        Me.交易備註.Name = "交易備註"
        Me.交易備註.ReadOnly = True
        Me.交易備註.Visible = False
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(302, 160)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(88, 22)
        Me.LabelC05.TabIndex = 555
        Me.LabelC05.Text = "打單人員"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(395, 160)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, 24)
        Me.ComboC05.TabIndex = 554
        '
        'ckPrnSign
        '
        Me.ckPrnSign.AutoSize = True
        Me.ckPrnSign.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnSign.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnSign.Location = New System.Drawing.Point(827, 155)
        Me.ckPrnSign.Name = "ckPrnSign"
        Me.ckPrnSign.Size = New System.Drawing.Size(107, 22)
        Me.ckPrnSign.TabIndex = 553
        Me.ckPrnSign.Text = "列印簽收欄"
        Me.ckPrnSign.UseVisualStyleBackColor = False
        Me.ckPrnSign.Visible = False
        '
        'ckMemo
        '
        Me.ckMemo.AutoSize = True
        Me.ckMemo.BackColor = System.Drawing.Color.Transparent
        Me.ckMemo.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckMemo.Location = New System.Drawing.Point(827, 127)
        Me.ckMemo.Name = "ckMemo"
        Me.ckMemo.Size = New System.Drawing.Size(123, 22)
        Me.ckMemo.TabIndex = 552
        Me.ckMemo.Text = "列印購買摘要"
        Me.ckMemo.UseVisualStyleBackColor = False
        Me.ckMemo.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.Location = New System.Drawing.Point(631, 100)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(190, 22)
        Me.CheckBox1.TabIndex = 551
        Me.CheckBox1.Text = "只列出超過收款期限"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'lblDayE2
        '
        Me.lblDayE2.BackColor = System.Drawing.Color.Transparent
        Me.lblDayE2.ForeColor = System.Drawing.Color.Black
        Me.lblDayE2.Location = New System.Drawing.Point(485, 12)
        Me.lblDayE2.Name = "lblDayE2"
        Me.lblDayE2.Size = New System.Drawing.Size(19, 24)
        Me.lblDayE2.TabIndex = 550
        Me.lblDayE2.Text = "~"
        Me.lblDayE2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(865, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(113, 40)
        Me.Button2.TabIndex = 549
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'cmdExcel
        '
        Me.cmdExcel.BackColor = System.Drawing.Color.Transparent
        Me.cmdExcel.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.cmdExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdExcel.FlatAppearance.BorderSize = 0
        Me.cmdExcel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdExcel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExcel.ForeColor = System.Drawing.Color.Black
        Me.cmdExcel.Location = New System.Drawing.Point(746, 5)
        Me.cmdExcel.Name = "cmdExcel"
        Me.cmdExcel.Size = New System.Drawing.Size(113, 40)
        Me.cmdExcel.TabIndex = 548
        Me.cmdExcel.Text = "列印"
        Me.cmdExcel.UseVisualStyleBackColor = False
        '
        'rbC02
        '
        Me.rbC02.BackColor = System.Drawing.Color.Transparent
        Me.rbC02.Location = New System.Drawing.Point(186, 42)
        Me.rbC02.Name = "rbC02"
        Me.rbC02.Size = New System.Drawing.Size(66, 28)
        Me.rbC02.TabIndex = 547
        Me.rbC02.Text = "廠商"
        Me.rbC02.UseVisualStyleBackColor = False
        '
        'rbC04
        '
        Me.rbC04.BackColor = System.Drawing.Color.Transparent
        Me.rbC04.Checked = True
        Me.rbC04.Location = New System.Drawing.Point(104, 42)
        Me.rbC04.Name = "rbC04"
        Me.rbC04.Size = New System.Drawing.Size(66, 28)
        Me.rbC04.TabIndex = 546
        Me.rbC04.TabStop = True
        Me.rbC04.Text = "顧客"
        Me.rbC04.UseVisualStyleBackColor = False
        '
        'cKprn0
        '
        Me.cKprn0.BackColor = System.Drawing.Color.Transparent
        Me.cKprn0.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cKprn0.Location = New System.Drawing.Point(631, 127)
        Me.cKprn0.Name = "cKprn0"
        Me.cKprn0.Size = New System.Drawing.Size(180, 22)
        Me.cKprn0.TabIndex = 542
        Me.cKprn0.Text = "列出應收金額為零"
        Me.cKprn0.UseVisualStyleBackColor = False
        '
        'ckPrnPs
        '
        Me.ckPrnPs.AutoSize = True
        Me.ckPrnPs.BackColor = System.Drawing.Color.Transparent
        Me.ckPrnPs.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckPrnPs.Location = New System.Drawing.Point(631, 155)
        Me.ckPrnPs.Name = "ckPrnPs"
        Me.ckPrnPs.Size = New System.Drawing.Size(123, 22)
        Me.ckPrnPs.TabIndex = 541
        Me.ckPrnPs.Text = "列印交易備註"
        Me.ckPrnPs.UseVisualStyleBackColor = False
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(5, 12)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(88, 24)
        Me.LabWarehouse.TabIndex = 540
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboWarehouse
        '
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(103, 12)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(193, 24)
        Me.ComboWarehouse.TabIndex = 539
        '
        'ComType
        '
        Me.ComType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComType.FormattingEnabled = True
        Me.ComType.Location = New System.Drawing.Point(103, 160)
        Me.ComType.Name = "ComType"
        Me.ComType.Size = New System.Drawing.Size(195, 24)
        Me.ComType.TabIndex = 538
        '
        'lblType
        '
        Me.lblType.BackColor = System.Drawing.Color.Transparent
        Me.lblType.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblType.ForeColor = System.Drawing.Color.Black
        Me.lblType.Location = New System.Drawing.Point(4, 158)
        Me.lblType.Name = "lblType"
        Me.lblType.Size = New System.Drawing.Size(88, 24)
        Me.lblType.TabIndex = 537
        Me.lblType.Text = "收款方式"
        Me.lblType.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(300, 103)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(228, 24)
        Me.LabC04.TabIndex = 536
        Me.LabC04.Text = "LabC04"
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC04
        '
        Me.lblC04.BackColor = System.Drawing.Color.Transparent
        Me.lblC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC04.ForeColor = System.Drawing.Color.Black
        Me.lblC04.Location = New System.Drawing.Point(12, 101)
        Me.lblC04.Name = "lblC04"
        Me.lblC04.Size = New System.Drawing.Size(80, 24)
        Me.lblC04.TabIndex = 534
        Me.lblC04.Text = "顧客代碼"
        Me.lblC04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC04
        '
        Me.txtC04.Location = New System.Drawing.Point(103, 102)
        Me.txtC04.Name = "txtC04"
        Me.txtC04.Size = New System.Drawing.Size(193, 22)
        Me.txtC04.TabIndex = 535
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(103, 132)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(193, 22)
        Me.txtKW.TabIndex = 533
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(5, 132)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 24)
        Me.Label1.TabIndex = 531
        Me.Label1.Text = "關鍵字"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(303, 132)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(201, 24)
        Me.Label3.TabIndex = 532
        Me.Label3.Text = "(顧客名稱、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(921, nMaxLine)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(57, 24)
        Me.LinkLabel1.TabIndex = 530
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblDayE
        '
        Me.lblDayE.BackColor = System.Drawing.Color.Transparent
        Me.lblDayE.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDayE.ForeColor = System.Drawing.Color.Black
        Me.lblDayE.Location = New System.Drawing.Point(301, 12)
        Me.lblDayE.Name = "lblDayE"
        Me.lblDayE.Size = New System.Drawing.Size(88, 24)
        Me.lblDayE.TabIndex = 528
        Me.lblDayE.Text = "日期起迄"
        Me.lblDayE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(505, 12)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(87, 22)
        Me.TxtDay2.TabIndex = 529
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(395, 12)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(87, 22)
        Me.TxtDay1.TabIndex = 527
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(382, 392)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(264, 32)
        Me.ProgressBar1.TabIndex = 526
        Me.ProgressBar1.Visible = False
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(302, 103)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(180, 24)
        Me.LabC02.TabIndex = 545
        Me.LabC02.Text = "LabC02"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(12, 101)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(80, 24)
        Me.lblC02.TabIndex = 543
        Me.lblC02.Text = "廠商代號"
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC02
        '
        Me.txtC02.Location = New System.Drawing.Point(104, 102)
        Me.txtC02.Name = "txtC02"
        Me.txtC02.Size = New System.Drawing.Size(180, 22)
        Me.txtC02.TabIndex = 544
        '
        'cmdQuest
        '
        Me.cmdQuest.BackColor = System.Drawing.Color.Transparent
        Me.cmdQuest.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.cmdQuest.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdQuest.FlatAppearance.BorderSize = 0
        Me.cmdQuest.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuest.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdQuest.ForeColor = System.Drawing.Color.Black
        Me.cmdQuest.Location = New System.Drawing.Point(627, 5)
        Me.cmdQuest.Name = "cmdQuest"
        Me.cmdQuest.Size = New System.Drawing.Size(113, 40)
        Me.cmdQuest.TabIndex = 556
        Me.cmdQuest.Text = "查詢"
        Me.cmdQuest.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(301, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 22)
        Me.Label2.TabIndex = 558
        Me.Label2.Text = "帳款類別"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComTypeIn
        '
        Me.ComTypeIn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComTypeIn.FormattingEnabled = True
        Me.ComTypeIn.Location = New System.Drawing.Point(395, 42)
        Me.ComTypeIn.Name = "ComTypeIn"
        Me.ComTypeIn.Size = New System.Drawing.Size(197, 24)
        Me.ComTypeIn.TabIndex = 557
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(407, 272)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(239, 34)
        Me.AA03.TabIndex = 559
        Me.AA03.Text = "讀取中請稍後......"
        Me.AA03.Visible = False
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Navy
        Me.lblCount.Location = New System.Drawing.Point(528, 161)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(75, 24)
        Me.lblCount.TabIndex = 560
        Me.lblCount.Text = "共0筆"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(2, 191)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(99, 25)
        Me.lkSort.TabIndex = 632
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序方式A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(103, 189)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(195, 24)
        Me.ComboSort.TabIndex = 631
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(-7, 101)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(99, 25)
        Me.LinkLabel2.TabIndex = 633
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "顧客代碼"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(301, 74)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 22)
        Me.Label5.TabIndex = 640
        Me.Label5.Text = "立帳單據"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(395, 74)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(202, 24)
        Me.ComboType.TabIndex = 639
        '
        'prnARListP2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 745)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.lkSort)
        Me.Controls.Add(Me.ComboSort)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComTypeIn)
        Me.Controls.Add(Me.TxtDay2)
        Me.Controls.Add(Me.cmdQuest)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.lblDayE2)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.cmdExcel)
        Me.Controls.Add(Me.rbC02)
        Me.Controls.Add(Me.rbC04)
        Me.Controls.Add(Me.cKprn0)
        Me.Controls.Add(Me.ckPrnPs)
        Me.Controls.Add(Me.LabWarehouse)
        Me.Controls.Add(Me.ComboWarehouse)
        Me.Controls.Add(Me.ComType)
        Me.Controls.Add(Me.lblType)
        Me.Controls.Add(Me.lblC04)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblDayE)
        Me.Controls.Add(Me.TxtDay1)
        Me.Controls.Add(Me.lblC02)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.LabC04)
        Me.Controls.Add(Me.txtC04)
        Me.Controls.Add(Me.txtC02)
        Me.Controls.Add(Me.ckPrnSign)
        Me.Controls.Add(Me.ckMemo)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "prnARListP2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "應收帳款表"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
