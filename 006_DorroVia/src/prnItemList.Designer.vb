Partial Class prnItemList
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CheckLine = New System.Windows.Forms.CheckBox()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtDay = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboStore = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.TL = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.rb庫存 = New System.Windows.Forms.RadioButton()
        Me.rb成本 = New System.Windows.Forms.RadioButton()
        Me.rb廠商 = New System.Windows.Forms.RadioButton()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.ComboWarehouse = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SNum = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.A01Item = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tf_inQy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.tf_outQy = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Whoby = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LabelCOST = New System.Windows.Forms.Label()
        Me.rbinout = New System.Windows.Forms.RadioButton()
        Me.LKItem = New System.Windows.Forms.LinkLabel()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.rb備貨 = New System.Windows.Forms.RadioButton()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboSales = New System.Windows.Forms.ComboBox()
        Me.LKB1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LKS = New System.Windows.Forms.LinkLabel()
        Me.LabelMEMO1 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.txtDay1 = New System.Windows.Forms.TextBox()
        Me.lblSMonth = New System.Windows.Forms.Label()
        Me.lblEMonth = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Labelps1 = New System.Windows.Forms.Label()
        Me.Labelps2 = New System.Windows.Forms.Label()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LabelC06 = New System.Windows.Forms.Label()
        Me.LabelC09 = New System.Windows.Forms.Label()
        Me.LabelC04 = New System.Windows.Forms.Label()
        Me.Linkbly = New System.Windows.Forms.LinkLabel()
        Me.ComboInvWHType = New System.Windows.Forms.ComboBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        'CheckLine
        Me.CheckLine.BackColor = System.Drawing.Color.Transparent
        Me.CheckLine.Checked = True
        Me.CheckLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckLine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLine.ForeColor = System.Drawing.Color.White
        Me.CheckLine.Location = New System.Drawing.Point(1289, 520)
        Me.CheckLine.Name = "CheckLine"
        Me.CheckLine.Size = New System.Drawing.Size(145, 22)
        Me.CheckLine.TabIndex = 356
        Me.CheckLine.Text = "分頁異常請打勾"
        Me.CheckLine.UseVisualStyleBackColor = False
        Me.CheckLine.Visible = False
        'TxtItem
        Me.TxtItem.Location = New System.Drawing.Point(89, 6)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.Size = New System.Drawing.Size(115, 22)
        Me.TxtItem.TabIndex = 256
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(-6, 4)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 24)
        Me.Label3.TabIndex = 251
        Me.Label3.Text = "商品代號"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(213, 49)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, 24)
        Me.Label2.TabIndex = 249
        Me.Label2.Text = " ~  今日"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TxtDay
        Me.TxtDay.BackColor = System.Drawing.Color.White
        Me.TxtDay.Location = New System.Drawing.Point(105, 79)
        Me.TxtDay.Name = "TxtDay"
        Me.TxtDay.ReadOnly = True
        Me.TxtDay.Size = New System.Drawing.Size(105, 22)
        Me.TxtDay.TabIndex = 255
        'Label9
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(-3, 49)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 24)
        Me.Label9.TabIndex = 248
        Me.Label9.Text = "日期"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboStore
        Me.ComboStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboStore.FormattingEnabled = True
        Me.ComboStore.Location = New System.Drawing.Point(840, 474)
        Me.ComboStore.Name = "ComboStore"
        Me.ComboStore.Size = New System.Drawing.Size(180, 24)
        Me.ComboStore.TabIndex = 244
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(754, 474)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 243
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(19, 293)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(274, 32)
        Me.ProgressBar1.TabIndex = 247
        Me.ProgressBar1.Visible = False
        'TL
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Navy
        Me.TL.Location = New System.Drawing.Point(17, 36)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(314, 48)
        Me.TL.TabIndex = 257
        Me.TL.Text = "商品代號"
        'LinkLabel1
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 300)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(56, 19)
        Me.LinkLabel1.TabIndex = 353
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "說明?"
        'rb庫存
        Me.rb庫存.BackColor = System.Drawing.Color.Transparent
        Me.rb庫存.Checked = True
        Me.rb庫存.Location = New System.Drawing.Point(23, 112)
        Me.rb庫存.Name = "rb庫存"
        Me.rb庫存.Size = New System.Drawing.Size(136, 20)
        Me.rb庫存.TabIndex = 354
        Me.rb庫存.TabStop = True
        Me.rb庫存.Text = "庫存異動紀錄"
        Me.rb庫存.UseVisualStyleBackColor = False
        'rb成本
        Me.rb成本.BackColor = System.Drawing.Color.Transparent
        Me.rb成本.Location = New System.Drawing.Point(23, 141)
        Me.rb成本.Name = "rb成本"
        Me.rb成本.Size = New System.Drawing.Size(136, 20)
        Me.rb成本.TabIndex = 355
        Me.rb成本.Text = "成本異動紀錄"
        Me.rb成本.UseVisualStyleBackColor = False
        'rb廠商
        Me.rb廠商.BackColor = System.Drawing.Color.Transparent
        Me.rb廠商.Location = New System.Drawing.Point(21, 194)
        Me.rb廠商.Name = "rb廠商"
        Me.rb廠商.Size = New System.Drawing.Size(118, 20)
        Me.rb廠商.TabIndex = 381
        Me.rb廠商.Text = "各廠商進價"
        Me.rb廠商.UseVisualStyleBackColor = False
        'LabWarehouse
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(-3, 18)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(93, 24)
        Me.LabWarehouse.TabIndex = 383
        Me.LabWarehouse.Text = "據點"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboWarehouse
        Me.ComboWarehouse.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboWarehouse.FormattingEnabled = True
        Me.ComboWarehouse.Location = New System.Drawing.Point(105, 18)
        Me.ComboWarehouse.Name = "ComboWarehouse"
        Me.ComboWarehouse.Size = New System.Drawing.Size(180, 24)
        Me.ComboWarehouse.TabIndex = 382
        'DataGridView1
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.A01, Me.A01N, Me.SNum, Me.C01, Me.C03, Me.C04, Me.A01Item, Me.tf_inQy, Me.tf_outQy, Me.Whoby})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView1.Location = New System.Drawing.Point(349, 9)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(570, 414)
        Me.DataGridView1.TabIndex = 384
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
        'A01
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "據點代碼"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        'A01N
        Me.A01N.DataPropertyName = "據點"
        Me.A01N.HeaderText = "據點"
        Me.A01N.Name = "A01N"
        Me.A01N.ReadOnly = True
        'SNum
        Me.SNum.DataPropertyName = "SNum"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SNum.DefaultCellStyle = DataGridViewCellStyle21
        Me.SNum.HeaderText = "月銷售量"
        Me.SNum.Name = "SNum"
        Me.SNum.ReadOnly = True
        Me.SNum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SNum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        'C01
        Me.C01.DataPropertyName = "庫存量"
        Me.C01.HeaderText = "庫存量"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        'C03
        Me.C03.DataPropertyName = "訂單未出"
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.C03.DefaultCellStyle = DataGridViewCellStyle22
        Me.C03.HeaderText = "訂單未出"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        'C04
        Me.C04.DataPropertyName = "採購未到"
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.C04.DefaultCellStyle = DataGridViewCellStyle23
        Me.C04.HeaderText = "採購未到"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        'A01Item
        Me.A01Item.DataPropertyName = "ItemCode"
        Me.A01Item.HeaderText = "A01Item"
        Me.A01Item.Name = "A01Item"
        Me.A01Item.ReadOnly = True
        'tf_inQy
        Me.tf_inQy.DataPropertyName = "tf_inQy"
        Me.tf_inQy.HeaderText = "調撥未入"
        Me.tf_inQy.Name = "tf_inQy"
        Me.tf_inQy.ReadOnly = True
        'tf_outQy
        Me.tf_outQy.DataPropertyName = "tf_outQy"
        Me.tf_outQy.HeaderText = "調撥未出"
        Me.tf_outQy.Name = "tf_outQy"
        Me.tf_outQy.ReadOnly = True
        'Whoby
        Me.Whoby.DataPropertyName = "Whoby"
        Me.Whoby.HeaderText = "Whoby"
        Me.Whoby.Name = "Whoby"
        Me.Whoby.ReadOnly = True
        'LabelCOST
        Me.LabelCOST.BackColor = System.Drawing.Color.Transparent
        Me.LabelCOST.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCOST.ForeColor = System.Drawing.Color.Black
        Me.LabelCOST.Location = New System.Drawing.Point(17, 107)
        Me.LabelCOST.Name = "LabelCOST"
        Me.LabelCOST.Size = New System.Drawing.Size(314, 24)
        Me.LabelCOST.TabIndex = 385
        Me.LabelCOST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'rbinout
        Me.rbinout.BackColor = System.Drawing.Color.Transparent
        Me.rbinout.Location = New System.Drawing.Point(173, 114)
        Me.rbinout.Name = "rbinout"
        Me.rbinout.Size = New System.Drawing.Size(120, 20)
        Me.rbinout.TabIndex = 386
        Me.rbinout.Text = "周轉日分析"
        Me.rbinout.UseVisualStyleBackColor = False
        'LKItem
        Me.LKItem.BackColor = System.Drawing.Color.Transparent
        Me.LKItem.LinkColor = System.Drawing.Color.Navy
        Me.LKItem.Location = New System.Drawing.Point(849, 468)
        Me.LKItem.Name = "LKItem"
        Me.LKItem.Size = New System.Drawing.Size(93, 24)
        Me.LKItem.TabIndex = 468
        Me.LKItem.TabStop = True
        Me.LKItem.Text = "商品代碼"
        Me.LKItem.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LKItem.Visible = False
        'lblPrice
        Me.lblPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblPrice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice.ForeColor = System.Drawing.Color.Black
        Me.lblPrice.Location = New System.Drawing.Point(17, 82)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(314, 24)
        Me.lblPrice.TabIndex = 469
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'rb備貨
        Me.rb備貨.BackColor = System.Drawing.Color.Transparent
        Me.rb備貨.Location = New System.Drawing.Point(173, 141)
        Me.rb備貨.Name = "rb備貨"
        Me.rb備貨.Size = New System.Drawing.Size(120, 20)
        Me.rb備貨.TabIndex = 470
        Me.rb備貨.Text = "備貨分析表"
        Me.rb備貨.UseVisualStyleBackColor = False
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(353, 436)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 24)
        Me.Label4.TabIndex = 471
        Me.Label4.Text = "銷量計算"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboSales
        Me.ComboSales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSales.FormattingEnabled = True
        Me.ComboSales.Location = New System.Drawing.Point(426, 436)
        Me.ComboSales.Name = "ComboSales"
        Me.ComboSales.Size = New System.Drawing.Size(87, 24)
        Me.ComboSales.TabIndex = 472
        'LKB1
        Me.LKB1.BackColor = System.Drawing.Color.Transparent
        Me.LKB1.LinkColor = System.Drawing.Color.Navy
        Me.LKB1.Location = New System.Drawing.Point(257, 7)
        Me.LKB1.Name = "LKB1"
        Me.LKB1.Size = New System.Drawing.Size(44, 24)
        Me.LKB1.TabIndex = 473
        Me.LKB1.TabStop = True
        Me.LKB1.Text = "管理"
        Me.LKB1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TxtC30
        Me.TxtC30.Location = New System.Drawing.Point(1055, 485)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(27, 22)
        Me.TxtC30.TabIndex = 474
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LKS)
        Me.GroupBox1.Controls.Add(Me.LabelMEMO1)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.Button1)
        Me.GroupBox1.Controls.Add(Me.txtDay1)
        Me.GroupBox1.Controls.Add(Me.rb庫存)
        Me.GroupBox1.Controls.Add(Me.rb成本)
        Me.GroupBox1.Controls.Add(Me.rb廠商)
        Me.GroupBox1.Controls.Add(Me.rbinout)
        Me.GroupBox1.Controls.Add(Me.rb備貨)
        Me.GroupBox1.Controls.Add(Me.TxtDay)
        Me.GroupBox1.Controls.Add(Me.LabWarehouse)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.ComboWarehouse)
        Me.GroupBox1.Controls.Add(Me.ProgressBar1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(15, 130)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(316, 330)
        Me.GroupBox1.TabIndex = 475
        Me.GroupBox1.TabStop = False
        'LKS
        Me.LKS.BackColor = System.Drawing.Color.Transparent
        Me.LKS.LinkColor = System.Drawing.Color.Navy
        Me.LKS.Location = New System.Drawing.Point(20, 194)
        Me.LKS.Name = "LKS"
        Me.LKS.Size = New System.Drawing.Size(119, 24)
        Me.LKS.TabIndex = 482
        Me.LKS.TabStop = True
        Me.LKS.Text = "各廠商進價"
        Me.LKS.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LabelMEMO1
        Me.LabelMEMO1.BackColor = System.Drawing.Color.Transparent
        Me.LabelMEMO1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMEMO1.ForeColor = System.Drawing.Color.DarkRed
        Me.LabelMEMO1.Location = New System.Drawing.Point(22, 220)
        Me.LabelMEMO1.Name = "LabelMEMO1"
        Me.LabelMEMO1.Size = New System.Drawing.Size(271, 63)
        Me.LabelMEMO1.TabIndex = 481
        'Button2
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(198, 292)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(87, 32)
        Me.Button2.TabIndex = 473
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        'Button1
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(105, 292)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(87, 32)
        Me.Button1.TabIndex = 472
        Me.Button1.Text = "執行"
        Me.Button1.UseVisualStyleBackColor = False
        'txtDay1
        Me.txtDay1.BackColor = System.Drawing.Color.White
        Me.txtDay1.Location = New System.Drawing.Point(105, 51)
        Me.txtDay1.Name = "txtDay1"
        Me.txtDay1.ReadOnly = True
        Me.txtDay1.Size = New System.Drawing.Size(105, 22)
        Me.txtDay1.TabIndex = 471
        'lblSMonth
        Me.lblSMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblSMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMonth.ForeColor = System.Drawing.Color.Black
        Me.lblSMonth.Location = New System.Drawing.Point(520, 436)
        Me.lblSMonth.Name = "lblSMonth"
        Me.lblSMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblSMonth.TabIndex = 476
        Me.lblSMonth.Text = "2000/01/01"
        Me.lblSMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblEMonth
        Me.lblEMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblEMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMonth.ForeColor = System.Drawing.Color.Black
        Me.lblEMonth.Location = New System.Drawing.Point(626, 436)
        Me.lblEMonth.Name = "lblEMonth"
        Me.lblEMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblEMonth.TabIndex = 477
        Me.lblEMonth.Text = "2000/01/01"
        Me.lblEMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(606, 436)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 24)
        Me.Label5.TabIndex = 478
        Me.Label5.Text = "~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Labelps1
        Me.Labelps1.BackColor = System.Drawing.Color.Transparent
        Me.Labelps1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelps1.ForeColor = System.Drawing.Color.Navy
        Me.Labelps1.Location = New System.Drawing.Point(353, 426)
        Me.Labelps1.Name = "Labelps1"
        Me.Labelps1.Size = New System.Drawing.Size(31, 25)
        Me.Labelps1.TabIndex = 479
        Me.Labelps1.Text = "ps1"
        Me.Labelps1.Visible = False
        'Labelps2
        Me.Labelps2.BackColor = System.Drawing.Color.Transparent
        Me.Labelps2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelps2.ForeColor = System.Drawing.Color.Navy
        Me.Labelps2.Location = New System.Drawing.Point(380, 424)
        Me.Labelps2.Name = "Labelps2"
        Me.Labelps2.Size = New System.Drawing.Size(31, 25)
        Me.Labelps2.TabIndex = 480
        Me.Labelps2.Text = "ps1"
        Me.Labelps2.Visible = False
        'lblimg
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblimg.Location = New System.Drawing.Point(328, 212)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 481
        Me.lblimg.Text = "資料讀取中..."
        Me.lblimg.Visible = False
        'LinkLabel2
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(210, 7)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(44, 24)
        Me.LinkLabel2.TabIndex = 482
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "售價"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LabelC06
        Me.LabelC06.BackColor = System.Drawing.Color.Transparent
        Me.LabelC06.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC06.ForeColor = System.Drawing.Color.Navy
        Me.LabelC06.Location = New System.Drawing.Point(353, 449)
        Me.LabelC06.Name = "LabelC06"
        Me.LabelC06.Size = New System.Drawing.Size(31, 25)
        Me.LabelC06.TabIndex = 483
        Me.LabelC06.Text = "ps1"
        Me.LabelC06.Visible = False
        'LabelC09
        Me.LabelC09.BackColor = System.Drawing.Color.Transparent
        Me.LabelC09.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC09.ForeColor = System.Drawing.Color.Navy
        Me.LabelC09.Location = New System.Drawing.Point(390, 441)
        Me.LabelC09.Name = "LabelC09"
        Me.LabelC09.Size = New System.Drawing.Size(31, 25)
        Me.LabelC09.TabIndex = 484
        Me.LabelC09.Text = "ps1"
        Me.LabelC09.Visible = False
        'LabelC04
        Me.LabelC04.BackColor = System.Drawing.Color.Transparent
        Me.LabelC04.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC04.ForeColor = System.Drawing.Color.Navy
        Me.LabelC04.Location = New System.Drawing.Point(406, 430)
        Me.LabelC04.Name = "LabelC04"
        Me.LabelC04.Size = New System.Drawing.Size(31, 25)
        Me.LabelC04.TabIndex = 485
        Me.LabelC04.Text = "ps1"
        Me.LabelC04.Visible = False
        'Linkbly
        Me.Linkbly.BackColor = System.Drawing.Color.Transparent
        Me.Linkbly.LinkColor = System.Drawing.Color.Navy
        Me.Linkbly.Location = New System.Drawing.Point(301, 7)
        Me.Linkbly.Name = "Linkbly"
        Me.Linkbly.Size = New System.Drawing.Size(44, 24)
        Me.Linkbly.TabIndex = 486
        Me.Linkbly.TabStop = True
        Me.Linkbly.Text = "加工"
        Me.Linkbly.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ComboInvWHType
        Me.ComboInvWHType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboInvWHType.FormattingEnabled = True
        Me.ComboInvWHType.Location = New System.Drawing.Point(715, 436)
        Me.ComboInvWHType.Name = "ComboInvWHType"
        Me.ComboInvWHType.Size = New System.Drawing.Size(141, 24)
        Me.ComboInvWHType.TabIndex = 487
        'prnItemList
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(930, 472)
        Me.Controls.Add(Me.ComboInvWHType)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblEMonth)
        Me.Controls.Add(Me.lblSMonth)
        Me.Controls.Add(Me.ComboSales)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Linkbly)
        Me.Controls.Add(Me.LabelC04)
        Me.Controls.Add(Me.LabelC09)
        Me.Controls.Add(Me.LabelC06)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.Labelps2)
        Me.Controls.Add(Me.Labelps1)
        Me.Controls.Add(Me.lblPrice)
        Me.Controls.Add(Me.LabelCOST)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.LKB1)
        Me.Controls.Add(Me.LKItem)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.CheckLine)
        Me.Controls.Add(Me.TxtItem)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboStore)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnItemList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品異動明細表"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
