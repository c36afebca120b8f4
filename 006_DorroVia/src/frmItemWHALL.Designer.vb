Partial Class frmItemWHALL
  Inherits System.Windows.Forms.Form

  '注意: 以下為 Windows Form 設計工具所需的程序
  '可以使用 Windows Form 設計工具進行修改。
  '請不要使用程式碼編輯器進行修改。
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
    Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
    Me.DataGridView1 = New System.Windows.Forms.DataGridView()
    Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.A01N = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.A02N = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.TxtC01 = New System.Windows.Forms.TextBox()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.TxtA01 = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.TxtMoney = New System.Windows.Forms.TextBox()
    Me.Labelmsg3 = New System.Windows.Forms.Label()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.TabControl4 = New System.Windows.Forms.TabControl()
    Me.TabPage12 = New System.Windows.Forms.TabPage()
    Me.Panel1_1 = New System.Windows.Forms.Panel()
    Me.Button4 = New System.Windows.Forms.Button()
    Me.CheckBox1 = New System.Windows.Forms.CheckBox()
    Me.LinkLabel9 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
    Me.DataGridView0 = New System.Windows.Forms.DataGridView()
    Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
    Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.A03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Button2 = New System.Windows.Forms.Button()
    Me.Button3 = New System.Windows.Forms.Button()
    Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.ComboC52 = New System.Windows.Forms.ComboBox()
    Me.TabPage13 = New System.Windows.Forms.TabPage()
    Me.Panel1_2 = New System.Windows.Forms.Panel()
    Me.LabEditEND = New System.Windows.Forms.Label()
    Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
    Me.ButtonUP2 = New System.Windows.Forms.Button()
    Me.ButtonUP1 = New System.Windows.Forms.Button()
    Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.ComboC715 = New System.Windows.Forms.ComboBox()
    Me.TabPage4 = New System.Windows.Forms.TabPage()
    Me.Panel1_21 = New System.Windows.Forms.Panel()
    Me.Label19 = New System.Windows.Forms.Label()
    Me.LinkLabel17 = New System.Windows.Forms.LinkLabel()
    Me.DataGridView2 = New System.Windows.Forms.DataGridView()
    Me.G2D1 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.G2D2 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.G2數量 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2折扣依據 = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.G2折扣類型 = New System.Windows.Forms.DataGridViewComboBoxColumn()
    Me.G2金額折數 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2贈品一代號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2贈品一 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2數量1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2贈品二代號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2贈品二 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2數量2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2贈品三代號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2贈品三 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G2數量3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.LinkLabel18 = New System.Windows.Forms.LinkLabel()
    Me.lkC791 = New System.Windows.Forms.LinkLabel()
    Me.Label18 = New System.Windows.Forms.Label()
    Me.ComboC791 = New System.Windows.Forms.ComboBox()
    Me.Label16 = New System.Windows.Forms.Label()
    Me.TabPage14 = New System.Windows.Forms.TabPage()
    Me.Panel1_3 = New System.Windows.Forms.Panel()
    Me.GroupBox2 = New System.Windows.Forms.GroupBox()
    Me.DataGridViewT1 = New System.Windows.Forms.DataGridView()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.ComboTrack1 = New System.Windows.Forms.ComboBox()
    Me.ComboTrack = New System.Windows.Forms.ComboBox()
    Me.btnQry = New System.Windows.Forms.Button()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.DataGridViewT = New System.Windows.Forms.DataGridView()
    Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.GD2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.A03Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.A02Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C01Amt = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.C04Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.LinkLabel10 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabelC141A = New System.Windows.Forms.LinkLabel()
    Me.lblC712 = New System.Windows.Forms.Label()
    Me.ComboC712 = New System.Windows.Forms.ComboBox()
    Me.ComboC141 = New System.Windows.Forms.ComboBox()
    Me.LabelC141 = New System.Windows.Forms.Label()
    Me.Label13 = New System.Windows.Forms.Label()
    Me.TabPage2 = New System.Windows.Forms.TabPage()
    Me.Panel1_4 = New System.Windows.Forms.Panel()
    Me.LinkLabel12 = New System.Windows.Forms.LinkLabel()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.DataGridViewC1 = New System.Windows.Forms.DataGridView()
    Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.DataGridViewC = New System.Windows.Forms.DataGridView()
    Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
    Me.Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.LinkLabel11 = New System.Windows.Forms.LinkLabel()
    Me.ComboC703 = New System.Windows.Forms.ComboBox()
    Me.Label703 = New System.Windows.Forms.Label()
    Me.TabPage3 = New System.Windows.Forms.TabPage()
    Me.Panel1_5 = New System.Windows.Forms.Panel()
    Me.LinkLabel14 = New System.Windows.Forms.LinkLabel()
    Me.labC60 = New System.Windows.Forms.LinkLabel()
    Me.DataGridView7 = New System.Windows.Forms.DataGridView()
    Me.G7Image = New System.Windows.Forms.DataGridViewImageColumn()
    Me.G7A01 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.G7C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G7C12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G7C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G7C02N = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G7C05 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.G7C06 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.G7C07 = New System.Windows.Forms.DataGridViewButtonColumn()
    Me.G7C11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G7SC = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.G7A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.panDate = New System.Windows.Forms.Panel()
    Me.Label31 = New System.Windows.Forms.Label()
    Me.ComboTrack7 = New System.Windows.Forms.ComboBox()
    Me.txtKW7 = New System.Windows.Forms.TextBox()
    Me.Button5 = New System.Windows.Forms.Button()
    Me.TxtDay2_7 = New System.Windows.Forms.TextBox()
    Me.TxtDay1_7 = New System.Windows.Forms.TextBox()
    Me.Label32 = New System.Windows.Forms.Label()
    Me.Label15 = New System.Windows.Forms.Label()
    Me.LinkLabel13 = New System.Windows.Forms.LinkLabel()
    Me.LinkLabel19 = New System.Windows.Forms.LinkLabel()
    Me.ComboC777 = New System.Windows.Forms.ComboBox()
    Me.LabC777 = New System.Windows.Forms.Label()
    Me.TabPage1 = New System.Windows.Forms.TabPage()
    Me.Panel1 = New System.Windows.Forms.Panel()
    Me.DataGridViewX = New System.Windows.Forms.DataGridView()
    Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
    Me.Button6 = New System.Windows.Forms.Button()
    Me.lblcount = New System.Windows.Forms.Label()
    Me.Panel2 = New System.Windows.Forms.Panel()
    Me.Label14 = New System.Windows.Forms.Label()
    Me.Label12 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.TxtMoney_STAFF = New System.Windows.Forms.TextBox()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Label6 = New System.Windows.Forms.Label()
    Me.ComboC04 = New System.Windows.Forms.ComboBox()
    Me.Labeltag = New System.Windows.Forms.Label()
    CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabControl4.SuspendLayout()
    Me.TabPage12.SuspendLayout()
    Me.Panel1_1.SuspendLayout()
    CType(Me.DataGridView0, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage13.SuspendLayout()
    Me.Panel1_2.SuspendLayout()
    Me.TabPage4.SuspendLayout()
    Me.Panel1_21.SuspendLayout()
    CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage14.SuspendLayout()
    Me.Panel1_3.SuspendLayout()
    Me.GroupBox2.SuspendLayout()
    CType(Me.DataGridViewT1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox1.SuspendLayout()
    CType(Me.DataGridViewT, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage2.SuspendLayout()
    Me.Panel1_4.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    CType(Me.DataGridViewC1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox4.SuspendLayout()
    CType(Me.DataGridViewC, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPage3.SuspendLayout()
    Me.Panel1_5.SuspendLayout()
    CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.panDate.SuspendLayout()
    Me.TabPage1.SuspendLayout()
    Me.Panel1.SuspendLayout()
    CType(Me.DataGridViewX, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.Panel2.SuspendLayout()
    Me.SuspendLayout()
    '
    'DataGridView1
    '
    Me.DataGridView1.AllowUserToAddRows = False
    Me.DataGridView1.AllowUserToDeleteRows = False
    Me.DataGridView1.AllowUserToResizeRows = False
    Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.A01, Me.A01N, Me.A02, Me.A02N, Me.C01, Me.C05})
    DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle5.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle5
    Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DataGridView1.Location = New System.Drawing.Point(3, 45)
    Me.DataGridView1.MultiSelect = False
    Me.DataGridView1.Name = "DataGridView1"
    Me.DataGridView1.RowTemplate.Height = 24
    Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView1.Size = New System.Drawing.Size(756, 480)
    Me.DataGridView1.TabIndex = 950
    '
    'A01
    '
    Me.A01.DataPropertyName = "A01"
    Me.A01.HeaderText = "A01"
    Me.A01.Name = "A01"
    Me.A01.ReadOnly = True
    '
    'A01N
    '
    Me.A01N.DataPropertyName = "A01N"
    Me.A01N.HeaderText = "A01N"
    Me.A01N.Name = "A01N"
    Me.A01N.ReadOnly = True
    '
    'A02
    '
    Me.A02.DataPropertyName = "A02"
    Me.A02.HeaderText = "A02"
    Me.A02.Name = "A02"
    Me.A02.ReadOnly = True
    '
    'A02N
    '
    Me.A02N.DataPropertyName = "A02N"
    Me.A02N.HeaderText = "A02N"
    Me.A02N.Name = "A02N"
    Me.A02N.ReadOnly = True
    '
    'C01
    '
    Me.C01.DataPropertyName = "C01"
    Me.C01.HeaderText = "C01"
    Me.C01.Name = "C01"
    '
    'C05
    '
    Me.C05.DataPropertyName = "C05"
    Me.C05.HeaderText = "C05"
    Me.C05.Name = "C05"
    Me.C05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'TxtC01
    '
    Me.TxtC01.ForeColor = System.Drawing.Color.Black
    Me.TxtC01.Location = New System.Drawing.Point(85, 40)
    Me.TxtC01.Name = "TxtC01"
    Me.TxtC01.Size = New System.Drawing.Size(444, 22)
    Me.TxtC01.TabIndex = 957
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.Transparent
    Me.Label4.ForeColor = System.Drawing.Color.Black
    Me.Label4.Location = New System.Drawing.Point(2, 38)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(77, 24)
    Me.Label4.TabIndex = 959
    Me.Label4.Text = "商品名稱"
    Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtA01
    '
    Me.TxtA01.ForeColor = System.Drawing.Color.Black
    Me.TxtA01.Location = New System.Drawing.Point(85, 13)
    Me.TxtA01.Name = "TxtA01"
    Me.TxtA01.Size = New System.Drawing.Size(143, 22)
    Me.TxtA01.TabIndex = 956
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.ForeColor = System.Drawing.Color.Black
    Me.Label2.Location = New System.Drawing.Point(-2, 12)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(81, 24)
    Me.Label2.TabIndex = 958
    Me.Label2.Text = "商品代碼"
    Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.ForeColor = System.Drawing.Color.DarkRed
    Me.Label1.Location = New System.Drawing.Point(621, 63)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(166, 24)
    Me.Label1.TabIndex = 960
    Me.Label1.Text = "銷售時會優先代入下列售價"
    Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label3
    '
    Me.Label3.BackColor = System.Drawing.Color.Transparent
    Me.Label3.ForeColor = System.Drawing.Color.Black
    Me.Label3.Location = New System.Drawing.Point(546, G2ColC04Name)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(49, 24)
    Me.Label3.TabIndex = 961
    Me.Label3.Text = "售價"
    Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtMoney
    '
    Me.TxtMoney.ForeColor = System.Drawing.Color.Black
    Me.TxtMoney.Location = New System.Drawing.Point(598, G2ColC04)
    Me.TxtMoney.Name = "TxtMoney"
    Me.TxtMoney.Size = New System.Drawing.Size(80, 22)
    Me.TxtMoney.TabIndex = 962
    Me.TxtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Labelmsg3
    '
    Me.Labelmsg3.BackColor = System.Drawing.Color.Transparent
    Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
    Me.Labelmsg3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Labelmsg3.Location = New System.Drawing.Point(300, 270)
    Me.Labelmsg3.Name = "Labelmsg3"
    Me.Labelmsg3.Size = New System.Drawing.Size(87, 25)
    Me.Labelmsg3.TabIndex = 963
    Me.Labelmsg3.Text = "儲存成功"
    Me.Labelmsg3.Visible = False
    '
    'Timer1
    '
    Me.Timer1.Interval = 1000
    '
    'TabControl4
    '
    Me.TabControl4.Controls.Add(Me.TabPage12)
    Me.TabControl4.Controls.Add(Me.TabPage13)
    Me.TabControl4.Controls.Add(Me.TabPage4)
    Me.TabControl4.Controls.Add(Me.TabPage14)
    Me.TabControl4.Controls.Add(Me.TabPage2)
    Me.TabControl4.Controls.Add(Me.TabPage3)
    Me.TabControl4.Controls.Add(Me.TabPage1)
    Me.TabControl4.Location = New System.Drawing.Point(5, 90)
    Me.TabControl4.Name = "TabControl4"
    Me.TabControl4.SelectedIndex = 0
    Me.TabControl4.Size = New System.Drawing.Size(782, 585)
    Me.TabControl4.TabIndex = 965
    '
    'TabPage12
    '
    Me.TabPage12.BackColor = System.Drawing.Color.Transparent
    Me.TabPage12.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.TabPage12.Controls.Add(Me.Panel1_1)
    Me.TabPage12.Controls.Add(Me.Label8)
    Me.TabPage12.Controls.Add(Me.ComboC52)
    Me.TabPage12.Location = New System.Drawing.Point(4, 25)
    Me.TabPage12.Name = "TabPage12"
    Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage12.Size = New System.Drawing.Size(774, 556)
    Me.TabPage12.TabIndex = 0
    Me.TabPage12.Text = "顧客身份售價"
    '
    'Panel1_1
    '
    Me.Panel1_1.Controls.Add(Me.Button4)
    Me.Panel1_1.Controls.Add(Me.CheckBox1)
    Me.Panel1_1.Controls.Add(Me.LinkLabel9)
    Me.Panel1_1.Controls.Add(Me.LinkLabel8)
    Me.Panel1_1.Controls.Add(Me.LinkLabel7)
    Me.Panel1_1.Controls.Add(Me.DataGridView0)
    Me.Panel1_1.Controls.Add(Me.Button2)
    Me.Panel1_1.Controls.Add(Me.Button3)
    Me.Panel1_1.Controls.Add(Me.LinkLabel5)
    Me.Panel1_1.Controls.Add(Me.LinkLabel6)
    Me.Panel1_1.Location = New System.Drawing.Point(5, 4)
    Me.Panel1_1.Name = "Panel1_1"
    Me.Panel1_1.Size = New System.Drawing.Size(766, 549)
    Me.Panel1_1.TabIndex = 0
    '
    'Button4
    '
    Me.Button4.BackColor = System.Drawing.Color.Transparent
    Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
    Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Button4.FlatAppearance.BorderSize = 0
    Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button4.ForeColor = System.Drawing.Color.Black
    Me.Button4.Location = New System.Drawing.Point(510, 7)
    Me.Button4.Name = "Button4"
    Me.Button4.Size = New System.Drawing.Size(105, 35)
    Me.Button4.TabIndex = 981
    Me.Button4.Text = "全規格儲存"
    Me.Button4.UseVisualStyleBackColor = False
    '
    'CheckBox1
    '
    Me.CheckBox1.AutoSize = True
    Me.CheckBox1.ForeColor = System.Drawing.Color.Black
    Me.CheckBox1.Location = New System.Drawing.Point(413, 16)
    Me.CheckBox1.Name = "CheckBox1"
    Me.CheckBox1.Size = New System.Drawing.Size(91, 20)
    Me.CheckBox1.TabIndex = 979
    Me.CheckBox1.TabStop = False
    Me.CheckBox1.Text = "整批選取"
    Me.CheckBox1.UseVisualStyleBackColor = True
    '
    'LinkLabel9
    '
    Me.LinkLabel9.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel9.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel9.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel9.Location = New System.Drawing.Point(111, 15)
    Me.LinkLabel9.Name = "LinkLabel9"
    Me.LinkLabel9.Size = New System.Drawing.Size(73, 24)
    Me.LinkLabel9.TabIndex = 978
    Me.LinkLabel9.TabStop = True
    Me.LinkLabel9.Text = "單筆新增"
    Me.LinkLabel9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel9.VisitedLinkColor = System.Drawing.Color.White
    '
    'LinkLabel8
    '
    Me.LinkLabel8.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel8.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel8.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel8.Location = New System.Drawing.Point(333, 15)
    Me.LinkLabel8.Name = "LinkLabel8"
    Me.LinkLabel8.Size = New System.Drawing.Size(84, 24)
    Me.LinkLabel8.TabIndex = 977
    Me.LinkLabel8.TabStop = True
    Me.LinkLabel8.Text = "折扣管理"
    Me.LinkLabel8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel8.VisitedLinkColor = System.Drawing.Color.White
    '
    'LinkLabel7
    '
    Me.LinkLabel7.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel7.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel7.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel7.Location = New System.Drawing.Point(5, 15)
    Me.LinkLabel7.Name = "LinkLabel7"
    Me.LinkLabel7.Size = New System.Drawing.Size(111, 24)
    Me.LinkLabel7.TabIndex = 976
    Me.LinkLabel7.TabStop = True
    Me.LinkLabel7.Text = "顧客身份設定"
    Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel7.VisitedLinkColor = System.Drawing.Color.White
    '
    'DataGridView0
    '
    Me.DataGridView0.AllowUserToAddRows = False
    Me.DataGridView0.AllowUserToDeleteRows = False
    Me.DataGridView0.AllowUserToResizeRows = False
    Me.DataGridView0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridView0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView0.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column2, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column1, Me.A03})
    DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView0.DefaultCellStyle = DataGridViewCellStyle6
    Me.DataGridView0.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DataGridView0.Location = New System.Drawing.Point(6, 45)
    Me.DataGridView0.MultiSelect = False
    Me.DataGridView0.Name = "DataGridView0"
    Me.DataGridView0.RowTemplate.Height = 24
    Me.DataGridView0.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView0.Size = New System.Drawing.Size(753, 500)
    Me.DataGridView0.TabIndex = 975
    '
    'Column2
    '
    Me.Column2.DataPropertyName = "CK"
    Me.Column2.FalseValue = "0"
    Me.Column2.Frozen = True
    Me.Column2.HeaderText = "選"
    Me.Column2.IndeterminateValue = "0"
    Me.Column2.Name = "Column2"
    Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    Me.Column2.TrueValue = "1"
    '
    'DataGridViewTextBoxColumn1
    '
    Me.DataGridViewTextBoxColumn1.DataPropertyName = "身份代碼"
    Me.DataGridViewTextBoxColumn1.Frozen = True
    Me.DataGridViewTextBoxColumn1.HeaderText = "身份代碼"
    Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
    Me.DataGridViewTextBoxColumn1.ReadOnly = True
    Me.DataGridViewTextBoxColumn1.Visible = False
    '
    'DataGridViewTextBoxColumn2
    '
    Me.DataGridViewTextBoxColumn2.DataPropertyName = "身份名稱"
    Me.DataGridViewTextBoxColumn2.Frozen = True
    Me.DataGridViewTextBoxColumn2.HeaderText = "顧客身份"
    Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
    Me.DataGridViewTextBoxColumn2.ReadOnly = True
    '
    'DataGridViewTextBoxColumn3
    '
    Me.DataGridViewTextBoxColumn3.DataPropertyName = "折扣範圍"
    Me.DataGridViewTextBoxColumn3.Frozen = True
    Me.DataGridViewTextBoxColumn3.HeaderText = "折扣範圍"
    Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
    Me.DataGridViewTextBoxColumn3.ReadOnly = True
    Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'DataGridViewTextBoxColumn4
    '
    Me.DataGridViewTextBoxColumn4.DataPropertyName = "代碼"
    Me.DataGridViewTextBoxColumn4.Frozen = True
    Me.DataGridViewTextBoxColumn4.HeaderText = "代碼"
    Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
    Me.DataGridViewTextBoxColumn4.ReadOnly = True
    '
    'DataGridViewTextBoxColumn5
    '
    Me.DataGridViewTextBoxColumn5.DataPropertyName = "名稱"
    Me.DataGridViewTextBoxColumn5.HeaderText = "名稱"
    Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
    Me.DataGridViewTextBoxColumn5.ReadOnly = True
    '
    'DataGridViewTextBoxColumn6
    '
    Me.DataGridViewTextBoxColumn6.DataPropertyName = "折扣類型"
    Me.DataGridViewTextBoxColumn6.HeaderText = "折扣類型"
    Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
    Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    '
    'Column1
    '
    Me.Column1.DataPropertyName = "值"
    Me.Column1.HeaderText = "% / 特價"
    Me.Column1.Name = "Column1"
    '
    'A03
    '
    Me.A03.DataPropertyName = "A03"
    Me.A03.HeaderText = "Column3"
    Me.A03.Name = "A03"
    Me.A03.Visible = False
    '
    'Button2
    '
    Me.Button2.BackColor = System.Drawing.Color.Transparent
    Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
    Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Button2.FlatAppearance.BorderSize = 0
    Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button2.ForeColor = System.Drawing.Color.Black
    Me.Button2.Location = New System.Drawing.Point(691, 7)
    Me.Button2.Name = "Button2"
    Me.Button2.Size = New System.Drawing.Size(68, 35)
    Me.Button2.TabIndex = 974
    Me.Button2.Text = "刪除"
    Me.Button2.UseVisualStyleBackColor = False
    '
    'Button3
    '
    Me.Button3.BackColor = System.Drawing.Color.Transparent
    Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
    Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Button3.FlatAppearance.BorderSize = 0
    Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button3.ForeColor = System.Drawing.Color.Black
    Me.Button3.Location = New System.Drawing.Point(619, 7)
    Me.Button3.Name = "Button3"
    Me.Button3.Size = New System.Drawing.Size(68, 35)
    Me.Button3.TabIndex = 973
    Me.Button3.Text = "儲存"
    Me.Button3.UseVisualStyleBackColor = False
    '
    'LinkLabel5
    '
    Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel5.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel5.Location = New System.Drawing.Point(257, 15)
    Me.LinkLabel5.Name = "LinkLabel5"
    Me.LinkLabel5.Size = New System.Drawing.Size(79, 24)
    Me.LinkLabel5.TabIndex = 972
    Me.LinkLabel5.TabStop = True
    Me.LinkLabel5.Text = "查詢/匯出"
    Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel5.VisitedLinkColor = System.Drawing.Color.White
    '
    'LinkLabel6
    '
    Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel6.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel6.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel6.Location = New System.Drawing.Point(184, 15)
    Me.LinkLabel6.Name = "LinkLabel6"
    Me.LinkLabel6.Size = New System.Drawing.Size(73, 24)
    Me.LinkLabel6.TabIndex = 971
    Me.LinkLabel6.TabStop = True
    Me.LinkLabel6.Text = "整批新增"
    Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel6.VisitedLinkColor = System.Drawing.Color.White
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.Color.Transparent
    Me.Label8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.Color.Black
    Me.Label8.Location = New System.Drawing.Point(1, 8)
    Me.Label8.Name = "Label8"
    Me.Label8.Size = New System.Drawing.Size(89, 21)
    Me.Label8.TabIndex = 909
    Me.Label8.Text = "功能啟用"
    Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ComboC52
    '
    Me.ComboC52.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC52.FormattingEnabled = True
    Me.ComboC52.Location = New System.Drawing.Point(98, 6)
    Me.ComboC52.MaxDropDownItems = 9
    Me.ComboC52.MaxLength = G2ColC04
    Me.ComboC52.Name = "ComboC52"
    Me.ComboC52.Size = New System.Drawing.Size(103, 24)
    Me.ComboC52.TabIndex = 908
    '
    'TabPage13
    '
    Me.TabPage13.BackColor = System.Drawing.Color.Transparent
    Me.TabPage13.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
    Me.TabPage13.Controls.Add(Me.Panel1_2)
    Me.TabPage13.Controls.Add(Me.Label7)
    Me.TabPage13.Controls.Add(Me.ComboC715)
    Me.TabPage13.Location = New System.Drawing.Point(4, 25)
    Me.TabPage13.Name = "TabPage13"
    Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
    Me.TabPage13.Size = New System.Drawing.Size(774, 556)
    Me.TabPage13.TabIndex = 1
    Me.TabPage13.Text = "據點售價"
    '
    'Panel1_2
    '
    Me.Panel1_2.Controls.Add(Me.LabEditEND)
    Me.Panel1_2.Controls.Add(Me.LinkLabel4)
    Me.Panel1_2.Controls.Add(Me.LinkLabel3)
    Me.Panel1_2.Controls.Add(Me.ButtonUP2)
    Me.Panel1_2.Controls.Add(Me.ButtonUP1)
    Me.Panel1_2.Controls.Add(Me.LinkLabel2)
    Me.Panel1_2.Controls.Add(Me.LinkLabel1)
    Me.Panel1_2.Controls.Add(Me.DataGridView1)
    Me.Panel1_2.Location = New System.Drawing.Point(5, 4)
    Me.Panel1_2.Name = "Panel1_2"
    Me.Panel1_2.Size = New System.Drawing.Size(762, 552)
    Me.Panel1_2.TabIndex = 1
    '
    'LabEditEND
    '
    Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
    Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabEditEND.ForeColor = System.Drawing.Color.Black
    Me.LabEditEND.Location = New System.Drawing.Point(500, 528)
    Me.LabEditEND.Name = "LabEditEND"
    Me.LabEditEND.Size = New System.Drawing.Size(256, 22)
    Me.LabEditEND.TabIndex = 971
    Me.LabEditEND.Text = "最後修改"
    Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LinkLabel4
    '
    Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel4.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel4.Location = New System.Drawing.Point(6, 12)
    Me.LinkLabel4.Name = "LinkLabel4"
    Me.LinkLabel4.Size = New System.Drawing.Size(87, 24)
    Me.LinkLabel4.TabIndex = 970
    Me.LinkLabel4.TabStop = True
    Me.LinkLabel4.Text = "查詢/匯出"
    Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel4.VisitedLinkColor = System.Drawing.Color.White
    '
    'LinkLabel3
    '
    Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel3.Location = New System.Drawing.Point(102, 12)
    Me.LinkLabel3.Name = "LinkLabel3"
    Me.LinkLabel3.Size = New System.Drawing.Size(52, 24)
    Me.LinkLabel3.TabIndex = 969
    Me.LinkLabel3.TabStop = True
    Me.LinkLabel3.Text = "匯入"
    Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel3.VisitedLinkColor = System.Drawing.Color.White
    '
    'ButtonUP2
    '
    Me.ButtonUP2.BackColor = System.Drawing.Color.Transparent
    Me.ButtonUP2.BackgroundImage = My.Resources.Resources.black_icon2
    Me.ButtonUP2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ButtonUP2.FlatAppearance.BorderSize = 0
    Me.ButtonUP2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.ButtonUP2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ButtonUP2.ForeColor = System.Drawing.Color.Black
    Me.ButtonUP2.Location = New System.Drawing.Point(559, 5)
    Me.ButtonUP2.Name = "ButtonUP2"
    Me.ButtonUP2.Size = New System.Drawing.Size(112, 36)
    Me.ButtonUP2.TabIndex = 968
    Me.ButtonUP2.Text = "全規格儲存"
    Me.ButtonUP2.UseVisualStyleBackColor = False
    '
    'ButtonUP1
    '
    Me.ButtonUP1.BackColor = System.Drawing.Color.Transparent
    Me.ButtonUP1.BackgroundImage = My.Resources.Resources.black_icon2
    Me.ButtonUP1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ButtonUP1.FlatAppearance.BorderSize = 0
    Me.ButtonUP1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.ButtonUP1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ButtonUP1.ForeColor = System.Drawing.Color.Black
    Me.ButtonUP1.Location = New System.Drawing.Point(677, 5)
    Me.ButtonUP1.Name = "ButtonUP1"
    Me.ButtonUP1.Size = New System.Drawing.Size(82, 36)
    Me.ButtonUP1.TabIndex = 967
    Me.ButtonUP1.Text = "儲存"
    Me.ButtonUP1.UseVisualStyleBackColor = False
    '
    'LinkLabel2
    '
    Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel2.Location = New System.Drawing.Point(300, 12)
    Me.LinkLabel2.Name = "LinkLabel2"
    Me.LinkLabel2.Size = New System.Drawing.Size(123, 24)
    Me.LinkLabel2.TabIndex = 966
    Me.LinkLabel2.TabStop = True
    Me.LinkLabel2.Text = "整批開啟網址"
    Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel2.VisitedLinkColor = System.Drawing.Color.White
    '
    'LinkLabel1
    '
    Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel1.Location = New System.Drawing.Point(160, 12)
    Me.LinkLabel1.Name = "LinkLabel1"
    Me.LinkLabel1.Size = New System.Drawing.Size(130, 24)
    Me.LinkLabel1.TabIndex = 965
    Me.LinkLabel1.TabStop = True
    Me.LinkLabel1.Text = "各據點相同售價"
    Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel1.VisitedLinkColor = System.Drawing.Color.White
    '
    'Label7
    '
    Me.Label7.BackColor = System.Drawing.Color.Transparent
    Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label7.ForeColor = System.Drawing.Color.Black
    Me.Label7.Location = New System.Drawing.Point(3, 7)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(89, 21)
    Me.Label7.TabIndex = 652
    Me.Label7.Text = "功能啟用"
    Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ComboC715
    '
    Me.ComboC715.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboC715.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC715.FormattingEnabled = True
    Me.ComboC715.Location = New System.Drawing.Point(98, 4)
    Me.ComboC715.Name = "ComboC715"
    Me.ComboC715.Size = New System.Drawing.Size(100, 24)
    Me.ComboC715.TabIndex = 619
    '
    'TabPage4
    '
    Me.TabPage4.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage4.Controls.Add(Me.Panel1_21)
    Me.TabPage4.Controls.Add(Me.Label18)
    Me.TabPage4.Controls.Add(Me.ComboC791)
    Me.TabPage4.Controls.Add(Me.Label16)
    Me.TabPage4.Location = New System.Drawing.Point(4, 25)
    Me.TabPage4.Name = "TabPage4"
    Me.TabPage4.Size = New System.Drawing.Size(774, 556)
    Me.TabPage4.TabIndex = 6
    Me.TabPage4.Text = "數量折扣"
    Me.TabPage4.UseVisualStyleBackColor = True
    '
    'Panel1_21
    '
    Me.Panel1_21.BackColor = System.Drawing.Color.Transparent
    Me.Panel1_21.Controls.Add(Me.Label19)
    Me.Panel1_21.Controls.Add(Me.LinkLabel17)
    Me.Panel1_21.Controls.Add(Me.DataGridView2)
    Me.Panel1_21.Controls.Add(Me.LinkLabel18)
    Me.Panel1_21.Controls.Add(Me.lkC791)
    Me.Panel1_21.Location = New System.Drawing.Point(4, 4)
    Me.Panel1_21.Name = "Panel1_21"
    Me.Panel1_21.Size = New System.Drawing.Size(762, 552)
    Me.Panel1_21.TabIndex = 920
    '
    'Label19
    '
    Me.Label19.BackColor = System.Drawing.Color.Transparent
    Me.Label19.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label19.ForeColor = System.Drawing.Color.Black
    Me.Label19.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label19.Location = New System.Drawing.Point(491, 9)
    Me.Label19.Name = "Label19"
    Me.Label19.Size = New System.Drawing.Size(262, 27)
    Me.Label19.TabIndex = 974
    Me.Label19.Text = "(例:5個以上9折,10個以上8折)"
    Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LinkLabel17
    '
    Me.LinkLabel17.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel17.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel17.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel17.Location = New System.Drawing.Point(176, G2ColC04Name)
    Me.LinkLabel17.Name = "LinkLabel17"
    Me.LinkLabel17.Size = New System.Drawing.Size(52, 24)
    Me.LinkLabel17.TabIndex = 973
    Me.LinkLabel17.TabStop = True
    Me.LinkLabel17.Text = "匯出"
    Me.LinkLabel17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel17.VisitedLinkColor = System.Drawing.Color.White
    '
    'DataGridView2
    '
    Me.DataGridView2.AllowUserToAddRows = False
    Me.DataGridView2.AllowUserToDeleteRows = False
    Me.DataGridView2.AllowUserToResizeRows = False
    Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D1, Me.G2D2, Me.G2數量, Me.G2折扣依據, Me.G2折扣類型, Me.G2金額折數, Me.G2贈品一代號, Me.G2贈品一, Me.G2數量1, Me.G2贈品二代號, Me.G2贈品二, Me.G2數量2, Me.G2贈品三代號, Me.G2贈品三, Me.G2數量3})
    DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Black
    DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle7
    Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DataGridView2.Location = New System.Drawing.Point(6, 44)
    Me.DataGridView2.MultiSelect = False
    Me.DataGridView2.Name = "DataGridView2"
    Me.DataGridView2.ReadOnly = True
    Me.DataGridView2.RowTemplate.Height = 24
    Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView2.Size = New System.Drawing.Size(747, 496)
    Me.DataGridView2.TabIndex = 972
    '
    'G2D1
    '
    Me.G2D1.DataPropertyName = "G2D1"
    Me.G2D1.HeaderText = "活動代號"
    Me.G2D1.Name = "G2D1"
    Me.G2D1.ReadOnly = True
    Me.G2D1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.G2D1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    '
    'G2D2
    '
    Me.G2D2.DataPropertyName = "G2D2"
    Me.G2D2.HeaderText = "活動名稱"
    Me.G2D2.Name = "G2D2"
    Me.G2D2.ReadOnly = True
    Me.G2D2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'G2數量
    '
    Me.G2數量.DataPropertyName = "G2數量"
    Me.G2數量.HeaderText = "數量"
    Me.G2數量.Name = "G2數量"
    Me.G2數量.ReadOnly = True
    '
    'G2折扣依據
    '
    Me.G2折扣依據.DataPropertyName = "G2折扣依據"
    Me.G2折扣依據.HeaderText = "折扣依據"
    Me.G2折扣依據.Name = "G2折扣依據"
    Me.G2折扣依據.ReadOnly = True
    Me.G2折扣依據.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'G2折扣類型
    '
    Me.G2折扣類型.DataPropertyName = "G2折扣類型"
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
    Me.G2金額折數.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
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
    'LinkLabel18
    '
    Me.LinkLabel18.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel18.ForeColor = System.Drawing.Color.Black
    Me.LinkLabel18.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel18.Location = New System.Drawing.Point(123, G2ColC04Name)
    Me.LinkLabel18.Name = "LinkLabel18"
    Me.LinkLabel18.Size = New System.Drawing.Size(52, 24)
    Me.LinkLabel18.TabIndex = 969
    Me.LinkLabel18.TabStop = True
    Me.LinkLabel18.Text = "匯入"
    Me.LinkLabel18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    Me.LinkLabel18.VisitedLinkColor = System.Drawing.Color.White
    '
    'lkC791
    '
    Me.lkC791.ActiveLinkColor = System.Drawing.Color.Red
    Me.lkC791.BackColor = System.Drawing.Color.Transparent
    Me.lkC791.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lkC791.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.lkC791.LinkColor = System.Drawing.Color.Navy
    Me.lkC791.Location = New System.Drawing.Point(6, 13)
    Me.lkC791.Name = "lkC791"
    Me.lkC791.Size = New System.Drawing.Size(108, 21)
    Me.lkC791.TabIndex = 918
    Me.lkC791.TabStop = True
    Me.lkC791.Text = "數量折扣設定"
    Me.lkC791.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Label18
    '
    Me.Label18.BackColor = System.Drawing.Color.Transparent
    Me.Label18.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label18.ForeColor = System.Drawing.Color.Black
    Me.Label18.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label18.Location = New System.Drawing.Point(226, 7)
    Me.Label18.Name = "Label18"
    Me.Label18.Size = New System.Drawing.Size(262, 27)
    Me.Label18.TabIndex = 921
    Me.Label18.Text = "(例:5個以上9折,10個以上8折)"
    Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ComboC791
    '
    Me.ComboC791.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC791.FormattingEnabled = True
    Me.ComboC791.Location = New System.Drawing.Point(86, 9)
    Me.ComboC791.Name = "ComboC791"
    Me.ComboC791.Size = New System.Drawing.Size(134, 24)
    Me.ComboC791.TabIndex = 916
    '
    'Label16
    '
    Me.Label16.BackColor = System.Drawing.Color.Transparent
    Me.Label16.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label16.ForeColor = System.Drawing.Color.Black
    Me.Label16.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Label16.Location = New System.Drawing.Point(6, 8)
    Me.Label16.Name = "Label16"
    Me.Label16.Size = New System.Drawing.Size(77, 27)
    Me.Label16.TabIndex = 917
    Me.Label16.Text = "數量折扣"
    Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TabPage14
    '
    Me.TabPage14.BackColor = System.Drawing.Color.Transparent
    Me.TabPage14.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage14.Controls.Add(Me.Panel1_3)
    Me.TabPage14.Controls.Add(Me.lblC712)
    Me.TabPage14.Controls.Add(Me.ComboC712)
    Me.TabPage14.Controls.Add(Me.ComboC141)
    Me.TabPage14.Controls.Add(Me.LabelC141)
    Me.TabPage14.Controls.Add(Me.Label13)
    Me.TabPage14.Location = New System.Drawing.Point(4, 25)
    Me.TabPage14.Name = "TabPage14"
    Me.TabPage14.Size = New System.Drawing.Size(774, 556)
    Me.TabPage14.TabIndex = 2
    Me.TabPage14.Text = "提貨券"
    '
    'Panel1_3
    '
    Me.Panel1_3.Controls.Add(Me.GroupBox2)
    Me.Panel1_3.Controls.Add(Me.GroupBox1)
    Me.Panel1_3.Controls.Add(Me.LinkLabel10)
    Me.Panel1_3.Controls.Add(Me.LinkLabelC141A)
    Me.Panel1_3.Location = New System.Drawing.Point(6, 4)
    Me.Panel1_3.Name = "Panel1_3"
    Me.Panel1_3.Size = New System.Drawing.Size(765, 553)
    Me.Panel1_3.TabIndex = 1
    '
    'GroupBox2
    '
    Me.GroupBox2.Controls.Add(Me.DataGridViewT1)
    Me.GroupBox2.Controls.Add(Me.Label10)
    Me.GroupBox2.Controls.Add(Me.Label9)
    Me.GroupBox2.Controls.Add(Me.ComboTrack1)
    Me.GroupBox2.Controls.Add(Me.ComboTrack)
    Me.GroupBox2.Controls.Add(Me.btnQry)
    Me.GroupBox2.Location = New System.Drawing.Point(3, 286)
    Me.GroupBox2.Name = "GroupBox2"
    Me.GroupBox2.Size = New System.Drawing.Size(756, 257)
    Me.GroupBox2.TabIndex = 980
    Me.GroupBox2.TabStop = False
    Me.GroupBox2.Text = "已流通提貨券"
    '
    'DataGridViewT1
    '
    Me.DataGridViewT1.AllowUserToAddRows = False
    Me.DataGridViewT1.AllowUserToDeleteRows = False
    Me.DataGridViewT1.AllowUserToResizeRows = False
    Me.DataGridViewT1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridViewT1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewT1.DefaultCellStyle = DataGridViewCellStyle8
    Me.DataGridViewT1.Location = New System.Drawing.Point(9, 52)
    Me.DataGridViewT1.MultiSelect = False
    Me.DataGridViewT1.Name = "DataGridViewT1"
    Me.DataGridViewT1.ReadOnly = True
    Me.DataGridViewT1.RowTemplate.Height = 24
    Me.DataGridViewT1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DataGridViewT1.Size = New System.Drawing.Size(741, 199)
    Me.DataGridViewT1.TabIndex = 983
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.Color.Transparent
    Me.Label10.ForeColor = System.Drawing.Color.Black
    Me.Label10.Location = New System.Drawing.Point(187, 21)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(81, 24)
    Me.Label10.TabIndex = 982
    Me.Label10.Text = "是否過期"
    Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.ForeColor = System.Drawing.Color.Black
    Me.Label9.Location = New System.Drawing.Point(0, 21)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(81, 24)
    Me.Label9.TabIndex = 981
    Me.Label9.Text = "是否用完"
    Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ComboTrack1
    '
    Me.ComboTrack1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboTrack1.FormattingEnabled = True
    Me.ComboTrack1.Location = New System.Drawing.Point(273, 21)
    Me.ComboTrack1.Name = "ComboTrack1"
    Me.ComboTrack1.Size = New System.Drawing.Size(80, 24)
    Me.ComboTrack1.TabIndex = 926
    '
    'ComboTrack
    '
    Me.ComboTrack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboTrack.FormattingEnabled = True
    Me.ComboTrack.Location = New System.Drawing.Point(87, 22)
    Me.ComboTrack.Name = "ComboTrack"
    Me.ComboTrack.Size = New System.Drawing.Size(80, 24)
    Me.ComboTrack.TabIndex = 925
    '
    'btnQry
    '
    Me.btnQry.Location = New System.Drawing.Point(359, 16)
    Me.btnQry.Name = "btnQry"
    Me.btnQry.Size = New System.Drawing.Size(95, 31)
    Me.btnQry.TabIndex = 924
    Me.btnQry.Text = "查詢"
    Me.btnQry.UseVisualStyleBackColor = True
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.DataGridViewT)
    Me.GroupBox1.Location = New System.Drawing.Point(6, 35)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(756, 249)
    Me.GroupBox1.TabIndex = 979
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "相關提貨券"
    '
    'DataGridViewT
    '
    Me.DataGridViewT.AllowUserToAddRows = False
    Me.DataGridViewT.AllowUserToDeleteRows = False
    Me.DataGridViewT.AllowUserToResizeRows = False
    Me.DataGridViewT.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridViewT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridViewT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.GD2, Me.DataGridViewTextBoxColumn8, Me.A03Name, Me.DataGridViewTextBoxColumn9, Me.A02Name, Me.C01Amt, Me.DataGridViewTextBoxColumn10, Me.C02, Me.C03, Me.C04, Me.C04Name})
    DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle12.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewT.DefaultCellStyle = DataGridViewCellStyle12
    Me.DataGridViewT.Location = New System.Drawing.Point(9, 24)
    Me.DataGridViewT.MultiSelect = False
    Me.DataGridViewT.Name = "DataGridViewT"
    Me.DataGridViewT.ReadOnly = True
    Me.DataGridViewT.RowTemplate.Height = 24
    Me.DataGridViewT.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridViewT.Size = New System.Drawing.Size(739, 213)
    Me.DataGridViewT.TabIndex = 978
    '
    'DataGridViewTextBoxColumn7
    '
    Me.DataGridViewTextBoxColumn7.DataPropertyName = "A01"
    Me.DataGridViewTextBoxColumn7.HeaderText = "A01"
    Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
    Me.DataGridViewTextBoxColumn7.ReadOnly = True
    '
    'GD2
    '
    Me.GD2.DataPropertyName = "Cardname"
    Me.GD2.HeaderText = "GD2"
    Me.GD2.Name = "GD2"
    Me.GD2.ReadOnly = True
    Me.GD2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.GD2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
    '
    'DataGridViewTextBoxColumn8
    '
    Me.DataGridViewTextBoxColumn8.DataPropertyName = "A03"
    Me.DataGridViewTextBoxColumn8.HeaderText = "A03"
    Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
    Me.DataGridViewTextBoxColumn8.ReadOnly = True
    '
    'A03Name
    '
    Me.A03Name.DataPropertyName = "A03Name"
    Me.A03Name.HeaderText = "A03Name"
    Me.A03Name.Name = "A03Name"
    Me.A03Name.ReadOnly = True
    '
    'DataGridViewTextBoxColumn9
    '
    Me.DataGridViewTextBoxColumn9.DataPropertyName = "A02"
    Me.DataGridViewTextBoxColumn9.HeaderText = "A02"
    Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
    Me.DataGridViewTextBoxColumn9.ReadOnly = True
    '
    'A02Name
    '
    Me.A02Name.DataPropertyName = "A02Name"
    Me.A02Name.HeaderText = "A02Name"
    Me.A02Name.Name = "A02Name"
    Me.A02Name.ReadOnly = True
    '
    'C01Amt
    '
    Me.C01Amt.DataPropertyName = "C01Amt"
    Me.C01Amt.HeaderText = "C01Amt"
    Me.C01Amt.Name = "C01Amt"
    Me.C01Amt.ReadOnly = True
    '
    'DataGridViewTextBoxColumn10
    '
    Me.DataGridViewTextBoxColumn10.DataPropertyName = "C01"
    Me.DataGridViewTextBoxColumn10.HeaderText = "C01"
    Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
    Me.DataGridViewTextBoxColumn10.ReadOnly = True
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
    Me.C04.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'C04Name
    '
    Me.C04Name.DataPropertyName = "C04Name"
    Me.C04Name.HeaderText = "C04Name"
    Me.C04Name.Name = "C04Name"
    Me.C04Name.ReadOnly = True
    '
    'LinkLabel10
    '
    Me.LinkLabel10.ActiveLinkColor = System.Drawing.Color.Red
    Me.LinkLabel10.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel10.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.LinkLabel10.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel10.Location = New System.Drawing.Point(9, 9)
    Me.LinkLabel10.Name = "LinkLabel10"
    Me.LinkLabel10.Size = New System.Drawing.Size(90, 21)
    Me.LinkLabel10.TabIndex = 977
    Me.LinkLabel10.TabStop = True
    Me.LinkLabel10.Text = "新增提貨券"
    Me.LinkLabel10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LinkLabelC141A
    '
    Me.LinkLabelC141A.ActiveLinkColor = System.Drawing.Color.Red
    Me.LinkLabelC141A.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabelC141A.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabelC141A.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.LinkLabelC141A.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabelC141A.Location = New System.Drawing.Point(105, 9)
    Me.LinkLabelC141A.Name = "LinkLabelC141A"
    Me.LinkLabelC141A.Size = New System.Drawing.Size(90, 21)
    Me.LinkLabelC141A.TabIndex = 654
    Me.LinkLabelC141A.TabStop = True
    Me.LinkLabelC141A.Text = "提貨券管理"
    Me.LinkLabelC141A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'lblC712
    '
    Me.lblC712.BackColor = System.Drawing.Color.Transparent
    Me.lblC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblC712.ForeColor = System.Drawing.Color.Black
    Me.lblC712.Location = New System.Drawing.Point(175, 7)
    Me.lblC712.Name = "lblC712"
    Me.lblC712.Size = New System.Drawing.Size(114, 21)
    Me.lblC712.TabIndex = 653
    Me.lblC712.Text = "提貨券抵扣時"
    Me.lblC712.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ComboC712
    '
    Me.ComboC712.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboC712.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC712.FormattingEnabled = True
    Me.ComboC712.Location = New System.Drawing.Point(292, 5)
    Me.ComboC712.Name = "ComboC712"
    Me.ComboC712.Size = New System.Drawing.Size(128, 24)
    Me.ComboC712.TabIndex = 652
    '
    'ComboC141
    '
    Me.ComboC141.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC141.FormattingEnabled = True
    Me.ComboC141.Location = New System.Drawing.Point(76, 5)
    Me.ComboC141.Name = "ComboC141"
    Me.ComboC141.Size = New System.Drawing.Size(87, 24)
    Me.ComboC141.TabIndex = 650
    '
    'LabelC141
    '
    Me.LabelC141.BackColor = System.Drawing.Color.Transparent
    Me.LabelC141.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabelC141.ForeColor = System.Drawing.Color.Black
    Me.LabelC141.Location = New System.Drawing.Point(3, 8)
    Me.LabelC141.Name = "LabelC141"
    Me.LabelC141.Size = New System.Drawing.Size(69, 21)
    Me.LabelC141.TabIndex = 651
    Me.LabelC141.Text = "提貨券"
    Me.LabelC141.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'Label13
    '
    Me.Label13.BackColor = System.Drawing.Color.Transparent
    Me.Label13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label13.ForeColor = System.Drawing.Color.DarkRed
    Me.Label13.Location = New System.Drawing.Point(12, 39)
    Me.Label13.Name = "Label13"
    Me.Label13.Size = New System.Drawing.Size(262, 24)
    Me.Label13.TabIndex = 961
    Me.Label13.Text = "適用於款項付清，卻需要分次取貨的販售模式"
    Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'TabPage2
    '
    Me.TabPage2.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage2.Controls.Add(Me.Panel1_4)
    Me.TabPage2.Controls.Add(Me.ComboC703)
    Me.TabPage2.Controls.Add(Me.Label703)
    Me.TabPage2.Location = New System.Drawing.Point(4, 25)
    Me.TabPage2.Name = "TabPage2"
    Me.TabPage2.Size = New System.Drawing.Size(774, 556)
    Me.TabPage2.TabIndex = 4
    Me.TabPage2.Text = "組合商品"
    Me.TabPage2.UseVisualStyleBackColor = True
    '
    'Panel1_4
    '
    Me.Panel1_4.BackColor = System.Drawing.Color.Transparent
    Me.Panel1_4.Controls.Add(Me.LinkLabel12)
    Me.Panel1_4.Controls.Add(Me.GroupBox3)
    Me.Panel1_4.Controls.Add(Me.GroupBox4)
    Me.Panel1_4.Controls.Add(Me.LinkLabel11)
    Me.Panel1_4.Location = New System.Drawing.Point(6, 5)
    Me.Panel1_4.Name = "Panel1_4"
    Me.Panel1_4.Size = New System.Drawing.Size(765, 553)
    Me.Panel1_4.TabIndex = 2
    '
    'LinkLabel12
    '
    Me.LinkLabel12.ActiveLinkColor = System.Drawing.Color.Red
    Me.LinkLabel12.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel12.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.LinkLabel12.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel12.Location = New System.Drawing.Point(129, 9)
    Me.LinkLabel12.Name = "LinkLabel12"
    Me.LinkLabel12.Size = New System.Drawing.Size(52, 21)
    Me.LinkLabel12.TabIndex = 981
    Me.LinkLabel12.TabStop = True
    Me.LinkLabel12.Text = "匯入"
    Me.LinkLabel12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'GroupBox3
    '
    Me.GroupBox3.Controls.Add(Me.DataGridViewC1)
    Me.GroupBox3.Location = New System.Drawing.Point(3, 286)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Size = New System.Drawing.Size(756, 257)
    Me.GroupBox3.TabIndex = 980
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "組合商品明細"
    '
    'DataGridViewC1
    '
    Me.DataGridViewC1.AllowUserToAddRows = False
    Me.DataGridViewC1.AllowUserToDeleteRows = False
    Me.DataGridViewC1.AllowUserToResizeRows = False
    Me.DataGridViewC1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridViewC1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridViewC1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3, Me.DataGridViewImageColumn1})
    DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewC1.DefaultCellStyle = DataGridViewCellStyle13
    Me.DataGridViewC1.Location = New System.Drawing.Point(9, 22)
    Me.DataGridViewC1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.DataGridViewC1.MultiSelect = False
    Me.DataGridViewC1.Name = "DataGridViewC1"
    Me.DataGridViewC1.ReadOnly = True
    Me.DataGridViewC1.RowTemplate.Height = 24
    Me.DataGridViewC1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DataGridViewC1.Size = New System.Drawing.Size(741, 220)
    Me.DataGridViewC1.TabIndex = 177
    '
    'Column3
    '
    Me.Column3.DataPropertyName = "類型"
    Me.Column3.HeaderText = "類型"
    Me.Column3.Name = "Column3"
    Me.Column3.ReadOnly = True
    '
    'DataGridViewImageColumn1
    '
    Me.DataGridViewImageColumn1.DataPropertyName = "G1Image"
    Me.DataGridViewImageColumn1.HeaderText = "圖片"
    Me.DataGridViewImageColumn1.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
    Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
    Me.DataGridViewImageColumn1.ReadOnly = True
    '
    'GroupBox4
    '
    Me.GroupBox4.Controls.Add(Me.DataGridViewC)
    Me.GroupBox4.Location = New System.Drawing.Point(6, 35)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(756, 249)
    Me.GroupBox4.TabIndex = 979
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "組合商品"
    '
    'DataGridViewC
    '
    Me.DataGridViewC.AllowUserToAddRows = False
    Me.DataGridViewC.AllowUserToDeleteRows = False
    Me.DataGridViewC.AllowUserToResizeRows = False
    Me.DataGridViewC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridViewC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridViewC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1Image, Me.Column4})
    DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewC.DefaultCellStyle = DataGridViewCellStyle1
    Me.DataGridViewC.Location = New System.Drawing.Point(9, 22)
    Me.DataGridViewC.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.DataGridViewC.MultiSelect = False
    Me.DataGridViewC.Name = "DataGridViewC"
    Me.DataGridViewC.ReadOnly = True
    Me.DataGridViewC.RowTemplate.Height = 24
    Me.DataGridViewC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
    Me.DataGridViewC.Size = New System.Drawing.Size(741, 220)
    Me.DataGridViewC.TabIndex = 176
    '
    'G1Image
    '
    Me.G1Image.DataPropertyName = "G1Image"
    Me.G1Image.HeaderText = "圖片"
    Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
    Me.G1Image.Name = "G1Image"
    Me.G1Image.ReadOnly = True
    '
    'Column4
    '
    Me.Column4.DataPropertyName = "A01"
    Me.Column4.HeaderText = "代碼"
    Me.Column4.Name = "Column4"
    Me.Column4.ReadOnly = True
    '
    'LinkLabel11
    '
    Me.LinkLabel11.ActiveLinkColor = System.Drawing.Color.Red
    Me.LinkLabel11.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel11.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.LinkLabel11.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel11.Location = New System.Drawing.Point(9, 9)
    Me.LinkLabel11.Name = "LinkLabel11"
    Me.LinkLabel11.Size = New System.Drawing.Size(113, 21)
    Me.LinkLabel11.TabIndex = 977
    Me.LinkLabel11.TabStop = True
    Me.LinkLabel11.Text = "設定組合商品"
    Me.LinkLabel11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'ComboC703
    '
    Me.ComboC703.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboC703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC703.FormattingEnabled = True
    Me.ComboC703.Location = New System.Drawing.Point(91, 6)
    Me.ComboC703.Name = "ComboC703"
    Me.ComboC703.Size = New System.Drawing.Size(87, 24)
    Me.ComboC703.TabIndex = 424
    '
    'Label703
    '
    Me.Label703.BackColor = System.Drawing.Color.Transparent
    Me.Label703.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label703.ForeColor = System.Drawing.Color.Black
    Me.Label703.Location = New System.Drawing.Point(8, 8)
    Me.Label703.Name = "Label703"
    Me.Label703.Size = New System.Drawing.Size(79, 21)
    Me.Label703.TabIndex = 425
    Me.Label703.Text = "組合商品"
    Me.Label703.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TabPage3
    '
    Me.TabPage3.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage3.Controls.Add(Me.Panel1_5)
    Me.TabPage3.Controls.Add(Me.LinkLabel19)
    Me.TabPage3.Controls.Add(Me.ComboC777)
    Me.TabPage3.Controls.Add(Me.LabC777)
    Me.TabPage3.Location = New System.Drawing.Point(4, 25)
    Me.TabPage3.Name = "TabPage3"
    Me.TabPage3.Size = New System.Drawing.Size(774, 556)
    Me.TabPage3.TabIndex = 5
    Me.TabPage3.Text = "售後追蹤"
    Me.TabPage3.UseVisualStyleBackColor = True
    '
    'Panel1_5
    '
    Me.Panel1_5.BackgroundImage = My.Resources.Resources.bg1
    Me.Panel1_5.Controls.Add(Me.LinkLabel14)
    Me.Panel1_5.Controls.Add(Me.labC60)
    Me.Panel1_5.Controls.Add(Me.DataGridView7)
    Me.Panel1_5.Controls.Add(Me.panDate)
    Me.Panel1_5.Controls.Add(Me.LinkLabel13)
    Me.Panel1_5.Location = New System.Drawing.Point(6, 6)
    Me.Panel1_5.Name = "Panel1_5"
    Me.Panel1_5.Size = New System.Drawing.Size(765, 546)
    Me.Panel1_5.TabIndex = 3
    '
    'LinkLabel14
    '
    Me.LinkLabel14.ActiveLinkColor = System.Drawing.Color.Red
    Me.LinkLabel14.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel14.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.LinkLabel14.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel14.Location = New System.Drawing.Point(67, G2ColC04)
    Me.LinkLabel14.Name = "LinkLabel14"
    Me.LinkLabel14.Size = New System.Drawing.Size(52, 21)
    Me.LinkLabel14.TabIndex = 987
    Me.LinkLabel14.TabStop = True
    Me.LinkLabel14.Text = "匯出"
    Me.LinkLabel14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'labC60
    '
    Me.labC60.ActiveLinkColor = System.Drawing.Color.Red
    Me.labC60.BackColor = System.Drawing.Color.Transparent
    Me.labC60.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.labC60.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.labC60.LinkColor = System.Drawing.Color.Navy
    Me.labC60.Location = New System.Drawing.Point(125, G2ColC04)
    Me.labC60.Name = "labC60"
    Me.labC60.Size = New System.Drawing.Size(443, 21)
    Me.labC60.TabIndex = 986
    Me.labC60.TabStop = True
    Me.labC60.Text = "新增(5,10)"
    Me.labC60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'DataGridView7
    '
    Me.DataGridView7.AllowUserToAddRows = False
    Me.DataGridView7.AllowUserToDeleteRows = False
    Me.DataGridView7.AllowUserToResizeRows = False
    Me.DataGridView7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G7Image, Me.G7A01, Me.G7C01, Me.G7C12, Me.G7C02, Me.G7C02N, Me.G7C05, Me.G7C06, Me.G7C07, Me.G7C11, Me.G7SC, Me.G7A02})
    DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HighlightText
    DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridView7.DefaultCellStyle = DataGridViewCellStyle2
    Me.DataGridView7.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DataGridView7.Location = New System.Drawing.Point(3, 35)
    Me.DataGridView7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.DataGridView7.MultiSelect = False
    Me.DataGridView7.Name = "DataGridView7"
    Me.DataGridView7.ReadOnly = True
    Me.DataGridView7.RowTemplate.Height = 24
    Me.DataGridView7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridView7.Size = New System.Drawing.Size(759, 459)
    Me.DataGridView7.TabIndex = 985
    '
    'G7Image
    '
    Me.G7Image.DataPropertyName = "G7Image"
    Me.G7Image.Frozen = True
    Me.G7Image.HeaderText = "G7Image"
    Me.G7Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
    Me.G7Image.Name = "G7Image"
    Me.G7Image.ReadOnly = True
    Me.G7Image.Visible = False
    '
    'G7A01
    '
    Me.G7A01.DataPropertyName = "G7A01"
    Me.G7A01.Frozen = True
    Me.G7A01.HeaderText = "銷售單號"
    Me.G7A01.Name = "G7A01"
    Me.G7A01.ReadOnly = True
    Me.G7A01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.G7A01.Width = 78
    '
    'G7C01
    '
    Me.G7C01.DataPropertyName = "C01"
    Me.G7C01.Frozen = True
    Me.G7C01.HeaderText = "消費日期"
    Me.G7C01.Name = "G7C01"
    Me.G7C01.ReadOnly = True
    '
    'G7C12
    '
    Me.G7C12.DataPropertyName = "C12"
    Me.G7C12.Frozen = True
    Me.G7C12.HeaderText = "消費金額"
    Me.G7C12.Name = "G7C12"
    Me.G7C12.ReadOnly = True
    '
    'G7C02
    '
    Me.G7C02.DataPropertyName = "C02"
    Me.G7C02.HeaderText = "顧客代號"
    Me.G7C02.Name = "G7C02"
    Me.G7C02.ReadOnly = True
    '
    'G7C02N
    '
    Me.G7C02N.DataPropertyName = "C02N"
    Me.G7C02N.HeaderText = "顧客名稱"
    Me.G7C02N.Name = "G7C02N"
    Me.G7C02N.ReadOnly = True
    '
    'G7C05
    '
    Me.G7C05.DataPropertyName = "C05"
    Me.G7C05.HeaderText = "應追蹤日"
    Me.G7C05.Name = "G7C05"
    Me.G7C05.ReadOnly = True
    Me.G7C05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    Me.G7C05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
    '
    'G7C06
    '
    Me.G7C06.DataPropertyName = "C06"
    Me.G7C06.HeaderText = "已追蹤"
    Me.G7C06.Name = "G7C06"
    Me.G7C06.ReadOnly = True
    '
    'G7C07
    '
    Me.G7C07.DataPropertyName = "C07"
    Me.G7C07.HeaderText = "追蹤備註"
    Me.G7C07.Name = "G7C07"
    Me.G7C07.ReadOnly = True
    '
    'G7C11
    '
    Me.G7C11.DataPropertyName = "C11"
    Me.G7C11.HeaderText = "追蹤日"
    Me.G7C11.Name = "G7C11"
    Me.G7C11.ReadOnly = True
    '
    'G7SC
    '
    Me.G7SC.DataPropertyName = "SC"
    Me.G7SC.HeaderText = "來源"
    Me.G7SC.Name = "G7SC"
    Me.G7SC.ReadOnly = True
    '
    'G7A02
    '
    Me.G7A02.DataPropertyName = "A02"
    Me.G7A02.HeaderText = "序號"
    Me.G7A02.Name = "G7A02"
    Me.G7A02.ReadOnly = True
    '
    'panDate
    '
    Me.panDate.BackColor = System.Drawing.Color.Transparent
    Me.panDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.panDate.Controls.Add(Me.Label31)
    Me.panDate.Controls.Add(Me.ComboTrack7)
    Me.panDate.Controls.Add(Me.txtKW7)
    Me.panDate.Controls.Add(Me.Button5)
    Me.panDate.Controls.Add(Me.TxtDay2_7)
    Me.panDate.Controls.Add(Me.TxtDay1_7)
    Me.panDate.Controls.Add(Me.Label32)
    Me.panDate.Controls.Add(Me.Label15)
    Me.panDate.ForeColor = System.Drawing.Color.Black
    Me.panDate.Location = New System.Drawing.Point(3, 498)
    Me.panDate.Name = "panDate"
    Me.panDate.Size = New System.Drawing.Size(732, 43)
    Me.panDate.TabIndex = 984
    '
    'Label31
    '
    Me.Label31.BackColor = System.Drawing.Color.Transparent
    Me.Label31.ForeColor = System.Drawing.Color.Black
    Me.Label31.Location = New System.Drawing.Point(3, 9)
    Me.Label31.Name = "Label31"
    Me.Label31.Size = New System.Drawing.Size(87, 22)
    Me.Label31.TabIndex = 924
    Me.Label31.Text = "消費日期"
    Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ComboTrack7
    '
    Me.ComboTrack7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboTrack7.FormattingEnabled = True
    Me.ComboTrack7.Location = New System.Drawing.Point(467, 8)
    Me.ComboTrack7.Name = "ComboTrack7"
    Me.ComboTrack7.Size = New System.Drawing.Size(80, 24)
    Me.ComboTrack7.TabIndex = 923
    '
    'txtKW7
    '
    Me.txtKW7.Location = New System.Drawing.Point(385, 9)
    Me.txtKW7.Name = "txtKW7"
    Me.txtKW7.Size = New System.Drawing.Size(76, 22)
    Me.txtKW7.TabIndex = 364
    '
    'Button5
    '
    Me.Button5.Location = New System.Drawing.Point(553, 6)
    Me.Button5.Name = "Button5"
    Me.Button5.Size = New System.Drawing.Size(95, 31)
    Me.Button5.TabIndex = 362
    Me.Button5.Text = "重新查詢"
    Me.Button5.UseVisualStyleBackColor = True
    '
    'TxtDay2_7
    '
    Me.TxtDay2_7.Location = New System.Drawing.Point(197, 9)
    Me.TxtDay2_7.Name = "TxtDay2_7"
    Me.TxtDay2_7.Size = New System.Drawing.Size(79, 22)
    Me.TxtDay2_7.TabIndex = 360
    '
    'TxtDay1_7
    '
    Me.TxtDay1_7.Location = New System.Drawing.Point(92, 9)
    Me.TxtDay1_7.Name = "TxtDay1_7"
    Me.TxtDay1_7.Size = New System.Drawing.Size(79, 22)
    Me.TxtDay1_7.TabIndex = 359
    '
    'Label32
    '
    Me.Label32.BackColor = System.Drawing.Color.Transparent
    Me.Label32.ForeColor = System.Drawing.Color.Black
    Me.Label32.Location = New System.Drawing.Point(177, 12)
    Me.Label32.Name = "Label32"
    Me.Label32.Size = New System.Drawing.Size(20, 19)
    Me.Label32.TabIndex = 361
    Me.Label32.Text = "~"
    '
    'Label15
    '
    Me.Label15.BackColor = System.Drawing.Color.Transparent
    Me.Label15.ForeColor = System.Drawing.Color.Black
    Me.Label15.Location = New System.Drawing.Point(279, 8)
    Me.Label15.Name = "Label15"
    Me.Label15.Size = New System.Drawing.Size(100, 22)
    Me.Label15.TabIndex = 363
    Me.Label15.Text = "顧客關鍵字"
    Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'LinkLabel13
    '
    Me.LinkLabel13.ActiveLinkColor = System.Drawing.Color.Red
    Me.LinkLabel13.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LinkLabel13.ForeColor = System.Drawing.SystemColors.AppWorkspace
    Me.LinkLabel13.LinkColor = System.Drawing.Color.Navy
    Me.LinkLabel13.Location = New System.Drawing.Point(12, G2ColC04)
    Me.LinkLabel13.Name = "LinkLabel13"
    Me.LinkLabel13.Size = New System.Drawing.Size(52, 21)
    Me.LinkLabel13.TabIndex = 983
    Me.LinkLabel13.TabStop = True
    Me.LinkLabel13.Text = "匯入"
    Me.LinkLabel13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'LinkLabel19
    '
    Me.LinkLabel19.AutoSize = True
    Me.LinkLabel19.BackColor = System.Drawing.Color.Transparent
    Me.LinkLabel19.LinkColor = System.Drawing.Color.DarkRed
    Me.LinkLabel19.Location = New System.Drawing.Point(183, 12)
    Me.LinkLabel19.Name = "LinkLabel19"
    Me.LinkLabel19.Size = New System.Drawing.Size(15, 16)
    Me.LinkLabel19.TabIndex = 629
    Me.LinkLabel19.TabStop = True
    Me.LinkLabel19.Text = "?"
    '
    'ComboC777
    '
    Me.ComboC777.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboC777.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.ComboC777.FormattingEnabled = True
    Me.ComboC777.Location = New System.Drawing.Point(92, 7)
    Me.ComboC777.Name = "ComboC777"
    Me.ComboC777.Size = New System.Drawing.Size(87, 24)
    Me.ComboC777.TabIndex = 627
    '
    'LabC777
    '
    Me.LabC777.BackColor = System.Drawing.Color.Transparent
    Me.LabC777.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.LabC777.ForeColor = System.Drawing.Color.Black
    Me.LabC777.Location = New System.Drawing.Point(G2ColC04Name, 9)
    Me.LabC777.Name = "LabC777"
    Me.LabC777.Size = New System.Drawing.Size(77, 21)
    Me.LabC777.TabIndex = 628
    Me.LabC777.Text = "售後追蹤"
    Me.LabC777.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TabPage1
    '
    Me.TabPage1.BackgroundImage = My.Resources.Resources.bg1
    Me.TabPage1.Controls.Add(Me.Panel1)
    Me.TabPage1.Location = New System.Drawing.Point(4, 25)
    Me.TabPage1.Name = "TabPage1"
    Me.TabPage1.Size = New System.Drawing.Size(774, 556)
    Me.TabPage1.TabIndex = 3
    Me.TabPage1.Text = "其他規格"
    Me.TabPage1.UseVisualStyleBackColor = True
    '
    'Panel1
    '
    Me.Panel1.BackgroundImage = My.Resources.Resources.bg1
    Me.Panel1.Controls.Add(Me.DataGridViewX)
    Me.Panel1.Controls.Add(Me.Button6)
    Me.Panel1.Controls.Add(Me.lblcount)
    Me.Panel1.Location = New System.Drawing.Point(5, 3)
    Me.Panel1.Name = "Panel1"
    Me.Panel1.Size = New System.Drawing.Size(765, 553)
    Me.Panel1.TabIndex = 2
    '
    'DataGridViewX
    '
    Me.DataGridViewX.AllowUserToAddRows = False
    Me.DataGridViewX.AllowUserToDeleteRows = False
    Me.DataGridViewX.AllowUserToResizeRows = False
    Me.DataGridViewX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
    Me.DataGridViewX.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
    Me.DataGridViewX.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn14, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
    DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
    DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
    DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
    DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
    DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
    Me.DataGridViewX.DefaultCellStyle = DataGridViewCellStyle3
    Me.DataGridViewX.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
    Me.DataGridViewX.Location = New System.Drawing.Point(3, 8)
    Me.DataGridViewX.MultiSelect = False
    Me.DataGridViewX.Name = "DataGridViewX"
    Me.DataGridViewX.ReadOnly = True
    Me.DataGridViewX.RowTemplate.Height = 24
    Me.DataGridViewX.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
    Me.DataGridViewX.Size = New System.Drawing.Size(760, 492)
    Me.DataGridViewX.TabIndex = 976
    '
    'DataGridViewTextBoxColumn14
    '
    Me.DataGridViewTextBoxColumn14.DataPropertyName = "商品代碼"
    Me.DataGridViewTextBoxColumn14.Frozen = True
    Me.DataGridViewTextBoxColumn14.HeaderText = "商品代碼"
    Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
    Me.DataGridViewTextBoxColumn14.ReadOnly = True
    '
    'DataGridViewTextBoxColumn15
    '
    Me.DataGridViewTextBoxColumn15.DataPropertyName = "商品名稱"
    Me.DataGridViewTextBoxColumn15.Frozen = True
    Me.DataGridViewTextBoxColumn15.HeaderText = "規格名稱"
    Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
    Me.DataGridViewTextBoxColumn15.ReadOnly = True
    '
    'DataGridViewTextBoxColumn16
    '
    Me.DataGridViewTextBoxColumn16.DataPropertyName = "售價"
    Me.DataGridViewTextBoxColumn16.Frozen = True
    Me.DataGridViewTextBoxColumn16.HeaderText = "售價"
    Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
    Me.DataGridViewTextBoxColumn16.ReadOnly = True
    Me.DataGridViewTextBoxColumn16.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
    '
    'Button6
    '
    Me.Button6.BackColor = System.Drawing.Color.Transparent
    Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
    Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Button6.FlatAppearance.BorderSize = 0
    Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button6.ForeColor = System.Drawing.Color.Black
    Me.Button6.Location = New System.Drawing.Point(636, 506)
    Me.Button6.Name = "Button6"
    Me.Button6.Size = New System.Drawing.Size(126, 41)
    Me.Button6.TabIndex = 981
    Me.Button6.Text = "確定儲存"
    Me.Button6.UseVisualStyleBackColor = False
    '
    'lblcount
    '
    Me.lblcount.BackColor = System.Drawing.Color.Transparent
    Me.lblcount.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblcount.ForeColor = System.Drawing.Color.DarkRed
    Me.lblcount.Location = New System.Drawing.Point(3, 516)
    Me.lblcount.Name = "lblcount"
    Me.lblcount.Size = New System.Drawing.Size(627, 20)
    Me.lblcount.TabIndex = 977
    Me.lblcount.Text = "請點擊將【要儲存】的規格代碼變【藍色】，【不要儲存】的規格保留【白色】"
    Me.lblcount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
    '
    'Panel2
    '
    Me.Panel2.BackColor = System.Drawing.Color.Transparent
    Me.Panel2.Controls.Add(Me.Label14)
    Me.Panel2.Controls.Add(Me.Label12)
    Me.Panel2.Controls.Add(Me.Label11)
    Me.Panel2.Location = New System.Drawing.Point(250, 300)
    Me.Panel2.Name = "Panel2"
    Me.Panel2.Size = New System.Drawing.Size(228, 42)
    Me.Panel2.TabIndex = 980
    '
    'Label14
    '
    Me.Label14.BackColor = System.Drawing.Color.Transparent
    Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    Me.Label14.ForeColor = System.Drawing.Color.Black
    Me.Label14.Location = New System.Drawing.Point(140, 13)
    Me.Label14.Name = "Label14"
    Me.Label14.Size = New System.Drawing.Size(59, 23)
    Me.Label14.TabIndex = 129
    Me.Label14.Text = "0"
    '
    'Label12
    '
    Me.Label12.BackColor = System.Drawing.Color.Transparent
    Me.Label12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    Me.Label12.ForeColor = System.Drawing.Color.Black
    Me.Label12.Location = New System.Drawing.Point(93, 14)
    Me.Label12.Name = "Label12"
    Me.Label12.Size = New System.Drawing.Size(33, 23)
    Me.Label12.TabIndex = 128
    Me.Label12.Text = "/"
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.Transparent
    Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
    Me.Label11.ForeColor = System.Drawing.Color.Black
    Me.Label11.Location = New System.Drawing.Point(16, 13)
    Me.Label11.Name = "Label11"
    Me.Label11.Size = New System.Drawing.Size(65, 23)
    Me.Label11.TabIndex = 127
    Me.Label11.Text = "0"
    '
    'Label5
    '
    Me.Label5.BackColor = System.Drawing.Color.Transparent
    Me.Label5.ForeColor = System.Drawing.Color.Black
    Me.Label5.Location = New System.Drawing.Point(526, 39)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(69, 24)
    Me.Label5.TabIndex = 966
    Me.Label5.Text = "員工價"
    Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'TxtMoney_STAFF
    '
    Me.TxtMoney_STAFF.ForeColor = System.Drawing.Color.Black
    Me.TxtMoney_STAFF.Location = New System.Drawing.Point(598, 39)
    Me.TxtMoney_STAFF.Name = "TxtMoney_STAFF"
    Me.TxtMoney_STAFF.Size = New System.Drawing.Size(80, 22)
    Me.TxtMoney_STAFF.TabIndex = 967
    Me.TxtMoney_STAFF.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'Button1
    '
    Me.Button1.BackColor = System.Drawing.Color.Transparent
    Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
    Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.Button1.FlatAppearance.BorderSize = 0
    Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
    Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Button1.ForeColor = System.Drawing.Color.Black
    Me.Button1.Location = New System.Drawing.Point(696, 3)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(91, 62)
    Me.Button1.TabIndex = 952
    Me.Button1.Text = "關閉"
    Me.Button1.UseVisualStyleBackColor = False
    '
    'Label6
    '
    Me.Label6.BackColor = System.Drawing.Color.Transparent
    Me.Label6.ForeColor = System.Drawing.Color.Black
    Me.Label6.Location = New System.Drawing.Point(226, 12)
    Me.Label6.Name = "Label6"
    Me.Label6.Size = New System.Drawing.Size(83, 24)
    Me.Label6.TabIndex = 968
    Me.Label6.Text = "商品類別"
    Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'ComboC04
    '
    Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.ComboC04.ForeColor = System.Drawing.Color.Black
    Me.ComboC04.FormattingEnabled = True
    Me.ComboC04.Location = New System.Drawing.Point(310, 12)
    Me.ComboC04.Name = "ComboC04"
    Me.ComboC04.Size = New System.Drawing.Size(219, 24)
    Me.ComboC04.TabIndex = 969
    '
    'Labeltag
    '
    Me.Labeltag.BackColor = System.Drawing.Color.Transparent
    Me.Labeltag.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Labeltag.ForeColor = System.Drawing.Color.DarkRed
    Me.Labeltag.Location = New System.Drawing.Point(517, 65)
    Me.Labeltag.Name = "Labeltag"
    Me.Labeltag.Size = New System.Drawing.Size(34, 24)
    Me.Labeltag.TabIndex = 981
    Me.Labeltag.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.Labeltag.Visible = False
    '
    'frmItemWHALL
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.Color.DimGray
    Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
    Me.ClientSize = New System.Drawing.Size(792, 673)
    Me.ControlBox = False
    Me.Controls.Add(Me.Labelmsg3)
    Me.Controls.Add(Me.Panel2)
    Me.Controls.Add(Me.Labeltag)
    Me.Controls.Add(Me.ComboC04)
    Me.Controls.Add(Me.TxtMoney_STAFF)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.TabControl4)
    Me.Controls.Add(Me.TxtMoney)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.TxtC01)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.TxtA01)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label6)
    Me.Controls.Add(Me.Label5)
    Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.KeyPreview = True
    Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmItemWHALL"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "商品價格"
    CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabControl4.ResumeLayout(False)
    Me.TabPage12.ResumeLayout(False)
    Me.Panel1_1.ResumeLayout(False)
    Me.Panel1_1.PerformLayout()
    CType(Me.DataGridView0, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage13.ResumeLayout(False)
    Me.Panel1_2.ResumeLayout(False)
    Me.TabPage4.ResumeLayout(False)
    Me.Panel1_21.ResumeLayout(False)
    CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage14.ResumeLayout(False)
    Me.Panel1_3.ResumeLayout(False)
    Me.GroupBox2.ResumeLayout(False)
    CType(Me.DataGridViewT1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox1.ResumeLayout(False)
    CType(Me.DataGridViewT, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage2.ResumeLayout(False)
    Me.Panel1_4.ResumeLayout(False)
    Me.GroupBox3.ResumeLayout(False)
    CType(Me.DataGridViewC1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox4.ResumeLayout(False)
    CType(Me.DataGridViewC, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPage3.ResumeLayout(False)
    Me.TabPage3.PerformLayout()
    Me.Panel1_5.ResumeLayout(False)
    CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
    Me.panDate.ResumeLayout(False)
    Me.panDate.PerformLayout()
    Me.TabPage1.ResumeLayout(False)
    Me.Panel1.ResumeLayout(False)
    CType(Me.DataGridViewX, System.ComponentModel.ISupportInitialize).EndInit()
    Me.Panel2.ResumeLayout(False)
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub

End Class
