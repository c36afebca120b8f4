Partial Class frmQuotationToOD1
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lblSumM = New System.Windows.Forms.Label()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.LabSujectRName = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LabC05 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboBank = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01s = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EZA01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.EZA01s = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.EZ單據金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.錢包入帳金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.蝦皮費用 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.未收款金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EZ收款單 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.LabSujectLName = New System.Windows.Forms.Label()
        Me.TxtSujectL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtSujectR = New System.Windows.Forms.TextBox()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboType = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtMoney2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtMoney1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC53L = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboID = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TxtC53R = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.Transparent
        Me.Cancel.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.FlatAppearance.BorderSize = 0
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.Color.Black
        Me.Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel.Location = New System.Drawing.Point(861, 12)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(117, 49)
        Me.Cancel.TabIndex = 56
        Me.Cancel.Text = "關閉"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.lblSumM)
        Me.GroupBox2.Controls.Add(Me.LinkLabel8)
        Me.GroupBox2.Controls.Add(Me.LinkLabel6)
        Me.GroupBox2.Controls.Add(Me.ComboC63)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.LinkLabel5)
        Me.GroupBox2.Controls.Add(Me.LabC63)
        Me.GroupBox2.Controls.Add(Me.AA03)
        Me.GroupBox2.Controls.Add(Me.LabSujectRName)
        Me.GroupBox2.Controls.Add(Me.LinkLabel2)
        Me.GroupBox2.Controls.Add(Me.LabC05)
        Me.GroupBox2.Controls.Add(Me.LinkLabel1)
        Me.GroupBox2.Controls.Add(Me.ComboBank)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Controls.Add(Me.LabSujectLName)
        Me.GroupBox2.Controls.Add(Me.TxtSujectL)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.TxtSujectR)
        Me.GroupBox2.Controls.Add(Me.LinkLabel7)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(9, 154)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(990, 510)
        Me.GroupBox2.TabIndex = 55
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "【第三步】勾選要對帳的訂單，按【蝦皮撥款入帳】"
        '
        'lblSumM
        '
        Me.lblSumM.BackColor = System.Drawing.Color.Transparent
        Me.lblSumM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumM.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumM.Location = New System.Drawing.Point(298, 28)
        Me.lblSumM.Name = "lblSumM"
        Me.lblSumM.Size = New System.Drawing.Size(582, 24)
        Me.lblSumM.TabIndex = 932
        Me.lblSumM.Text = "銷售與錢包總差異(負):{0}       銷售與錢包總溢收:{1}"
        Me.lblSumM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel8
        '
        Me.LinkLabel8.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel8.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel8.Location = New System.Drawing.Point(4, 483)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(18, 19)
        Me.LinkLabel8.TabIndex = 931
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "?"
        Me.LinkLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel6
        '
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel6.Location = New System.Drawing.Point(740, 485)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(18, 19)
        Me.LinkLabel6.TabIndex = 929
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "?"
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.ForeColor = System.Drawing.Color.Black
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(611, 448)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(124, 24)
        Me.ComboC63.TabIndex = 429
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(847, 454)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 48)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "蝦皮撥款入帳"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(890, 30)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(90, 20)
        Me.LinkLabel5.TabIndex = 429
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "匯出報表"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(469, 448)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(139, 24)
        Me.LabC63.TabIndex = 430
        Me.LabC63.Text = "蝦皮撥款入帳據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(408, 181)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(152, 34)
        Me.AA03.TabIndex = 428
        Me.AA03.Text = "請稍後......"
        Me.AA03.Visible = False
        '
        'LabSujectRName
        '
        Me.LabSujectRName.BackColor = System.Drawing.Color.Transparent
        Me.LabSujectRName.ForeColor = System.Drawing.Color.Navy
        Me.LabSujectRName.Location = New System.Drawing.Point(338, 480)
        Me.LabSujectRName.Name = "LabSujectRName"
        Me.LabSujectRName.Size = New System.Drawing.Size(127, 24)
        Me.LabSujectRName.TabIndex = 436
        Me.LabSujectRName.Text = "X"
        Me.LabSujectRName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(116, 32)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel2.TabIndex = 417
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "取消"
        '
        'LabC05
        '
        Me.LabC05.BackColor = System.Drawing.Color.Transparent
        Me.LabC05.LinkColor = System.Drawing.Color.Navy
        Me.LabC05.Location = New System.Drawing.Point(469, 482)
        Me.LabC05.Name = "LabC05"
        Me.LabC05.Size = New System.Drawing.Size(139, 24)
        Me.LabC05.TabIndex = 415
        Me.LabC05.TabStop = True
        Me.LabC05.Text = "蝦皮撥款入帳銀行"
        Me.LabC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(17, 32)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(90, 20)
        Me.LinkLabel1.TabIndex = 416
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "可收款全選"
        '
        'ComboBank
        '
        Me.ComboBank.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBank.ForeColor = System.Drawing.Color.Black
        Me.ComboBank.FormattingEnabled = True
        Me.ComboBank.Location = New System.Drawing.Point(611, 482)
        Me.ComboBank.Name = "ComboBank"
        Me.ComboBank.Size = New System.Drawing.Size(124, 24)
        Me.ComboBank.TabIndex = 414
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SValue, Me.A01, Me.C04, Me.A01s, Me.EZA01, Me.EZA01s, Me.EZ單據金額, Me.錢包入帳金額, Me.蝦皮費用, Me.未收款金額, Me.EZ收款單})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(7, 56)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(977, 386)
        Me.DataGridView1.TabIndex = 25
        '
        'SValue
        '
        Me.SValue.DataPropertyName = "SValue"
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Blue
        Me.SValue.DefaultCellStyle = DataGridViewCellStyle2
        Me.SValue.HeaderText = "選取"
        Me.SValue.Name = "SValue"
        Me.SValue.ReadOnly = True
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = ""
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        Me.A01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.A01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C04
        '
        Me.C04.DataPropertyName = "錢包入帳日期"
        Me.C04.HeaderText = ""
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'A01s
        '
        Me.A01s.DataPropertyName = "蝦皮單號"
        Me.A01s.HeaderText = ""
        Me.A01s.Name = "A01s"
        Me.A01s.ReadOnly = True
        '
        'EZA01
        '
        Me.EZA01.DataPropertyName = "EZ訂單單號"
        Me.EZA01.HeaderText = ""
        Me.EZA01.Name = "EZA01"
        Me.EZA01.ReadOnly = True
        Me.EZA01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EZA01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'EZA01s
        '
        Me.EZA01s.DataPropertyName = "EZ銷售單號"
        Me.EZA01s.HeaderText = ""
        Me.EZA01s.Name = "EZA01s"
        Me.EZA01s.ReadOnly = True
        Me.EZA01s.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.EZA01s.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'EZ單據金額
        '
        Me.EZ單據金額.DataPropertyName = "EZ單據金額"
        Me.EZ單據金額.HeaderText = "EZ單據金額"
        Me.EZ單據金額.Name = "EZ單據金額"
        Me.EZ單據金額.ReadOnly = True
        '
        '錢包入帳金額
        '
        Me.錢包入帳金額.DataPropertyName = "錢包入帳金額"
        Me.錢包入帳金額.HeaderText = "錢包入帳金額"
        Me.錢包入帳金額.Name = "錢包入帳金額"
        Me.錢包入帳金額.ReadOnly = True
        '
        '蝦皮費用
        '
        Me.蝦皮費用.DataPropertyName = "蝦皮費用"
        Me.蝦皮費用.HeaderText = "蝦皮費用"
        Me.蝦皮費用.Name = "蝦皮費用"
        Me.蝦皮費用.ReadOnly = True
        '
        '未收款金額
        '
        Me.未收款金額.DataPropertyName = "未收款金額"
        Me.未收款金額.HeaderText = "未收款金額"
        Me.未收款金額.Name = "未收款金額"
        Me.未收款金額.ReadOnly = True
        '
        'EZ收款單
        '
        Me.EZ收款單.DataPropertyName = "EZ收款單"
        Me.EZ收款單.HeaderText = "EZ收款單"
        Me.EZ收款單.Name = "EZ收款單"
        Me.EZ收款單.ReadOnly = True
        '
        'LabSujectLName
        '
        Me.LabSujectLName.BackColor = System.Drawing.Color.Transparent
        Me.LabSujectLName.ForeColor = System.Drawing.Color.Navy
        Me.LabSujectLName.Location = New System.Drawing.Point(338, 451)
        Me.LabSujectLName.Name = "LabSujectLName"
        Me.LabSujectLName.Size = New System.Drawing.Size(127, 24)
        Me.LabSujectLName.TabIndex = 435
        Me.LabSujectLName.Text = "X"
        Me.LabSujectLName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtSujectL
        '
        Me.TxtSujectL.ForeColor = System.Drawing.Color.Black
        Me.TxtSujectL.Location = New System.Drawing.Point(240, 452)
        Me.TxtSujectL.Name = "TxtSujectL"
        Me.TxtSujectL.Size = New System.Drawing.Size(91, 22)
        Me.TxtSujectL.TabIndex = 431
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(12, 480)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(222, 24)
        Me.Label3.TabIndex = 434
        Me.Label3.Text = "對帳金額溢收，認列收入科目"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtSujectR
        '
        Me.TxtSujectR.ForeColor = System.Drawing.Color.Black
        Me.TxtSujectR.Location = New System.Drawing.Point(240, 480)
        Me.TxtSujectR.Name = "TxtSujectR"
        Me.TxtSujectR.Size = New System.Drawing.Size(91, 22)
        Me.TxtSujectR.TabIndex = 433
        '
        'LinkLabel7
        '
        Me.LinkLabel7.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel7.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel7.Location = New System.Drawing.Point(4, 454)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(18, 19)
        Me.LinkLabel7.TabIndex = 930
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "?"
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(12, 452)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(222, 24)
        Me.Label2.TabIndex = 432
        Me.Label2.Text = "對帳金額負數，認列支出科目"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.ForeColor = System.Drawing.Color.Black
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(148, 88)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(124, 24)
        Me.ComboType.TabIndex = 437
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(60, 87)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(82, 24)
        Me.Label5.TabIndex = 438
        Me.Label5.Text = "資料顯示"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMoney2
        '
        Me.TxtMoney2.ForeColor = System.Drawing.Color.Black
        Me.TxtMoney2.Location = New System.Drawing.Point(1140, 310)
        Me.TxtMoney2.Name = "TxtMoney2"
        Me.TxtMoney2.Size = New System.Drawing.Size(117, 22)
        Me.TxtMoney2.TabIndex = 219
        Me.TxtMoney2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(1015, 310)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(119, 22)
        Me.Label6.TabIndex = 220
        Me.Label6.Text = "錢包入帳金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtMoney1
        '
        Me.TxtMoney1.ForeColor = System.Drawing.Color.Black
        Me.TxtMoney1.Location = New System.Drawing.Point(1140, 282)
        Me.TxtMoney1.Name = "TxtMoney1"
        Me.TxtMoney1.Size = New System.Drawing.Size(117, 22)
        Me.TxtMoney1.TabIndex = 22
        Me.TxtMoney1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(1035, 282)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 22)
        Me.Label4.TabIndex = 216
        Me.Label4.Text = "EZ收款金額"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(16, 59)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 24)
        Me.Label8.TabIndex = 210
        Me.Label8.Text = "錢包入帳日期區間"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC53L
        '
        Me.TxtC53L.ForeColor = System.Drawing.Color.Black
        Me.TxtC53L.Location = New System.Drawing.Point(148, 58)
        Me.TxtC53L.Name = "TxtC53L"
        Me.TxtC53L.Size = New System.Drawing.Size(103, 22)
        Me.TxtC53L.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(258, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboID)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ComboType)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtC53L)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.TxtC53R)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(262, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(574, 126)
        Me.GroupBox1.TabIndex = 54
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "【第二步】將已匯入的蝦皮對帳單找出"
        '
        'ComboID
        '
        Me.ComboID.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboID.ForeColor = System.Drawing.Color.Black
        Me.ComboID.FormattingEnabled = True
        Me.ComboID.Location = New System.Drawing.Point(149, 27)
        Me.ComboID.Name = "ComboID"
        Me.ComboID.Size = New System.Drawing.Size(232, 24)
        Me.ComboID.TabIndex = 439
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(61, 26)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 24)
        Me.Label7.TabIndex = 440
        Me.Label7.Text = "賣家帳號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(458, 66)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 46)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "查詢"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'TxtC53R
        '
        Me.TxtC53R.ForeColor = System.Drawing.Color.Black
        Me.TxtC53R.Location = New System.Drawing.Point(278, 58)
        Me.TxtC53R.Name = "TxtC53R"
        Me.TxtC53R.Size = New System.Drawing.Size(103, 22)
        Me.TxtC53R.TabIndex = 12
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(10, 29)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(191, 22)
        Me.LinkLabel3.TabIndex = 416
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "將蝦皮對帳單匯入EzTooL"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.Location = New System.Drawing.Point(899, 70)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(76, 19)
        Me.LinkLabel4.TabIndex = 928
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "使用教學"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.LinkLabel3)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(9, 12)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(247, 126)
        Me.GroupBox3.TabIndex = 441
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "【第一步】將對帳單匯入EzTooL"
        '
        'frmQuotationToOD1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(1004, 667)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtMoney1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtMoney2)
        Me.Controls.Add(Me.Label6)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmQuotationToOD1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "蝦皮與EZ對帳單"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
