Partial Class frmItemAddBatch
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.btnUpdate = New System.Windows.Forms.Button()
        Me.Labelcount = New System.Windows.Forms.Label()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.CK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C58 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C48 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C59 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C27 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.num1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.s1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.s2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.o1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.o2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C56 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.C37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.btnDelAll = New System.Windows.Forms.Button()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.txtA01 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextA01 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboC35 = New System.Windows.Forms.ComboBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Panelx = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2X = New System.Windows.Forms.TextBox()
        Me.TextBox1X = New System.Windows.Forms.TextBox()
        Me.ComboBox1X = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboC137 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.btnQry = New System.Windows.Forms.Button()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TxtC01ref = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LinkImport = New System.Windows.Forms.LinkLabel()
        Me.LinkRemit = New System.Windows.Forms.LinkLabel()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Labelcount1 = New System.Windows.Forms.Label()
        Me.LinkLabC09 = New System.Windows.Forms.LinkLabel()
        Me.lkSupplier = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Panelx.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panOut1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC31
        '
        Me.TxtC31.Location = New System.Drawing.Point(220, 751)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(67, 22)
        Me.TxtC31.TabIndex = 191
        Me.TxtC31.TabStop = False
        Me.TxtC31.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(839, 626)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(137, 98)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 268
        Me.PictureBox1.TabStop = False
        '
        'btnUpdate
        '
        Me.btnUpdate.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnUpdate.FlatAppearance.BorderSize = 0
        Me.btnUpdate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnUpdate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnUpdate.ForeColor = System.Drawing.Color.Black
        Me.btnUpdate.Location = New System.Drawing.Point(874, 21)
        Me.btnUpdate.Name = "btnUpdate"
        Me.btnUpdate.Size = New System.Drawing.Size(121, 48)
        Me.btnUpdate.TabIndex = 195
        Me.btnUpdate.Text = "整批修改"
        Me.btnUpdate.UseVisualStyleBackColor = True
        '
        'Labelcount
        '
        Me.Labelcount.ForeColor = System.Drawing.Color.Black
        Me.Labelcount.Location = New System.Drawing.Point(598, 44)
        Me.Labelcount.Name = "Labelcount"
        Me.Labelcount.Size = New System.Drawing.Size(145, 24)
        Me.Labelcount.TabIndex = 282
        Me.Labelcount.Text = "目前查詢 共 0 筆"
        Me.Labelcount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoto
        '
        Me.txtPhoto.Location = New System.Drawing.Point(345, 760)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 284
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToResizeRows = False
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK, Me.A01, Me.C01, Me.C04, Me.C07, Me.C58, Me.C30, Me.C09, Me.C05, Me.C06, Me.Qty, Me.C34, Me.C48, Me.C59, Me.C27, Me.num1, Me.s1, Me.s2, Me.o1, Me.o2, Me.C56, Me.C37, Me.C36, Me.C38})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView4.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView4.Location = New System.Drawing.Point(7, 74)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.RowTemplate.Height = 24
        Me.DataGridView4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView4.Size = New System.Drawing.Size(989, 435)
        Me.DataGridView4.TabIndex = 190
        '
        'CK
        '
        Me.CK.DataPropertyName = "CK"
        Me.CK.FalseValue = "0"
        Me.CK.FillWeight = 25.0!
        Me.CK.Frozen = True
        Me.CK.HeaderText = "選"
        Me.CK.Name = "CK"
        Me.CK.TrueValue = "1"
        Me.CK.Width = 30
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.FillWeight = 90.0!
        Me.A01.Frozen = True
        Me.A01.HeaderText = "商品代碼"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        Me.A01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.A01.Width = 78
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.FillWeight = 200.0!
        Me.C01.Frozen = True
        Me.C01.HeaderText = "商品名稱"
        Me.C01.Name = "C01"
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C01.Width = 78
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "商品分類"
        Me.C04.Name = "C04"
        Me.C04.Width = 78
        '
        'C07
        '
        Me.C07.DataPropertyName = "C07"
        Me.C07.HeaderText = "單位"
        Me.C07.Name = "C07"
        Me.C07.Width = 46
        '
        'C58
        '
        Me.C58.DataPropertyName = "C58"
        Me.C58.HeaderText = "採購單位"
        Me.C58.Name = "C58"
        '
        'C30
        '
        Me.C30.DataPropertyName = "C30"
        Me.C30.HeaderText = "條碼"
        Me.C30.Name = "C30"
        Me.C30.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C30.Width = 46
        '
        'C09
        '
        Me.C09.DataPropertyName = "C09"
        Me.C09.FillWeight = 80.0!
        Me.C09.HeaderText = "售價"
        Me.C09.Name = "C09"
        Me.C09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C09.Width = 46
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.FillWeight = 90.0!
        Me.C05.HeaderText = "進貨價"
        Me.C05.Name = "C05"
        Me.C05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C05.Width = 62
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.FillWeight = 90.0!
        Me.C06.HeaderText = "員工價"
        Me.C06.Name = "C06"
        Me.C06.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C06.Width = 62
        '
        'Qty
        '
        Me.Qty.DataPropertyName = "Qty"
        Me.Qty.FillWeight = 65.0!
        Me.Qty.HeaderText = "庫存"
        Me.Qty.Name = "Qty"
        Me.Qty.ReadOnly = True
        Me.Qty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Qty.Width = 46
        '
        'C34
        '
        Me.C34.DataPropertyName = "C34"
        Me.C34.FillWeight = 80.0!
        Me.C34.HeaderText = "成本"
        Me.C34.Name = "C34"
        Me.C34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C34.Visible = False
        Me.C34.Width = 46
        '
        'C48
        '
        Me.C48.DataPropertyName = "C48"
        Me.C48.HeaderText = "採購建議"
        Me.C48.Name = "C48"
        Me.C48.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C48.Width = 97
        '
        'C59
        '
        Me.C59.DataPropertyName = "C59"
        Me.C59.HeaderText = "免稅商品"
        Me.C59.Name = "C59"
        '
        'C27
        '
        Me.C27.DataPropertyName = "C27"
        Me.C27.FalseValue = "0"
        Me.C27.FillWeight = 65.0!
        Me.C27.HeaderText = "失效"
        Me.C27.Name = "C27"
        Me.C27.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C27.TrueValue = "1"
        Me.C27.Width = 46
        '
        'num1
        '
        Me.num1.DataPropertyName = "num1"
        Me.num1.HeaderText = "num1"
        Me.num1.Name = "num1"
        Me.num1.Visible = False
        Me.num1.Width = 65
        '
        's1
        '
        Me.s1.DataPropertyName = "s1"
        Me.s1.HeaderText = "s1"
        Me.s1.Name = "s1"
        Me.s1.Visible = False
        Me.s1.Width = 47
        '
        's2
        '
        Me.s2.DataPropertyName = "s2"
        Me.s2.HeaderText = "s2"
        Me.s2.Name = "s2"
        Me.s2.Visible = False
        Me.s2.Width = 47
        '
        'o1
        '
        Me.o1.DataPropertyName = "o1"
        Me.o1.HeaderText = "o1"
        Me.o1.Name = "o1"
        Me.o1.Visible = False
        Me.o1.Width = 47
        '
        'o2
        '
        Me.o2.DataPropertyName = "o2"
        Me.o2.HeaderText = "o2"
        Me.o2.Name = "o2"
        Me.o2.Visible = False
        Me.o2.Width = 47
        '
        'C56
        '
        Me.C56.DataPropertyName = "C56"
        Me.C56.HeaderText = "補貨/安全量計算"
        Me.C56.Name = "C56"
        '
        'C37
        '
        Me.C37.DataPropertyName = "C37"
        Me.C37.HeaderText = "補貨點"
        Me.C37.Name = "C37"
        Me.C37.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C36
        '
        Me.C36.DataPropertyName = "C36"
        Me.C36.HeaderText = "安全存量"
        Me.C36.Name = "C36"
        Me.C36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C38
        '
        Me.C38.DataPropertyName = "C38"
        Me.C38.HeaderText = "備註"
        Me.C38.Name = "C38"
        Me.C38.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.C38.Visible = False
        '
        'btnDelAll
        '
        Me.btnDelAll.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnDelAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelAll.FlatAppearance.BorderSize = 0
        Me.btnDelAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAll.ForeColor = System.Drawing.Color.Black
        Me.btnDelAll.Location = New System.Drawing.Point(749, 21)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(121, 48)
        Me.btnDelAll.TabIndex = 200
        Me.btnDelAll.Text = "整批刪除"
        Me.btnDelAll.UseVisualStyleBackColor = True
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(668, 707)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(165, 20)
        Me.LinkLabel2.TabIndex = 374
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "使用整批修改刪除?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(7, 48)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(100, 20)
        Me.CheckBox1.TabIndex = 375
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "全選取"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'txtA01
        '
        Me.txtA01.Location = New System.Drawing.Point(113, 777)
        Me.txtA01.Name = "txtA01"
        Me.txtA01.Size = New System.Drawing.Size(88, 22)
        Me.txtA01.TabIndex = 376
        Me.txtA01.TabStop = False
        Me.txtA01.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(582, 800)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 23)
        Me.Label9.TabIndex = 379
        Me.Label9.Text = "代號"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'TextA01
        '
        Me.TextA01.Location = New System.Drawing.Point(643, 800)
        Me.TextA01.Name = "TextA01"
        Me.TextA01.Size = New System.Drawing.Size(157, 22)
        Me.TextA01.TabIndex = 380
        Me.TextA01.TabStop = False
        Me.TextA01.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboC35)
        Me.GroupBox1.Controls.Add(Me.TxtC02)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Panelx)
        Me.GroupBox1.Controls.Add(Me.ComboC137)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtC30)
        Me.GroupBox1.Controls.Add(Me.TxtC01)
        Me.GroupBox1.Controls.Add(Me.ComboC04)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.btnQry)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(9, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(993, 87)
        Me.GroupBox1.TabIndex = 385
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "第一步驟 >> 請先查詢"
        '
        'ComboC35
        '
        Me.ComboC35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC35.FormattingEnabled = True
        Me.ComboC35.Location = New System.Drawing.Point(704, 50)
        Me.ComboC35.Name = "ComboC35"
        Me.ComboC35.Size = New System.Drawing.Size(147, 24)
        Me.ComboC35.TabIndex = 441
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(103, 55)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(158, 22)
        Me.TxtC02.TabIndex = 438
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(56, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(44, 23)
        Me.Label4.TabIndex = 439
        Me.Label4.Text = "廠商"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panelx
        '
        Me.Panelx.BackColor = System.Drawing.Color.Transparent
        Me.Panelx.Controls.Add(Me.Label5)
        Me.Panelx.Controls.Add(Me.TextBox2X)
        Me.Panelx.Controls.Add(Me.TextBox1X)
        Me.Panelx.Controls.Add(Me.ComboBox1X)
        Me.Panelx.Controls.Add(Me.Label10)
        Me.Panelx.Location = New System.Drawing.Point(263, 49)
        Me.Panelx.Name = "Panelx"
        Me.Panelx.Size = New System.Drawing.Size(422, 29)
        Me.Panelx.TabIndex = 440
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(301, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 23)
        Me.Label5.TabIndex = 433
        Me.Label5.Text = "~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TextBox2X
        '
        Me.TextBox2X.Location = New System.Drawing.Point(321, 4)
        Me.TextBox2X.Name = "TextBox2X"
        Me.TextBox2X.Size = New System.Drawing.Size(86, 22)
        Me.TextBox2X.TabIndex = 178
        '
        'TextBox1X
        '
        Me.TextBox1X.Location = New System.Drawing.Point(211, 4)
        Me.TextBox1X.Name = "TextBox1X"
        Me.TextBox1X.Size = New System.Drawing.Size(86, 22)
        Me.TextBox1X.TabIndex = 177
        '
        'ComboBox1X
        '
        Me.ComboBox1X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1X.FormattingEnabled = True
        Me.ComboBox1X.Location = New System.Drawing.Point(95, 4)
        Me.ComboBox1X.Name = "ComboBox1X"
        Me.ComboBox1X.Size = New System.Drawing.Size(111, 24)
        Me.ComboBox1X.TabIndex = 170
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(43, 4)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 23)
        Me.Label10.TabIndex = 432
        Me.Label10.Text = "規格"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC137
        '
        Me.ComboC137.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC137.FormattingEnabled = True
        Me.ComboC137.Location = New System.Drawing.Point(704, 20)
        Me.ComboC137.Name = "ComboC137"
        Me.ComboC137.Size = New System.Drawing.Size(147, 24)
        Me.ComboC137.TabIndex = 436
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(658, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 23)
        Me.Label7.TabIndex = 435
        Me.Label7.Text = "排序"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC30
        '
        Me.TxtC30.Location = New System.Drawing.Point(520, 20)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(132, 22)
        Me.TxtC30.TabIndex = 181
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(358, 21)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(90, 22)
        Me.TxtC01.TabIndex = 180
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(103, 21)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(158, 24)
        Me.ComboC04.TabIndex = 177
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(269, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 23)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "關鍵字<┘"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(454, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(67, 23)
        Me.Label2.TabIndex = 178
        Me.Label2.Text = "條碼<┘"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(21, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 23)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "商品類別"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnQry
        '
        Me.btnQry.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnQry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQry.FlatAppearance.BorderSize = 0
        Me.btnQry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQry.ForeColor = System.Drawing.Color.Black
        Me.btnQry.Location = New System.Drawing.Point(862, 22)
        Me.btnQry.Name = "btnQry"
        Me.btnQry.Size = New System.Drawing.Size(120, 51)
        Me.btnQry.TabIndex = 170
        Me.btnQry.Text = "查詢"
        Me.btnQry.UseVisualStyleBackColor = True
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(121, 42)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(75, 18)
        Me.LinkLabel5.TabIndex = 939
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "匯入修改"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.panOut1)
        Me.GroupBox2.Controls.Add(Me.GroupBox3)
        Me.GroupBox2.Controls.Add(Me.Labelcount)
        Me.GroupBox2.Controls.Add(Me.btnDelAll)
        Me.GroupBox2.Controls.Add(Me.btnUpdate)
        Me.GroupBox2.Controls.Add(Me.CheckBox2)
        Me.GroupBox2.Controls.Add(Me.Panel2)
        Me.GroupBox2.Controls.Add(Me.DataGridView4)
        Me.GroupBox2.Controls.Add(Me.CheckBox1)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(9, 102)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(1002, 515)
        Me.GroupBox2.TabIndex = 386
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "第二步驟 >> 查出資料後,整批修改"
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.LinkLabel4)
        Me.panOut1.Controls.Add(Me.Button1)
        Me.panOut1.Controls.Add(Me.Button4)
        Me.panOut1.Controls.Add(Me.TxtC01ref)
        Me.panOut1.Location = New System.Drawing.Point(361, 294)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(266, 81)
        Me.panOut1.TabIndex = 937
        Me.panOut1.Visible = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.ForeColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.Location = New System.Drawing.Point(6, 13)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(175, 20)
        Me.LinkLabel4.TabIndex = 949
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "去除商品名稱內的描述"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(185, 40)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 35)
        Me.Button1.TabIndex = 950
        Me.Button1.Text = "去除"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(217, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(43, 30)
        Me.Button4.TabIndex = 559
        Me.Button4.Text = "X"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TxtC01ref
        '
        Me.TxtC01ref.ForeColor = System.Drawing.Color.Black
        Me.TxtC01ref.Location = New System.Drawing.Point(6, 46)
        Me.TxtC01ref.Name = "TxtC01ref"
        Me.TxtC01ref.Size = New System.Drawing.Size(175, 22)
        Me.TxtC01ref.TabIndex = 948
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.LinkImport)
        Me.GroupBox3.Controls.Add(Me.LinkRemit)
        Me.GroupBox3.Controls.Add(Me.TxtC04L)
        Me.GroupBox3.Controls.Add(Me.LinkLabel1)
        Me.GroupBox3.Controls.Add(Me.LinkLabel3)
        Me.GroupBox3.Controls.Add(Me.LinkLabel5)
        Me.GroupBox3.Location = New System.Drawing.Point(249, 10)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(220, 63)
        Me.GroupBox3.TabIndex = 943
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "批次工具"
        '
        'LinkImport
        '
        Me.LinkImport.BackColor = System.Drawing.Color.Transparent
        Me.LinkImport.ForeColor = System.Drawing.Color.Black
        Me.LinkImport.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkImport.Location = New System.Drawing.Point(201, 39)
        Me.LinkImport.Name = "LinkImport"
        Me.LinkImport.Size = New System.Drawing.Size(13, 24)
        Me.LinkImport.TabIndex = 941
        Me.LinkImport.TabStop = True
        Me.LinkImport.Text = "?"
        Me.LinkImport.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkRemit
        '
        Me.LinkRemit.BackColor = System.Drawing.Color.Transparent
        Me.LinkRemit.ForeColor = System.Drawing.Color.Black
        Me.LinkRemit.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkRemit.Location = New System.Drawing.Point(201, 16)
        Me.LinkRemit.Name = "LinkRemit"
        Me.LinkRemit.Size = New System.Drawing.Size(13, 24)
        Me.LinkRemit.TabIndex = 940
        Me.LinkRemit.TabStop = True
        Me.LinkRemit.Text = "?"
        Me.LinkRemit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC04L
        '
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(6, 19)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(73, 19)
        Me.TxtC04L.TabIndex = 433
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "條碼代入"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 42)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(107, 19)
        Me.LinkLabel1.TabIndex = 434
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "商品名稱批刪"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(121, 19)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(75, 18)
        Me.LinkLabel3.TabIndex = 938
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "匯出修改"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox2
        '
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(665, 22)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(78, 19)
        Me.CheckBox2.TabIndex = 388
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "全失效"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Location = New System.Drawing.Point(358, 193)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(319, 67)
        Me.Panel2.TabIndex = 387
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 37)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(298, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(140, 15)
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
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(665, 44)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 16)
        Me.Label6.TabIndex = 944
        Me.Label6.Text = "Label6"
        Me.Label6.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(693, 629)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(140, 74)
        Me.Label3.TabIndex = 387
        Me.Label3.Text = "    "
        Me.Label3.Visible = False
        '
        'Labelcount1
        '
        Me.Labelcount1.BackColor = System.Drawing.Color.Transparent
        Me.Labelcount1.ForeColor = System.Drawing.Color.Black
        Me.Labelcount1.Location = New System.Drawing.Point(13, 680)
        Me.Labelcount1.Name = "Labelcount1"
        Me.Labelcount1.Size = New System.Drawing.Size(30, 24)
        Me.Labelcount1.TabIndex = 388
        Me.Labelcount1.Text = "    "
        Me.Labelcount1.Visible = False
        '
        'LinkLabC09
        '
        Me.LinkLabC09.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC09.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC09.Location = New System.Drawing.Point(13, 626)
        Me.LinkLabC09.Name = "LinkLabC09"
        Me.LinkLabC09.Size = New System.Drawing.Size(96, 24)
        Me.LinkLabC09.TabIndex = 913
        Me.LinkLabC09.TabStop = True
        Me.LinkLabC09.Text = "售價策略"
        Me.LinkLabC09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabC09.Visible = False
        Me.LinkLabC09.VisitedLinkColor = System.Drawing.Color.White
        '
        'lkSupplier
        '
        Me.lkSupplier.BackColor = System.Drawing.Color.Transparent
        Me.lkSupplier.LinkColor = System.Drawing.Color.Navy
        Me.lkSupplier.Location = New System.Drawing.Point(13, 700)
        Me.lkSupplier.Name = "lkSupplier"
        Me.lkSupplier.Size = New System.Drawing.Size(183, 24)
        Me.lkSupplier.TabIndex = 918
        Me.lkSupplier.TabStop = True
        Me.lkSupplier.Text = "共有0家供應商"
        Me.lkSupplier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 300
        '
        'frmItemAddBatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.lkSupplier)
        Me.Controls.Add(Me.LinkLabC09)
        Me.Controls.Add(Me.Labelcount1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.TextA01)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtA01)
        Me.Controls.Add(Me.txtPhoto)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmItemAddBatch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品整批修改刪除"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panelx.ResumeLayout(False)
        Me.Panelx.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.panOut1.ResumeLayout(False)
        Me.panOut1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
