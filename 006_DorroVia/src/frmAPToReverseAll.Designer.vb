Partial Class frmAPToReverseAll
    Inherits System.Windows.Forms.Form

<System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.進貨退回 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.退貨日期 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.可折抵金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.廠商 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.單據 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.panPay = New System.Windows.Forms.Panel()
        Me.LabelCOUNT1 = New System.Windows.Forms.Label()
        Me.btnPM = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtM = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ckBC = New System.Windows.Forms.CheckBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.lblSumM = New System.Windows.Forms.Label()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboC18 = New System.Windows.Forms.ComboBox()
        Me.LabC18 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.SV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblSumMB = New System.Windows.Forms.Label()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.TxtC01R2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC01L2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtKW2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DGV4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01X = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.DGV5 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.defAmt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.LabDeposit = New System.Windows.Forms.Label()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.LabC09 = New System.Windows.Forms.Label()
        Me.TxtC01R3 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtC01L3 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtKW3 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.DGV6 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtC01R4 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtC01L4 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtKW4 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TxtG6C08 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtG6C03 = New System.Windows.Forms.TextBox()
        Me.TxtG6C04 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtG6A02 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabC15 = New System.Windows.Forms.LinkLabel()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.LabC15 = New System.Windows.Forms.Label()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.LabC05 = New System.Windows.Forms.LinkLabel()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.LabC11 = New System.Windows.Forms.Label()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.LabC04 = New System.Windows.Forms.Label()
        Me.LabelCUSMSG = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.panPay.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DGV5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.DGV6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(373, 23)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(253, 22)
        Me.txtKW.TabIndex = 215
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn1, Me.進貨退回, Me.退貨日期, Me.可折抵金額, Me.廠商, Me.單據})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView3.Location = New System.Drawing.Point(-5, 4)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView3.Size = New System.Drawing.Size(249, 195)
        Me.DataGridView3.TabIndex = 57
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.DataPropertyName = "G3D"
        Me.DataGridViewButtonColumn1.HeaderText = "G3D"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        '進貨退回
        '
        Me.進貨退回.DataPropertyName = "A01"
        Me.進貨退回.HeaderText = "G3A01"
        Me.進貨退回.Name = "進貨退回"
        Me.進貨退回.ReadOnly = True
        '
        '退貨日期
        '
        Me.退貨日期.DataPropertyName = "C01"
        Me.退貨日期.HeaderText = "G3C01"
        Me.退貨日期.Name = "退貨日期"
        Me.退貨日期.ReadOnly = True
        '
        '可折抵金額
        '
        Me.可折抵金額.DataPropertyName = "C11"
        Me.可折抵金額.HeaderText = "G3C11"
        Me.可折抵金額.Name = "可折抵金額"
        Me.可折抵金額.ReadOnly = True
        '
        '廠商
        '
        Me.廠商.DataPropertyName = "C02N"
        Me.廠商.HeaderText = "G3C02N"
        Me.廠商.Name = "廠商"
        Me.廠商.ReadOnly = True
        '
        '單據
        '
        Me.單據.DataPropertyName = "G3L"
        Me.單據.HeaderText = "G3L"
        Me.單據.Name = "單據"
        Me.單據.ReadOnly = True
        Me.單據.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.單據.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.單據.Text = "查看"
        Me.單據.UseColumnTextForButtonValue = True
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(3, 1)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1000, 366)
        Me.TabControl2.TabIndex = 301
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.panPay)
        Me.TabPage3.Controls.Add(Me.LinkLabel2)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.DGV1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(992, 337)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "進貨單(付款給廠商)"
        '
        'panPay
        '
        Me.panPay.BackgroundImage = My.Resources.Resources.bg1
        Me.panPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panPay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPay.Controls.Add(Me.LabelCOUNT1)
        Me.panPay.Controls.Add(Me.btnPM)
        Me.panPay.Controls.Add(Me.Label16)
        Me.panPay.Controls.Add(Me.txtM)
        Me.panPay.Controls.Add(Me.btnBC)
        Me.panPay.Location = New System.Drawing.Point(660, 123)
        Me.panPay.Name = "panPay"
        Me.panPay.Size = New System.Drawing.Size(305, 165)
        Me.panPay.TabIndex = 433
        Me.panPay.Visible = False
        '
        'LabelCOUNT1
        '
        Me.LabelCOUNT1.BackColor = System.Drawing.Color.Transparent
        Me.LabelCOUNT1.ForeColor = System.Drawing.Color.Black
        Me.LabelCOUNT1.Location = New System.Drawing.Point(28, 97)
        Me.LabelCOUNT1.Name = "LabelCOUNT1"
        Me.LabelCOUNT1.Size = New System.Drawing.Size(106, 24)
        Me.LabelCOUNT1.TabIndex = 359
        Me.LabelCOUNT1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPM
        '
        Me.btnPM.BackColor = System.Drawing.Color.Transparent
        Me.btnPM.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPM.FlatAppearance.BorderSize = 0
        Me.btnPM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPM.ForeColor = System.Drawing.Color.Black
        Me.btnPM.Location = New System.Drawing.Point(140, 85)
        Me.btnPM.Name = "btnPM"
        Me.btnPM.Size = New System.Drawing.Size(114, 41)
        Me.btnPM.TabIndex = 357
        Me.btnPM.Text = "確定"
        Me.btnPM.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(28, 45)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 24)
        Me.Label16.TabIndex = 355
        Me.Label16.Text = "本次共付款"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtM
        '
        Me.txtM.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtM.Location = New System.Drawing.Point(140, 41)
        Me.txtM.Name = "txtM"
        Me.txtM.Size = New System.Drawing.Size(114, 29)
        Me.txtM.TabIndex = 356
        '
        'btnBC
        '
        Me.btnBC.BackColor = System.Drawing.Color.Transparent
        Me.btnBC.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnBC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBC.FlatAppearance.BorderSize = 0
        Me.btnBC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBC.ForeColor = System.Drawing.Color.Black
        Me.btnBC.Location = New System.Drawing.Point(269, 0)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(31, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(68, 126)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel2.TabIndex = 299
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "取消"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(26, 126)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel1.TabIndex = 298
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "全選"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ckBC)
        Me.GroupBox1.Controls.Add(Me.lkSort)
        Me.GroupBox1.Controls.Add(Me.ComboSort)
        Me.GroupBox1.Controls.Add(Me.btnPay)
        Me.GroupBox1.Controls.Add(Me.lblSumM)
        Me.GroupBox1.Controls.Add(Me.TxtC01R)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtC01L)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtKW)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboC18)
        Me.GroupBox1.Controls.Add(Me.LabC18)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(980, 107)
        Me.GroupBox1.TabIndex = 291
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "請先將要 付款 的「進貨單據」找出"
        '
        'ckBC
        '
        Me.ckBC.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckBC.ForeColor = System.Drawing.Color.Black
        Me.ckBC.Location = New System.Drawing.Point(631, 51)
        Me.ckBC.Name = "ckBC"
        Me.ckBC.Size = New System.Drawing.Size(143, 23)
        Me.ckBC.TabIndex = 656
        Me.ckBC.Text = "紀錄條件,日期+排序"
        Me.ckBC.UseVisualStyleBackColor = True
        '
        'lkSort
        '
        Me.lkSort.BackColor = System.Drawing.Color.Transparent
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(375, 50)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(99, 24)
        Me.lkSort.TabIndex = 655
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序方式A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(480, 50)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(146, 24)
        Me.ComboSort.TabIndex = 654
        '
        'btnPay
        '
        Me.btnPay.BackColor = System.Drawing.Color.Transparent
        Me.btnPay.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPay.FlatAppearance.BorderSize = 0
        Me.btnPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPay.ForeColor = System.Drawing.Color.Black
        Me.btnPay.Location = New System.Drawing.Point(774, 73)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(187, 33)
        Me.btnPay.TabIndex = 308
        Me.btnPay.Text = "更改付款金額"
        Me.btnPay.UseVisualStyleBackColor = False
        Me.btnPay.Visible = False
        '
        'lblSumM
        '
        Me.lblSumM.BackColor = System.Drawing.Color.Transparent
        Me.lblSumM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumM.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumM.Location = New System.Drawing.Point(367, 80)
        Me.lblSumM.Name = "lblSumM"
        Me.lblSumM.Size = New System.Drawing.Size(411, 24)
        Me.lblSumM.TabIndex = 307
        Me.lblSumM.Text = "應付：9999　已付：9999　未付：9999"
        Me.lblSumM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC01R
        '
        Me.TxtC01R.Location = New System.Drawing.Point(206, 23)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01R.TabIndex = 212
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
        Me.Button3.Location = New System.Drawing.Point(839, 13)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 37)
        Me.Button3.TabIndex = 300
        Me.Button3.Text = "查詢"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(6, 25)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(83, 19)
        Me.Label8.TabIndex = 210
        Me.Label8.Text = "進貨日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L
        '
        Me.TxtC01L.Location = New System.Drawing.Point(97, 23)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01L.TabIndex = 211
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(183, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(292, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(74, 19)
        Me.Label2.TabIndex = 214
        Me.Label2.Text = "關鍵字<┘"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(632, 25)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(213, 19)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "(廠商、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC18
        '
        Me.ComboC18.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC18.FormattingEnabled = True
        Me.ComboC18.Location = New System.Drawing.Point(97, 50)
        Me.ComboC18.Name = "ComboC18"
        Me.ComboC18.Size = New System.Drawing.Size(187, 24)
        Me.ComboC18.TabIndex = 306
        '
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(6, 53)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(83, 19)
        Me.LabC18.TabIndex = 305
        Me.LabC18.Text = "據點"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeColumns = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SV, Me.A01})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV1.Location = New System.Drawing.Point(0, 123)
        Me.DGV1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV1.MultiSelect = False
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowTemplate.Height = 24
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV1.Size = New System.Drawing.Size(986, 210)
        Me.DGV1.TabIndex = 297
        '
        'SV
        '
        Me.SV.DataPropertyName = "SV"
        Me.SV.HeaderText = "SV"
        Me.SV.Name = "SV"
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "進貨單"
        Me.A01.Name = "A01"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Gray
        Me.TabPage4.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage4.Controls.Add(Me.LinkLabel3)
        Me.TabPage4.Controls.Add(Me.LinkLabel4)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.DGV4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(992, 337)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "銷售退回(退款給顧客)"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(74, 108)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel3.TabIndex = 301
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "取消"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel4.Location = New System.Drawing.Point(26, 108)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel4.TabIndex = 300
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "全選"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblSumMB)
        Me.GroupBox3.Controls.Add(Me.ComboC43)
        Me.GroupBox3.Controls.Add(Me.LabC43)
        Me.GroupBox3.Controls.Add(Me.TxtC01R2)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TxtC01L2)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtKW2)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(980, 88)
        Me.GroupBox3.TabIndex = 298
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "請先將要 付款 的「銷售退回」找出"
        '
        'lblSumMB
        '
        Me.lblSumMB.BackColor = System.Drawing.Color.Transparent
        Me.lblSumMB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumMB.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumMB.Location = New System.Drawing.Point(370, 52)
        Me.lblSumMB.Name = "lblSumMB"
        Me.lblSumMB.Size = New System.Drawing.Size(177, 24)
        Me.lblSumMB.TabIndex = 308
        Me.lblSumMB.Text = "應退：9999　"
        Me.lblSumMB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(97, 53)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(187, 24)
        Me.ComboC43.TabIndex = 304
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(6, 56)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(83, 19)
        Me.LabC43.TabIndex = 303
        Me.LabC43.Text = "據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R2
        '
        Me.TxtC01R2.Location = New System.Drawing.Point(206, 23)
        Me.TxtC01R2.Name = "TxtC01R2"
        Me.TxtC01R2.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01R2.TabIndex = 212
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(851, 18)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 60)
        Me.Button2.TabIndex = 300
        Me.Button2.Text = "查詢"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(6, 25)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 19)
        Me.Label11.TabIndex = 210
        Me.Label11.Text = "退貨日期"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L2
        '
        Me.TxtC01L2.Location = New System.Drawing.Point(97, 23)
        Me.TxtC01L2.Name = "TxtC01L2"
        Me.TxtC01L2.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01L2.TabIndex = 211
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(183, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 24)
        Me.Label12.TabIndex = 213
        Me.Label12.Text = "~"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW2
        '
        Me.txtKW2.Location = New System.Drawing.Point(373, 23)
        Me.txtKW2.Name = "txtKW2"
        Me.txtKW2.Size = New System.Drawing.Size(253, 22)
        Me.txtKW2.TabIndex = 215
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(291, 25)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(74, 19)
        Me.Label13.TabIndex = 214
        Me.Label13.Text = "關鍵字<┘"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(635, 25)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(206, 19)
        Me.Label14.TabIndex = 215
        Me.Label14.Text = "(姓名、電話、單號、備註)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV4
        '
        Me.DGV4.AllowUserToAddRows = False
        Me.DGV4.AllowUserToDeleteRows = False
        Me.DGV4.AllowUserToResizeColumns = False
        Me.DGV4.AllowUserToResizeRows = False
        Me.DGV4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.A01X})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV4.DefaultCellStyle = DataGridViewCellStyle3
        Me.DGV4.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV4.Location = New System.Drawing.Point(0, 105)
        Me.DGV4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV4.MultiSelect = False
        Me.DGV4.Name = "DGV4"
        Me.DGV4.RowTemplate.Height = 24
        Me.DGV4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV4.Size = New System.Drawing.Size(986, 228)
        Me.DGV4.TabIndex = 299
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "SV"
        Me.DataGridViewTextBoxColumn1.HeaderText = "SV"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'A01X
        '
        Me.A01X.DataPropertyName = "A01"
        Me.A01X.HeaderText = "銷售退回"
        Me.A01X.Name = "A01X"
        '
        'TabPage5
        '
        Me.TabPage5.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage5.Controls.Add(Me.LinkLabel5)
        Me.TabPage5.Controls.Add(Me.LinkLabel6)
        Me.TabPage5.Controls.Add(Me.DGV5)
        Me.TabPage5.Controls.Add(Me.GroupBox4)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(992, 337)
        Me.TabPage5.TabIndex = 3
        Me.TabPage5.Text = "採購單(預付訂金)"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(77, 107)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel5.TabIndex = 304
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "取消"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel6
        '
        Me.LinkLabel6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel6.Location = New System.Drawing.Point(29, 107)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel6.TabIndex = 303
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "全選"
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV5
        '
        Me.DGV5.AllowUserToAddRows = False
        Me.DGV5.AllowUserToDeleteRows = False
        Me.DGV5.AllowUserToResizeColumns = False
        Me.DGV5.AllowUserToResizeRows = False
        Me.DGV5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewButtonColumn2, Me.C01, Me.defAmt, Me.Amt, Me.C02N, Me.C02})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DGV5.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV5.Location = New System.Drawing.Point(0, 105)
        Me.DGV5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV5.MultiSelect = False
        Me.DGV5.Name = "DGV5"
        Me.DGV5.RowTemplate.Height = 24
        Me.DGV5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV5.Size = New System.Drawing.Size(986, 228)
        Me.DGV5.TabIndex = 302
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "SV"
        Me.DataGridViewTextBoxColumn2.HeaderText = "SV"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.DataPropertyName = "A01"
        Me.DataGridViewButtonColumn2.HeaderText = "採購單"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        '
        'defAmt
        '
        Me.defAmt.DataPropertyName = "defAmt"
        Me.defAmt.HeaderText = "defAmt"
        Me.defAmt.Name = "defAmt"
        '
        'Amt
        '
        Me.Amt.DataPropertyName = "Amt"
        Me.Amt.HeaderText = "Amt"
        Me.Amt.Name = "Amt"
        '
        'C02N
        '
        Me.C02N.DataPropertyName = "C02N"
        Me.C02N.HeaderText = "C02N"
        Me.C02N.Name = "C02N"
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.Controls.Add(Me.LabDeposit)
        Me.GroupBox4.Controls.Add(Me.ComboC09)
        Me.GroupBox4.Controls.Add(Me.LabC09)
        Me.GroupBox4.Controls.Add(Me.TxtC01R3)
        Me.GroupBox4.Controls.Add(Me.Button4)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.TxtC01L3)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.txtKW3)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(980, 88)
        Me.GroupBox4.TabIndex = 299
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "請先將要 付款 的「採購單預付訂金」找出"
        '
        'LabDeposit
        '
        Me.LabDeposit.BackColor = System.Drawing.Color.Transparent
        Me.LabDeposit.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDeposit.ForeColor = System.Drawing.Color.Maroon
        Me.LabDeposit.Location = New System.Drawing.Point(370, 52)
        Me.LabDeposit.Name = "LabDeposit"
        Me.LabDeposit.Size = New System.Drawing.Size(177, 24)
        Me.LabDeposit.TabIndex = 308
        Me.LabDeposit.Text = "採購訂金：9999　"
        Me.LabDeposit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC09
        '
        Me.ComboC09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC09.FormattingEnabled = True
        Me.ComboC09.Location = New System.Drawing.Point(97, 53)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC09.Size = New System.Drawing.Size(187, 24)
        Me.ComboC09.TabIndex = 304
        '
        'LabC09
        '
        Me.LabC09.BackColor = System.Drawing.Color.Transparent
        Me.LabC09.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC09.ForeColor = System.Drawing.Color.Black
        Me.LabC09.Location = New System.Drawing.Point(6, 56)
        Me.LabC09.Name = "LabC09"
        Me.LabC09.Size = New System.Drawing.Size(83, 19)
        Me.LabC09.TabIndex = 303
        Me.LabC09.Text = "據點"
        Me.LabC09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R3
        '
        Me.TxtC01R3.Location = New System.Drawing.Point(206, 23)
        Me.TxtC01R3.Name = "TxtC01R3"
        Me.TxtC01R3.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01R3.TabIndex = 212
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(851, 18)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(120, 60)
        Me.Button4.TabIndex = 300
        Me.Button4.Text = "查詢"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(6, 25)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(83, 19)
        Me.Label18.TabIndex = 210
        Me.Label18.Text = "採購日期"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L3
        '
        Me.TxtC01L3.Location = New System.Drawing.Point(97, 23)
        Me.TxtC01L3.Name = "TxtC01L3"
        Me.TxtC01L3.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01L3.TabIndex = 211
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(183, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(15, 24)
        Me.Label19.TabIndex = 213
        Me.Label19.Text = "~"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW3
        '
        Me.txtKW3.Location = New System.Drawing.Point(373, 23)
        Me.txtKW3.Name = "txtKW3"
        Me.txtKW3.Size = New System.Drawing.Size(253, 22)
        Me.txtKW3.TabIndex = 215
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(291, 25)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(74, 19)
        Me.Label20.TabIndex = 214
        Me.Label20.Text = "關鍵字<┘"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(635, 25)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(206, 19)
        Me.Label21.TabIndex = 215
        Me.Label21.Text = "(廠商、電話、單號、備註)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage7
        '
        Me.TabPage7.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage7.Controls.Add(Me.LinkLabel7)
        Me.TabPage7.Controls.Add(Me.LinkLabel8)
        Me.TabPage7.Controls.Add(Me.DGV6)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(992, 337)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "其他支出"
        Me.TabPage7.UseVisualStyleBackColor = True
        '
        'LinkLabel7
        '
        Me.LinkLabel7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel7.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel7.Location = New System.Drawing.Point(76, 107)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel7.TabIndex = 306
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "取消"
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel8
        '
        Me.LinkLabel8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel8.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel8.Location = New System.Drawing.Point(26, 107)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(40, 22)
        Me.LinkLabel8.TabIndex = 305
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "全選"
        Me.LinkLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV6
        '
        Me.DGV6.AllowUserToAddRows = False
        Me.DGV6.AllowUserToDeleteRows = False
        Me.DGV6.AllowUserToResizeColumns = False
        Me.DGV6.AllowUserToResizeRows = False
        Me.DGV6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewButtonColumn4, Me.DataGridViewTextBoxColumn4, Me.Column1, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV6.DefaultCellStyle = DataGridViewCellStyle5
        Me.DGV6.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV6.Location = New System.Drawing.Point(3, 104)
        Me.DGV6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV6.MultiSelect = False
        Me.DGV6.Name = "DGV6"
        Me.DGV6.RowTemplate.Height = 24
        Me.DGV6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV6.Size = New System.Drawing.Size(986, 228)
        Me.DGV6.TabIndex = 304
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "SV"
        Me.DataGridViewTextBoxColumn3.HeaderText = "SV"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.DataPropertyName = "A01"
        Me.DataGridViewButtonColumn4.HeaderText = "其他支出"
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "C01"
        Me.DataGridViewTextBoxColumn4.HeaderText = "C01"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "defAmt"
        Me.Column1.HeaderText = "defAmt"
        Me.Column1.Name = "Column1"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "Amt"
        Me.DataGridViewTextBoxColumn5.HeaderText = "Amt"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "C02N"
        Me.DataGridViewTextBoxColumn6.HeaderText = "C02N"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "C02"
        Me.DataGridViewTextBoxColumn7.HeaderText = "C02"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Label24)
        Me.GroupBox5.Controls.Add(Me.ComboC04)
        Me.GroupBox5.Controls.Add(Me.Label25)
        Me.GroupBox5.Controls.Add(Me.TxtC01R4)
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Controls.Add(Me.Label26)
        Me.GroupBox5.Controls.Add(Me.TxtC01L4)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.txtKW4)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(9, 8)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(980, 88)
        Me.GroupBox5.TabIndex = 303
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "請先將要 付款 的「其他支出」找出"
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.ForeColor = System.Drawing.Color.Maroon
        Me.Label24.Location = New System.Drawing.Point(370, 52)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(177, 24)
        Me.Label24.TabIndex = 308
        Me.Label24.Text = "支出：9999　"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(97, 53)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(187, 24)
        Me.ComboC04.TabIndex = 304
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 56)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(83, 19)
        Me.Label25.TabIndex = 303
        Me.Label25.Text = "據點"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R4
        '
        Me.TxtC01R4.Location = New System.Drawing.Point(206, 23)
        Me.TxtC01R4.Name = "TxtC01R4"
        Me.TxtC01R4.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01R4.TabIndex = 212
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(851, 18)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(120, 60)
        Me.Button6.TabIndex = 300
        Me.Button6.Text = "查詢"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(6, 25)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(83, 19)
        Me.Label26.TabIndex = 210
        Me.Label26.Text = "支出日期"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L4
        '
        Me.TxtC01L4.Location = New System.Drawing.Point(97, 23)
        Me.TxtC01L4.Name = "TxtC01L4"
        Me.TxtC01L4.Size = New System.Drawing.Size(78, 22)
        Me.TxtC01L4.TabIndex = 211
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(183, 22)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(15, 24)
        Me.Label27.TabIndex = 213
        Me.Label27.Text = "~"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW4
        '
        Me.txtKW4.Location = New System.Drawing.Point(373, 23)
        Me.txtKW4.Name = "txtKW4"
        Me.txtKW4.Size = New System.Drawing.Size(253, 22)
        Me.txtKW4.TabIndex = 215
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(291, 25)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(74, 19)
        Me.Label28.TabIndex = 214
        Me.Label28.Text = "關鍵字<┘"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(635, 25)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(206, 19)
        Me.Label29.TabIndex = 215
        Me.Label29.Text = "(廠商、電話、單號、備註)"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Transparent
        Me.TabPage2.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage2.Controls.Add(Me.DataGridView3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1002, 205)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "進貨退回折抵"
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        Me.G2D.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G2D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Location = New System.Drawing.Point(1, 499)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1010, 234)
        Me.TabControl1.TabIndex = 303
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1002, 205)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "付款未足，認列收入"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(5, 5)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 196)
        Me.DataGridView2.TabIndex = 56
        '
        'TabPage6
        '
        Me.TabPage6.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.TabPage6.Controls.Add(Me.TxtG6C08)
        Me.TabPage6.Controls.Add(Me.Label15)
        Me.TabPage6.Controls.Add(Me.TxtG6C03)
        Me.TabPage6.Controls.Add(Me.TxtG6C04)
        Me.TabPage6.Controls.Add(Me.Label22)
        Me.TabPage6.Controls.Add(Me.TxtG6A02)
        Me.TabPage6.Controls.Add(Me.Label23)
        Me.TabPage6.Controls.Add(Me.Button5)
        Me.TabPage6.Controls.Add(Me.DataGridView6)
        Me.TabPage6.Controls.Add(Me.Label17)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1002, 205)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "以支票付款"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'TxtG6C08
        '
        Me.TxtG6C08.ForeColor = System.Drawing.Color.Black
        Me.TxtG6C08.Location = New System.Drawing.Point(93, 6)
        Me.TxtG6C08.Name = "TxtG6C08"
        Me.TxtG6C08.Size = New System.Drawing.Size(119, 22)
        Me.TxtG6C08.TabIndex = 425
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(14, 6)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(76, 24)
        Me.Label15.TabIndex = 424
        Me.Label15.Text = "支票金額"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtG6C03
        '
        Me.TxtG6C03.ForeColor = System.Drawing.Color.Black
        Me.TxtG6C03.Location = New System.Drawing.Point(760, 106)
        Me.TxtG6C03.Name = "TxtG6C03"
        Me.TxtG6C03.Size = New System.Drawing.Size(119, 22)
        Me.TxtG6C03.TabIndex = 423
        Me.TxtG6C03.Visible = False
        '
        'TxtG6C04
        '
        Me.TxtG6C04.ForeColor = System.Drawing.Color.Black
        Me.TxtG6C04.Location = New System.Drawing.Point(345, 7)
        Me.TxtG6C04.Name = "TxtG6C04"
        Me.TxtG6C04.Size = New System.Drawing.Size(119, 22)
        Me.TxtG6C04.TabIndex = 421
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(222, 7)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 24)
        Me.Label22.TabIndex = 420
        Me.Label22.Text = "支票兌現日"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtG6A02
        '
        Me.TxtG6A02.ForeColor = System.Drawing.Color.Black
        Me.TxtG6A02.Location = New System.Drawing.Point(93, 32)
        Me.TxtG6A02.Name = "TxtG6A02"
        Me.TxtG6A02.Size = New System.Drawing.Size(119, 22)
        Me.TxtG6A02.TabIndex = 419
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(7, 31)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(84, 24)
        Me.Label23.TabIndex = 418
        Me.Label23.Text = "支票號碼"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(470, 14)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(97, 40)
        Me.Button5.TabIndex = 417
        Me.Button5.Text = "新增支票"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        Me.DataGridView6.AllowUserToResizeRows = False
        Me.DataGridView6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn3})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView6.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView6.Location = New System.Drawing.Point(2, 58)
        Me.DataGridView6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView6.MultiSelect = False
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowTemplate.Height = 24
        Me.DataGridView6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView6.Size = New System.Drawing.Size(593, 136)
        Me.DataGridView6.TabIndex = 416
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.DataPropertyName = "G6D"
        Me.DataGridViewButtonColumn3.HeaderText = "G6D"
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.ReadOnly = True
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(655, 106)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(102, 24)
        Me.Label17.TabIndex = 422
        Me.Label17.Text = "支票到期日"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label17.Visible = False
        '
        'TabPage8
        '
        Me.TabPage8.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.TabPage8.Controls.Add(Me.DataGridView7)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1002, 205)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "以預付貨款支付"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        Me.DataGridView7.AllowUserToResizeRows = False
        Me.DataGridView7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn5})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView7.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView7.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView7.Location = New System.Drawing.Point(1, 1)
        Me.DataGridView7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView7.MultiSelect = False
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.ReadOnly = True
        Me.DataGridView7.RowTemplate.Height = 24
        Me.DataGridView7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView7.Size = New System.Drawing.Size(593, 195)
        Me.DataGridView7.TabIndex = 417
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.DataPropertyName = "G7D"
        Me.DataGridViewButtonColumn5.HeaderText = "G7D"
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.ReadOnly = True
        Me.DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TxtC12
        '
        Me.TxtC12.Location = New System.Drawing.Point(601, 44)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(87, 22)
        Me.TxtC12.TabIndex = 305
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(93, 19)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(110, 22)
        Me.TxtC01.TabIndex = 303
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(7, 19)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(83, 19)
        Me.Label9.TabIndex = 302
        Me.Label9.Text = "付款日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(871, 18)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 60)
        Me.Button1.TabIndex = 301
        Me.Button1.Text = "確認付款"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(93, 44)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(110, 22)
        Me.TxtC02.TabIndex = 293
        Me.TxtC02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(7, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 19)
        Me.Label4.TabIndex = 292
        Me.Label4.Text = "現金付款"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(868, 445)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 19)
        Me.Label5.TabIndex = 294
        Me.Label5.Text = "現金折扣"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'TxtC09
        '
        Me.TxtC09.Location = New System.Drawing.Point(289, 19)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(578, 22)
        Me.TxtC09.TabIndex = 299
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(234, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(50, 19)
        Me.Label7.TabIndex = 298
        Me.Label7.Text = "說明"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.Location = New System.Drawing.Point(385, 44)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(89, 22)
        Me.TxtC10.TabIndex = 297
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(254, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(129, 19)
        Me.Label6.TabIndex = 296
        Me.Label6.Text = "未付款認列收入"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(481, 44)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(118, 19)
        Me.Label10.TabIndex = 304
        Me.Label10.Text = "進貨退回折抵"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LinkLabC15)
        Me.GroupBox2.Controls.Add(Me.TxtC15)
        Me.GroupBox2.Controls.Add(Me.LabC15)
        Me.GroupBox2.Controls.Add(Me.TxtC13)
        Me.GroupBox2.Controls.Add(Me.LabC13)
        Me.GroupBox2.Controls.Add(Me.LabC05)
        Me.GroupBox2.Controls.Add(Me.TxtC11)
        Me.GroupBox2.Controls.Add(Me.LabC11)
        Me.GroupBox2.Controls.Add(Me.ComboC05)
        Me.GroupBox2.Controls.Add(Me.TxtC04)
        Me.GroupBox2.Controls.Add(Me.LabC04)
        Me.GroupBox2.Controls.Add(Me.LabelCUSMSG)
        Me.GroupBox2.Controls.Add(Me.TxtC12)
        Me.GroupBox2.Controls.Add(Me.TxtC01)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.TxtC09)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TxtC10)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TxtC02)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, 373)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(999, 120)
        Me.GroupBox2.TabIndex = 302
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "付款 xxxx 總額"
        '
        'LinkLabC15
        '
        Me.LinkLabC15.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC15.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC15.Location = New System.Drawing.Point(201, 93)
        Me.LinkLabC15.Name = "LinkLabC15"
        Me.LinkLabC15.Size = New System.Drawing.Size(319, 24)
        Me.LinkLabC15.TabIndex = 327
        Me.LinkLabC15.TabStop = True
        Me.LinkLabC15.Text = "以勾選【付款給廠商】選擇沖抵預付款"
        Me.LinkLabC15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC15
        '
        Me.TxtC15.Location = New System.Drawing.Point(110, 93)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(87, 22)
        Me.TxtC15.TabIndex = 326
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC15
        '
        Me.LabC15.BackColor = System.Drawing.Color.Transparent
        Me.LabC15.ForeColor = System.Drawing.Color.Black
        Me.LabC15.Location = New System.Drawing.Point(7, 93)
        Me.LabC15.Name = "LabC15"
        Me.LabC15.Size = New System.Drawing.Size(99, 23)
        Me.LabC15.TabIndex = 325
        Me.LabC15.Text = "沖預付貨款"
        Me.LabC15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC13
        '
        Me.TxtC13.Location = New System.Drawing.Point(263, 68)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(79, 22)
        Me.TxtC13.TabIndex = 324
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(174, 68)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(90, 23)
        Me.LabC13.TabIndex = 323
        Me.LabC13.Text = "匯款手續費"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC05
        '
        Me.LabC05.BackColor = System.Drawing.Color.Transparent
        Me.LabC05.LinkColor = System.Drawing.Color.Navy
        Me.LabC05.Location = New System.Drawing.Point(562, 68)
        Me.LabC05.Name = "LabC05"
        Me.LabC05.Size = New System.Drawing.Size(87, 24)
        Me.LabC05.TabIndex = 322
        Me.LabC05.TabStop = True
        Me.LabC05.Text = "付款銀行"
        Me.LabC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC11
        '
        Me.TxtC11.Location = New System.Drawing.Point(472, 68)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(89, 22)
        Me.TxtC11.TabIndex = 321
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC11
        '
        Me.LabC11.BackColor = System.Drawing.Color.Transparent
        Me.LabC11.ForeColor = System.Drawing.Color.Black
        Me.LabC11.Location = New System.Drawing.Point(383, 68)
        Me.LabC11.Name = "LabC11"
        Me.LabC11.Size = New System.Drawing.Size(87, 23)
        Me.LabC11.TabIndex = 320
        Me.LabC11.Text = "支票付款"
        Me.LabC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(655, 68)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(212, 24)
        Me.ComboC05.TabIndex = 319
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(93, 68)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(79, 22)
        Me.TxtC04.TabIndex = 317
        Me.TxtC04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(7, 68)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(83, 23)
        Me.LabC04.TabIndex = 316
        Me.LabC04.Text = "匯款付款"
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCUSMSG
        '
        Me.LabelCUSMSG.BackColor = System.Drawing.Color.Transparent
        Me.LabelCUSMSG.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCUSMSG.ForeColor = System.Drawing.Color.Maroon
        Me.LabelCUSMSG.Location = New System.Drawing.Point(691, 44)
        Me.LabelCUSMSG.Name = "LabelCUSMSG"
        Me.LabelCUSMSG.Size = New System.Drawing.Size(168, 24)
        Me.LabelCUSMSG.TabIndex = 308
        Me.LabelCUSMSG.Text = "應付"
        Me.LabelCUSMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCUSMSG.Visible = False
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(960, 442)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(87, 22)
        Me.TxtC03.TabIndex = 295
        Me.TxtC03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC03.Visible = False
        '
        'frmAPToReverseAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1015, 736)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAPToReverseAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "整批付款"
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.panPay.ResumeLayout(False)
        Me.panPay.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        CType(Me.DGV5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        CType(Me.DGV6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
