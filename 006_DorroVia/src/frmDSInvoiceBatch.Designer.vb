Partial Class frmDSInvoiceBatch
    Inherits System.Windows.Forms.Form

    'Windows Form 設計工具需要此程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WHIDName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ctotal = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CDay = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Cname = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CPhone = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Istate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CK2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CK3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Email = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Eflag = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CprnType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CgetMail = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WHID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.INOrderBy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Cancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtC19 = New System.Windows.Forms.TextBox()
        Me.LabC19 = New System.Windows.Forms.Label()
        Me.ComboBoxSN = New System.Windows.Forms.ComboBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.ComboC101 = New System.Windows.Forms.ComboBox()
        Me.ComboC10 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.btnPrn = New System.Windows.Forms.Button()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.txtC12 = New System.Windows.Forms.TextBox()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.LabDayTime = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ButtonCLS = New System.Windows.Forms.Button()
        Me.CheckBox3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnPrnVIP = New System.Windows.Forms.Button()
        Me.btnPrnIp = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.panOut1.SuspendLayout()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK, Me.A01, Me.C01, Me.WHIDName, Me.C31, Me.C32, Me.Ctotal, Me.CDay, Me.Cname, Me.CPhone, Me.C44, Me.C43, Me.C09, Me.C19, Me.Istate, Me.CK2, Me.CK3, Me.Email, Me.Eflag, Me.C04, Me.CprnType, Me.CgetMail, Me.WHID, Me.INOrderBy})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(5, 105)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(1172, 292)
        Me.DataGridView1.TabIndex = 170
        '
        'CK
        '
        Me.CK.DataPropertyName = "CK"
        Me.CK.FalseValue = "0"
        Me.CK.HeaderText = "選取"
        Me.CK.IndeterminateValue = "0"
        Me.CK.Name = "CK"
        Me.CK.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CK.TrueValue = "1"
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "單號"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        Me.A01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.A01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "日期"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'WHIDName
        '
        Me.WHIDName.DataPropertyName = "WHIDName"
        Me.WHIDName.HeaderText = "銷售據點"
        Me.WHIDName.Name = "WHIDName"
        Me.WHIDName.ReadOnly = True
        '
        'C31
        '
        Me.C31.DataPropertyName = "C31"
        Me.C31.HeaderText = "銷售額"
        Me.C31.Name = "C31"
        Me.C31.ReadOnly = True
        '
        'C32
        '
        Me.C32.DataPropertyName = "C32"
        Me.C32.HeaderText = "營業稅"
        Me.C32.Name = "C32"
        Me.C32.ReadOnly = True
        '
        'Ctotal
        '
        Me.Ctotal.DataPropertyName = "Ctotal"
        Me.Ctotal.HeaderText = "含稅總計"
        Me.Ctotal.Name = "Ctotal"
        Me.Ctotal.ReadOnly = True
        '
        'CDay
        '
        Me.CDay.DataPropertyName = "CDay"
        Me.CDay.HeaderText = "發票日期"
        Me.CDay.Name = "CDay"
        Me.CDay.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CDay.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Cname
        '
        Me.Cname.DataPropertyName = "Cname"
        Me.Cname.HeaderText = "顧客"
        Me.Cname.Name = "Cname"
        Me.Cname.ReadOnly = True
        '
        'CPhone
        '
        Me.CPhone.DataPropertyName = "CPhone"
        Me.CPhone.HeaderText = "手機"
        Me.CPhone.Name = "CPhone"
        Me.CPhone.ReadOnly = True
        '
        'C44
        '
        Me.C44.DataPropertyName = "C44"
        Me.C44.HeaderText = "發票抬頭"
        Me.C44.Name = "C44"
        '
        'C43
        '
        Me.C43.DataPropertyName = "C43"
        Me.C43.HeaderText = "統一編號"
        Me.C43.Name = "C43"
        '
        'C09
        '
        Me.C09.DataPropertyName = "C09"
        Me.C09.HeaderText = "發票備註"
        Me.C09.Name = "C09"
        '
        'C19
        '
        Me.C19.DataPropertyName = "C19"
        Me.C19.HeaderText = "發票號碼"
        Me.C19.Name = "C19"
        '
        'Istate
        '
        Me.Istate.DataPropertyName = "Istate"
        Me.Istate.HeaderText = "發票狀態"
        Me.Istate.Name = "Istate"
        Me.Istate.ReadOnly = True
        '
        'CK2
        '
        Me.CK2.DataPropertyName = "CK2"
        Me.CK2.FalseValue = "0"
        Me.CK2.HeaderText = "印明細"
        Me.CK2.IndeterminateValue = "0"
        Me.CK2.Name = "CK2"
        Me.CK2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CK2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.CK2.TrueValue = "1"
        Me.CK2.Visible = False
        '
        'CK3
        '
        Me.CK3.DataPropertyName = "CK3"
        Me.CK3.FalseValue = "0"
        Me.CK3.HeaderText = "eMail寄送給客戶"
        Me.CK3.IndeterminateValue = "0"
        Me.CK3.Name = "CK3"
        Me.CK3.TrueValue = "1"
        '
        'Email
        '
        Me.Email.DataPropertyName = "Email"
        Me.Email.HeaderText = "顧客Email"
        Me.Email.Name = "Email"
        Me.Email.Width = 300
        '
        'Eflag
        '
        Me.Eflag.DataPropertyName = "Eflag"
        Me.Eflag.HeaderText = "顧客備註"
        Me.Eflag.Name = "Eflag"
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "顧客編號"
        Me.C04.Name = "C04"
        '
        'CprnType
        '
        Me.CprnType.DataPropertyName = "CprnType"
        Me.CprnType.HeaderText = "開立方式"
        Me.CprnType.Name = "CprnType"
        Me.CprnType.ReadOnly = True
        '
        'CgetMail
        '
        Me.CgetMail.DataPropertyName = "CgetMail"
        Me.CgetMail.HeaderText = "說明"
        Me.CgetMail.Name = "CgetMail"
        Me.CgetMail.ReadOnly = True
        '
        'WHID
        '
        Me.WHID.DataPropertyName = "WHID"
        Me.WHID.HeaderText = "WHID"
        Me.WHID.Name = "WHID"
        '
        'INOrderBy
        '
        Me.INOrderBy.DataPropertyName = "INOrderBy"
        Me.INOrderBy.HeaderText = "INOrderBy"
        Me.INOrderBy.Name = "INOrderBy"
        Me.INOrderBy.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(5, GWHID)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 24)
        Me.Label8.TabIndex = 210
        Me.Label8.Text = "日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L
        '
        Me.TxtC01L.Location = New System.Drawing.Point(64, GWHID)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(81, GWHID)
        Me.TxtC01L.TabIndex = 211
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(146, GWHID)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(GK2, 24)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Button3.Location = New System.Drawing.Point(707, 57)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(139, 31)
        Me.Button3.TabIndex = 300
        Me.Button3.Text = "查詢"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(64, 58)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(177, GWHID)
        Me.txtKW.TabIndex = 215
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(248, 57)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(237, 24)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "(姓名、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.Cancel.Location = New System.Drawing.Point(1126, 52)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(51, 46)
        Me.Cancel.TabIndex = 380
        Me.Cancel.Text = "關閉"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TxtC19)
        Me.GroupBox1.Controls.Add(Me.LabC19)
        Me.GroupBox1.Controls.Add(Me.ComboBoxSN)
        Me.GroupBox1.Controls.Add(Me.lkSort)
        Me.GroupBox1.Controls.Add(Me.TxtC01L)
        Me.GroupBox1.Controls.Add(Me.txtKW)
        Me.GroupBox1.Controls.Add(Me.ComboC43)
        Me.GroupBox1.Controls.Add(Me.LabC43)
        Me.GroupBox1.Controls.Add(Me.ComboC101)
        Me.GroupBox1.Controls.Add(Me.ComboC10)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TxtC01R)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(5, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(852, 92)
        Me.GroupBox1.TabIndex = 290
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "請先將銷售單找出"
        '
        'TxtC19
        '
        Me.TxtC19.Location = New System.Drawing.Point(550, GCgetMail)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(81, GWHID)
        Me.TxtC19.TabIndex = 558
        Me.TxtC19.Visible = False
        '
        'LabC19
        '
        Me.LabC19.BackColor = System.Drawing.Color.Transparent
        Me.LabC19.ForeColor = System.Drawing.Color.Black
        Me.LabC19.Location = New System.Drawing.Point(486, GCgetMail)
        Me.LabC19.Name = "LabC19"
        Me.LabC19.Size = New System.Drawing.Size(61, 24)
        Me.LabC19.TabIndex = 557
        Me.LabC19.Text = "發票碼"
        Me.LabC19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC19.Visible = False
        '
        'ComboBoxSN
        '
        Me.ComboBoxSN.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxSN.FormattingEnabled = True
        Me.ComboBoxSN.Location = New System.Drawing.Point(553, 56)
        Me.ComboBoxSN.Name = "ComboBoxSN"
        Me.ComboBoxSN.Size = New System.Drawing.Size(132, 24)
        Me.ComboBoxSN.TabIndex = 556
        Me.ComboBoxSN.TabStop = False
        '
        'lkSort
        '
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(481, 58)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(66, 25)
        Me.lkSort.TabIndex = 555
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(707, GCprnType)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(139, 24)
        Me.ComboC43.TabIndex = 435
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(637, GCprnType)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(69, 24)
        Me.LabC43.TabIndex = 436
        Me.LabC43.Text = "據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC101
        '
        Me.ComboC101.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC101.FormattingEnabled = True
        Me.ComboC101.Location = New System.Drawing.Point(394, GCgetMail)
        Me.ComboC101.Name = "ComboC101"
        Me.ComboC101.Size = New System.Drawing.Size(92, 24)
        Me.ComboC101.TabIndex = 366
        '
        'ComboC10
        '
        Me.ComboC10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC10.FormattingEnabled = True
        Me.ComboC10.Location = New System.Drawing.Point(294, GCgetMail)
        Me.ComboC10.Name = "ComboC10"
        Me.ComboC10.Size = New System.Drawing.Size(92, 24)
        Me.ComboC10.TabIndex = 365
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(243, GCprnType)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 24)
        Me.Label6.TabIndex = 364
        Me.Label6.Text = "狀態"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R
        '
        Me.TxtC01R.Location = New System.Drawing.Point(160, GWHID)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(81, GWHID)
        Me.TxtC01R.TabIndex = 212
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(5, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 24)
        Me.Label2.TabIndex = 214
        Me.Label2.Text = "關鍵字"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(443, 245)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 24)
        Me.Label4.TabIndex = 293
        Me.Label4.Text = "狀態"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(381, 330)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 340
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(866, 59)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(96, GWHID)
        Me.CheckBox2.TabIndex = 342
        Me.CheckBox2.Text = "整批勾選"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'btnPrn
        '
        Me.btnPrn.BackColor = System.Drawing.Color.Transparent
        Me.btnPrn.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPrn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrn.FlatAppearance.BorderSize = 0
        Me.btnPrn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrn.ForeColor = System.Drawing.Color.Black
        Me.btnPrn.Location = New System.Drawing.Point(955, 52)
        Me.btnPrn.Name = "btnPrn"
        Me.btnPrn.Size = New System.Drawing.Size(56, 46)
        Me.btnPrn.TabIndex = 343
        Me.btnPrn.Text = "整批開立"
        Me.btnPrn.UseVisualStyleBackColor = False
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(446, 286)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(184, 34)
        Me.AA03.TabIndex = 427
        Me.AA03.Text = "讀取中.........."
        Me.AA03.Visible = False
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(414, 245)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(GEmail, GEFlag)
        Me.TL1.TabIndex = 428
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(4, 401)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(517, 329)
        Me.DataGridView2.TabIndex = 429
        '
        'txtC12
        '
        Me.txtC12.Location = New System.Drawing.Point(81, 3)
        Me.txtC12.Name = "txtC12"
        Me.txtC12.Size = New System.Drawing.Size(90, GWHID)
        Me.txtC12.TabIndex = 431
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'LabDayTime
        '
        Me.LabDayTime.BackColor = System.Drawing.Color.Transparent
        Me.LabDayTime.ForeColor = System.Drawing.Color.Black
        Me.LabDayTime.Location = New System.Drawing.Point(-8, 2)
        Me.LabDayTime.Name = "LabDayTime"
        Me.LabDayTime.Size = New System.Drawing.Size(83, 24)
        Me.LabDayTime.TabIndex = 432
        Me.LabDayTime.Text = "開立時間"
        Me.LabDayTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Navy
        Me.lblCount.Location = New System.Drawing.Point(863, 81)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(96, 24)
        Me.lblCount.TabIndex = 435
        Me.lblCount.Text = "共0筆"
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(78, 30)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L.TabIndex = 436
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "修改"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(-8, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 24)
        Me.Label7.TabIndex = 437
        Me.Label7.Text = "發票明細"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.txtC12)
        Me.Panel1.Controls.Add(Me.LabDayTime)
        Me.Panel1.Controls.Add(Me.TxtC04L)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(863, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(303, 56)
        Me.Panel1.TabIndex = 438
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(115, 30)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel1.TabIndex = 438
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "回復"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LinkLabel2
        '
        Me.LinkLabel2.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel2.Location = New System.Drawing.Point(884, 57)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(75, 25)
        Me.LinkLabel2.TabIndex = 556
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "整批勾選"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.LinkLabel3)
        Me.panOut1.Controls.Add(Me.ButtonCLS)
        Me.panOut1.Controls.Add(Me.CheckBox3)
        Me.panOut1.Controls.Add(Me.CheckBox1)
        Me.panOut1.Location = New System.Drawing.Point(866, 78)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(152, 94)
        Me.panOut1.TabIndex = 616
        Me.panOut1.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel3.Location = New System.Drawing.Point(GCprnType, 64)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(110, 25)
        Me.LinkLabel3.TabIndex = 560
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "編輯Email格式"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ButtonCLS
        '
        Me.ButtonCLS.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCLS.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonCLS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCLS.FlatAppearance.BorderSize = 0
        Me.ButtonCLS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCLS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCLS.ForeColor = System.Drawing.Color.Black
        Me.ButtonCLS.Location = New System.Drawing.Point(117, -1)
        Me.ButtonCLS.Name = "ButtonCLS"
        Me.ButtonCLS.Size = New System.Drawing.Size(30, 30)
        Me.ButtonCLS.TabIndex = 559
        Me.ButtonCLS.Text = "X"
        Me.ButtonCLS.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.CheckBox3.Location = New System.Drawing.Point(5, 41)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(140, GCprnType)
        Me.CheckBox3.TabIndex = 558
        Me.CheckBox3.Text = "eMail寄送給客戶"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(4, GK2)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(113, GCprnType)
        Me.CheckBox1.TabIndex = 557
        Me.CheckBox1.Text = "印明鈿"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'btnPrnVIP
        '
        Me.btnPrnVIP.BackColor = System.Drawing.Color.Transparent
        Me.btnPrnVIP.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPrnVIP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrnVIP.FlatAppearance.BorderSize = 0
        Me.btnPrnVIP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrnVIP.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrnVIP.ForeColor = System.Drawing.Color.Black
        Me.btnPrnVIP.Location = New System.Drawing.Point(1012, 52)
        Me.btnPrnVIP.Name = "btnPrnVIP"
        Me.btnPrnVIP.Size = New System.Drawing.Size(56, 46)
        Me.btnPrnVIP.TabIndex = 617
        Me.btnPrnVIP.Text = "會員載具"
        Me.btnPrnVIP.UseVisualStyleBackColor = False
        '
        'btnPrnIp
        '
        Me.btnPrnIp.BackColor = System.Drawing.Color.Transparent
        Me.btnPrnIp.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPrnIp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPrnIp.FlatAppearance.BorderSize = 0
        Me.btnPrnIp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPrnIp.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrnIp.ForeColor = System.Drawing.Color.Black
        Me.btnPrnIp.Location = New System.Drawing.Point(1069, 52)
        Me.btnPrnIp.Name = "btnPrnIp"
        Me.btnPrnIp.Size = New System.Drawing.Size(56, 46)
        Me.btnPrnIp.TabIndex = 618
        Me.btnPrnIp.Text = "手機載具"
        Me.btnPrnIp.UseVisualStyleBackColor = False
        '
        'frmDSInvoiceBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1189, 736)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.btnPrnIp)
        Me.Controls.Add(Me.btnPrnVIP)
        Me.Controls.Add(Me.btnPrn)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDSInvoiceBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "發票整批作業"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.panOut1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
