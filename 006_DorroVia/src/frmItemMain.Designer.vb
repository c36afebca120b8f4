Partial Class frmItemMain
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.txtA01 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextA01 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboBoxOD = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ComboBox_ckStore = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.ComboBoxDATE = New System.Windows.Forms.ComboBox()
        Me.btnQry = New System.Windows.Forms.Button()
        Me.CkStock = New System.Windows.Forms.CheckBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboBoxTYPE = New System.Windows.Forms.ComboBox()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.LabelTYPE = New System.Windows.Forms.Label()
        Me.ComboSales = New System.Windows.Forms.ComboBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.LinkLabelDAY = New System.Windows.Forms.LinkLabel()
        Me.lblEMonth = New System.Windows.Forms.Label()
        Me.lblSMonth = New System.Windows.Forms.Label()
        Me.ComboC137 = New System.Windows.Forms.ComboBox()
        Me.lblSort = New System.Windows.Forms.Label()
        Me.DataRepeater1 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.D1ck_1 = New System.Windows.Forms.TextBox()
        Me.LinkLabDG1 = New System.Windows.Forms.LinkLabel()
        Me.lblPDATE = New System.Windows.Forms.LinkLabel()
        Me.lblSNum1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblSOdr = New System.Windows.Forms.Label()
        Me.lblSOdrT = New System.Windows.Forms.Label()
        Me.lblPname = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblPNum = New System.Windows.Forms.Label()
        Me.lblSNum = New System.Windows.Forms.Label()
        Me.lblSNum2 = New System.Windows.Forms.Label()
        Me.lblPNumT = New System.Windows.Forms.Label()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.PicItem = New System.Windows.Forms.PictureBox()
        Me.LKPID = New System.Windows.Forms.LinkLabel()
        Me.DataRepeater2 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.lblSNum1WH = New System.Windows.Forms.Label()
        Me.lblSOdrWH = New System.Windows.Forms.Label()
        Me.lblSOdrWHT = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblSNum2WH = New System.Windows.Forms.Label()
        Me.lblPNumWH = New System.Windows.Forms.Label()
        Me.lblSNumWH = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.lblPNumWHT = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblWHN = New System.Windows.Forms.Label()
        Me.lblWHN_ID = New System.Windows.Forms.Label()
        Me.DataRepeater3 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.D3ck_1 = New System.Windows.Forms.TextBox()
        Me.LinkLabDG3 = New System.Windows.Forms.LinkLabel()
        Me.lblPDATE_A = New System.Windows.Forms.LinkLabel()
        Me.lblSNum1_A = New System.Windows.Forms.LinkLabel()
        Me.lblSNum_A = New System.Windows.Forms.LinkLabel()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.lblPname_A = New System.Windows.Forms.LinkLabel()
        Me.lblPrice_A = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtPhoto_A = New System.Windows.Forms.TextBox()
        Me.LKPID_A = New System.Windows.Forms.LinkLabel()
        Me.PicItem_A = New System.Windows.Forms.PictureBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblSNum2_A = New System.Windows.Forms.Label()
        Me.lblSOdr_A = New System.Windows.Forms.LinkLabel()
        Me.lblPNum_A = New System.Windows.Forms.LinkLabel()
        Me.lblPNum_AT = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblSOdr_AT = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.LinkLabel()
        Me.Label_SHOW = New System.Windows.Forms.Label()
        Me.lblloading = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lkC137 = New System.Windows.Forms.LinkLabel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label_SHOW_ID = New System.Windows.Forms.Label()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtD2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblOutD = New System.Windows.Forms.Label()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.DataRepeater1.ItemTemplate.SuspendLayout()
        Me.DataRepeater1.SuspendLayout()
        CType(Me.PicItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataRepeater2.ItemTemplate.SuspendLayout()
        Me.DataRepeater2.SuspendLayout()
        Me.DataRepeater3.ItemTemplate.SuspendLayout()
        Me.DataRepeater3.SuspendLayout()
        CType(Me.PicItem_A, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOut.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC31
        '
        Me.TxtC31.ForeColor = System.Drawing.Color.Black
        Me.TxtC31.Location = New System.Drawing.Point(178, 626)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(67, 22)
        Me.TxtC31.TabIndex = 191
        Me.TxtC31.TabStop = False
        Me.TxtC31.Visible = False
        '
        'txtA01
        '
        Me.txtA01.ForeColor = System.Drawing.Color.Black
        Me.txtA01.Location = New System.Drawing.Point(71, 652)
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
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(540, 675)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 23)
        Me.Label9.TabIndex = 379
        Me.Label9.Text = "代號"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'TextA01
        '
        Me.TextA01.ForeColor = System.Drawing.Color.Black
        Me.TextA01.Location = New System.Drawing.Point(601, 675)
        Me.TextA01.Name = "TextA01"
        Me.TextA01.Size = New System.Drawing.Size(157, 22)
        Me.TextA01.TabIndex = 380
        Me.TextA01.TabStop = False
        Me.TextA01.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboBoxOD)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.ComboBox_ckStore)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.lkSort)
        Me.GroupBox1.Controls.Add(Me.ComboBoxDATE)
        Me.GroupBox1.Controls.Add(Me.btnQry)
        Me.GroupBox1.Controls.Add(Me.CkStock)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.ComboSort)
        Me.GroupBox1.Controls.Add(Me.TxtC01)
        Me.GroupBox1.Controls.Add(Me.ComboBoxTYPE)
        Me.GroupBox1.Controls.Add(Me.lblC02)
        Me.GroupBox1.Controls.Add(Me.TxtC02)
        Me.GroupBox1.Controls.Add(Me.ComboC04)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.LabelTYPE)
        Me.GroupBox1.Controls.Add(Me.ComboSales)
        Me.GroupBox1.Controls.Add(Me.LabWarehouse)
        Me.GroupBox1.Controls.Add(Me.LinkLabelDAY)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(9, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 87)
        Me.GroupBox1.TabIndex = 385
        Me.GroupBox1.TabStop = False
        '
        'ComboBoxOD
        '
        Me.ComboBoxOD.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxOD.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxOD.FormattingEnabled = True
        Me.ComboBoxOD.Location = New System.Drawing.Point(748, 22)
        Me.ComboBoxOD.Name = "ComboBoxOD"
        Me.ComboBoxOD.Size = New System.Drawing.Size(99, 24)
        Me.ComboBoxOD.TabIndex = 916
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(660, 23)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(86, 23)
        Me.Label3.TabIndex = 915
        Me.Label3.Text = "訂單未出"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_ckStore
        '
        Me.ComboBox_ckStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ckStore.ForeColor = System.Drawing.Color.Black
        Me.ComboBox_ckStore.FormattingEnabled = True
        Me.ComboBox_ckStore.Location = New System.Drawing.Point(869, 57)
        Me.ComboBox_ckStore.Name = "ComboBox_ckStore"
        Me.ComboBox_ckStore.Size = New System.Drawing.Size(122, 24)
        Me.ComboBox_ckStore.TabIndex = 914
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(364, 53)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(85, 23)
        Me.Label4.TabIndex = 439
        Me.Label4.Text = "供貨廠商"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkSort
        '
        Me.lkSort.ForeColor = System.Drawing.Color.Black
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(680, 53)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(66, 25)
        Me.lkSort.TabIndex = 484
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBoxDATE
        '
        Me.ComboBoxDATE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxDATE.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxDATE.FormattingEnabled = True
        Me.ComboBoxDATE.Location = New System.Drawing.Point(169, 52)
        Me.ComboBoxDATE.Name = "ComboBoxDATE"
        Me.ComboBoxDATE.Size = New System.Drawing.Size(105, 24)
        Me.ComboBoxDATE.TabIndex = 487
        '
        'btnQry
        '
        Me.btnQry.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnQry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQry.FlatAppearance.BorderSize = 0
        Me.btnQry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQry.ForeColor = System.Drawing.Color.Black
        Me.btnQry.Location = New System.Drawing.Point(869, 9)
        Me.btnQry.Name = "btnQry"
        Me.btnQry.Size = New System.Drawing.Size(97, 47)
        Me.btnQry.TabIndex = 170
        Me.btnQry.Text = "查詢"
        Me.btnQry.UseVisualStyleBackColor = True
        '
        'CkStock
        '
        Me.CkStock.BackColor = System.Drawing.Color.Transparent
        Me.CkStock.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkStock.ForeColor = System.Drawing.Color.Black
        Me.CkStock.Location = New System.Drawing.Point(852, 59)
        Me.CkStock.Name = "CkStock"
        Me.CkStock.Size = New System.Drawing.Size(101, 22)
        Me.CkStock.TabIndex = 486
        Me.CkStock.UseVisualStyleBackColor = False
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(970, 11)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(21, 44)
        Me.LinkLabel2.TabIndex = 485
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "說明"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.ForeColor = System.Drawing.Color.Black
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(748, 52)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(99, 24)
        Me.ComboSort.TabIndex = 483
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(386, 21)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(112, 22)
        Me.TxtC01.TabIndex = 180
        '
        'ComboBoxTYPE
        '
        Me.ComboBoxTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTYPE.ForeColor = System.Drawing.Color.Black
        Me.ComboBoxTYPE.FormattingEnabled = True
        Me.ComboBoxTYPE.Location = New System.Drawing.Point(93, 52)
        Me.ComboBoxTYPE.Name = "ComboBoxTYPE"
        Me.ComboBoxTYPE.Size = New System.Drawing.Size(75, 24)
        Me.ComboBoxTYPE.TabIndex = 442
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(535, 52)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(136, 24)
        Me.lblC02.TabIndex = 440
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(449, 53)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(83, 22)
        Me.TxtC02.TabIndex = 438
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.ForeColor = System.Drawing.Color.Black
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(93, 21)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(158, 24)
        Me.ComboC04.TabIndex = 177
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(257, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 23)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "商品關鍵字<┘"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(11, 21)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 23)
        Me.Label8.TabIndex = 176
        Me.Label8.Text = "商品類別"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTYPE
        '
        Me.LabelTYPE.BackColor = System.Drawing.Color.Transparent
        Me.LabelTYPE.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTYPE.ForeColor = System.Drawing.Color.Black
        Me.LabelTYPE.Location = New System.Drawing.Point(7, 53)
        Me.LabelTYPE.Name = "LabelTYPE"
        Me.LabelTYPE.Size = New System.Drawing.Size(83, 23)
        Me.LabelTYPE.TabIndex = 441
        Me.LabelTYPE.Text = "商品狀態"
        Me.LabelTYPE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSales
        '
        Me.ComboSales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSales.ForeColor = System.Drawing.Color.Black
        Me.ComboSales.FormattingEnabled = True
        Me.ComboSales.Location = New System.Drawing.Point(573, 22)
        Me.ComboSales.Name = "ComboSales"
        Me.ComboSales.Size = New System.Drawing.Size(73, 24)
        Me.ComboSales.TabIndex = 443
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(504, 23)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(70, 23)
        Me.LabWarehouse.TabIndex = 444
        Me.LabWarehouse.Text = "銷售月"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelDAY
        '
        Me.LinkLabelDAY.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelDAY.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabelDAY.Location = New System.Drawing.Point(276, 53)
        Me.LinkLabelDAY.Name = "LinkLabelDAY"
        Me.LinkLabelDAY.Size = New System.Drawing.Size(111, 25)
        Me.LinkLabelDAY.TabIndex = 488
        Me.LinkLabelDAY.TabStop = True
        Me.LinkLabelDAY.Tag = "0-9999"
        Me.LinkLabelDAY.Text = "日數:0~9999"
        Me.LinkLabelDAY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEMonth
        '
        Me.lblEMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblEMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMonth.ForeColor = System.Drawing.Color.Black
        Me.lblEMonth.Location = New System.Drawing.Point(482, 288)
        Me.lblEMonth.Name = "lblEMonth"
        Me.lblEMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblEMonth.TabIndex = 480
        Me.lblEMonth.Text = "2000/01/01"
        Me.lblEMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEMonth.Visible = False
        '
        'lblSMonth
        '
        Me.lblSMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblSMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMonth.ForeColor = System.Drawing.Color.Black
        Me.lblSMonth.Location = New System.Drawing.Point(378, 288)
        Me.lblSMonth.Name = "lblSMonth"
        Me.lblSMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblSMonth.TabIndex = 479
        Me.lblSMonth.Text = "2000/01/01"
        Me.lblSMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSMonth.Visible = False
        '
        'ComboC137
        '
        Me.ComboC137.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC137.ForeColor = System.Drawing.Color.Black
        Me.ComboC137.FormattingEnabled = True
        Me.ComboC137.Location = New System.Drawing.Point(903, 288)
        Me.ComboC137.Name = "ComboC137"
        Me.ComboC137.Size = New System.Drawing.Size(99, 24)
        Me.ComboC137.TabIndex = 444
        '
        'lblSort
        '
        Me.lblSort.BackColor = System.Drawing.Color.Transparent
        Me.lblSort.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSort.ForeColor = System.Drawing.Color.Black
        Me.lblSort.Location = New System.Drawing.Point(819, 290)
        Me.lblSort.Name = "lblSort"
        Me.lblSort.Size = New System.Drawing.Size(80, 23)
        Me.lblSort.TabIndex = 443
        Me.lblSort.Text = "規格排序"
        Me.lblSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataRepeater1
        '
        Me.DataRepeater1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataRepeater1.ItemHeaderVisible = False
        '
        'DataRepeater1.ItemTemplate
        '
        Me.DataRepeater1.ItemTemplate.BackColor = System.Drawing.Color.Transparent
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.D1ck_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LinkLabDG1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPDATE)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblSNum1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label7)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblSOdr)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblSOdrT)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPname)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label10)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label11)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPNum)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblSNum)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblSNum2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPNumT)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPrice)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label6)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.txtPhoto)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.PicItem)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LKPID)
        Me.DataRepeater1.ItemTemplate.Size = New System.Drawing.Size(342, 184)
        Me.DataRepeater1.Location = New System.Drawing.Point(12, 93)
        Me.DataRepeater1.Name = "DataRepeater1"
        Me.DataRepeater1.SelectionColor = System.Drawing.Color.LightGray
        Me.DataRepeater1.Size = New System.Drawing.Size(350, 637)
        Me.DataRepeater1.TabIndex = 386
        Me.DataRepeater1.Text = "DataRepeater1"
        '
        'D1ck_1
        '
        Me.D1ck_1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.D1ck_1.Location = New System.Drawing.Point(119, 126)
        Me.D1ck_1.Name = "D1ck_1"
        Me.D1ck_1.ReadOnly = True
        Me.D1ck_1.Size = New System.Drawing.Size(22, 22)
        Me.D1ck_1.TabIndex = 561
        Me.D1ck_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabDG1
        '
        Me.LinkLabDG1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabDG1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabDG1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabDG1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabDG1.Location = New System.Drawing.Point(116, 148)
        Me.LinkLabDG1.Name = "LinkLabDG1"
        Me.LinkLabDG1.Size = New System.Drawing.Size(25, 25)
        Me.LinkLabDG1.TabIndex = 560
        Me.LinkLabDG1.TabStop = True
        Me.LinkLabDG1.Text = "促"
        Me.LinkLabDG1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblPDATE
        '
        Me.lblPDATE.BackColor = System.Drawing.Color.Transparent
        Me.lblPDATE.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPDATE.ForeColor = System.Drawing.Color.Black
        Me.lblPDATE.LinkBehavior = System.Windows.Forms.LinkBehavior.AlwaysUnderline
        Me.lblPDATE.LinkColor = System.Drawing.Color.DarkRed
        Me.lblPDATE.Location = New System.Drawing.Point(6, 147)
        Me.lblPDATE.Name = "lblPDATE"
        Me.lblPDATE.Size = New System.Drawing.Size(68, 26)
        Me.lblPDATE.TabIndex = 278
        Me.lblPDATE.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSNum1
        '
        Me.lblSNum1.ForeColor = System.Drawing.Color.Black
        Me.lblSNum1.Location = New System.Drawing.Point(223, 79)
        Me.lblSNum1.Name = "lblSNum1"
        Me.lblSNum1.Size = New System.Drawing.Size(86, 25)
        Me.lblSNum1.TabIndex = 10
        Me.lblSNum1.Text = "99999"
        Me.lblSNum1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(148, 80)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 25)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "銷售量："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOdr
        '
        Me.lblSOdr.ForeColor = System.Drawing.Color.Black
        Me.lblSOdr.Location = New System.Drawing.Point(237, 131)
        Me.lblSOdr.Name = "lblSOdr"
        Me.lblSOdr.Size = New System.Drawing.Size(72, 25)
        Me.lblSOdr.TabIndex = 274
        Me.lblSOdr.Text = "99999999"
        Me.lblSOdr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOdrT
        '
        Me.lblSOdrT.ForeColor = System.Drawing.Color.Black
        Me.lblSOdrT.Location = New System.Drawing.Point(148, 131)
        Me.lblSOdrT.Name = "lblSOdrT"
        Me.lblSOdrT.Size = New System.Drawing.Size(88, 25)
        Me.lblSOdrT.TabIndex = 273
        Me.lblSOdrT.Text = "訂單未出："
        Me.lblSOdrT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPname
        '
        Me.lblPname.BackColor = System.Drawing.Color.DarkGray
        Me.lblPname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPname.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPname.ForeColor = System.Drawing.Color.Black
        Me.lblPname.Location = New System.Drawing.Point(3, 4)
        Me.lblPname.Name = "lblPname"
        Me.lblPname.Size = New System.Drawing.Size(314, 26)
        Me.lblPname.TabIndex = 0
        Me.lblPname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(148, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 25)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "銷售佔比："
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(287, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 25)
        Me.Label11.TabIndex = 272
        Me.Label11.Text = "%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(148, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 25)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "庫存量："
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPNum
        '
        Me.lblPNum.ForeColor = System.Drawing.Color.Black
        Me.lblPNum.Location = New System.Drawing.Point(237, 156)
        Me.lblPNum.Name = "lblPNum"
        Me.lblPNum.Size = New System.Drawing.Size(72, 25)
        Me.lblPNum.TabIndex = 8
        Me.lblPNum.Text = "99999999"
        Me.lblPNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSNum
        '
        Me.lblSNum.ForeColor = System.Drawing.Color.Black
        Me.lblSNum.Location = New System.Drawing.Point(237, 31)
        Me.lblSNum.Name = "lblSNum"
        Me.lblSNum.Size = New System.Drawing.Size(72, 25)
        Me.lblSNum.TabIndex = 7
        Me.lblSNum.Text = "99999999"
        Me.lblSNum.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSNum2
        '
        Me.lblSNum2.ForeColor = System.Drawing.Color.Black
        Me.lblSNum2.Location = New System.Drawing.Point(220, 104)
        Me.lblSNum2.Name = "lblSNum2"
        Me.lblSNum2.Size = New System.Drawing.Size(72, 25)
        Me.lblSNum2.TabIndex = 11
        Me.lblSNum2.Text = "100"
        Me.lblSNum2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPNumT
        '
        Me.lblPNumT.ForeColor = System.Drawing.Color.Black
        Me.lblPNumT.Location = New System.Drawing.Point(148, 156)
        Me.lblPNumT.Name = "lblPNumT"
        Me.lblPNumT.Size = New System.Drawing.Size(88, 25)
        Me.lblPNumT.TabIndex = 3
        Me.lblPNumT.Text = "採購未到："
        Me.lblPNumT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPrice
        '
        Me.lblPrice.ForeColor = System.Drawing.Color.Black
        Me.lblPrice.Location = New System.Drawing.Point(237, 56)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(72, 25)
        Me.lblPrice.TabIndex = 9
        Me.lblPrice.Text = "99999999"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(148, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(88, 25)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "售價："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(160, 145)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(146, 22)
        Me.txtPhoto.TabIndex = 270
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'PicItem
        '
        Me.PicItem.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PicItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicItem.Location = New System.Drawing.Point(1, 36)
        Me.PicItem.Name = "PicItem"
        Me.PicItem.Size = New System.Drawing.Size(143, 140)
        Me.PicItem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicItem.TabIndex = 271
        Me.PicItem.TabStop = False
        '
        'LKPID
        '
        Me.LKPID.ForeColor = System.Drawing.Color.Black
        Me.LKPID.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LKPID.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LKPID.Location = New System.Drawing.Point(6, 131)
        Me.LKPID.Name = "LKPID"
        Me.LKPID.Size = New System.Drawing.Size(117, 26)
        Me.LKPID.TabIndex = 1
        '
        'DataRepeater2
        '
        Me.DataRepeater2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataRepeater2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DataRepeater2.ItemHeaderVisible = False
        '
        'DataRepeater2.ItemTemplate
        '
        Me.DataRepeater2.ItemTemplate.BackColor = System.Drawing.Color.Transparent
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblSNum1WH)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblSOdrWH)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblSOdrWHT)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label16)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label12)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblSNum2WH)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblPNumWH)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblSNumWH)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label17)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblPNumWHT)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label20)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblWHN)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblWHN_ID)
        Me.DataRepeater2.ItemTemplate.Size = New System.Drawing.Size(160, 178)
        Me.DataRepeater2.LayoutStyle = Microsoft.VisualBasic.PowerPacks.DataRepeaterLayoutStyles.Horizontal
        Me.DataRepeater2.Location = New System.Drawing.Point(367, 95)
        Me.DataRepeater2.Name = "DataRepeater2"
        Me.DataRepeater2.SelectionColor = System.Drawing.Color.LightGray
        Me.DataRepeater2.Size = New System.Drawing.Size(635, 186)
        Me.DataRepeater2.TabIndex = 387
        Me.DataRepeater2.Text = "DataRepeater2"
        '
        'lblSNum1WH
        '
        Me.lblSNum1WH.ForeColor = System.Drawing.Color.Black
        Me.lblSNum1WH.Location = New System.Drawing.Point(78, 52)
        Me.lblSNum1WH.Name = "lblSNum1WH"
        Me.lblSNum1WH.Size = New System.Drawing.Size(79, 25)
        Me.lblSNum1WH.TabIndex = 20
        Me.lblSNum1WH.Text = "99999"
        Me.lblSNum1WH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOdrWH
        '
        Me.lblSOdrWH.ForeColor = System.Drawing.Color.Black
        Me.lblSOdrWH.Location = New System.Drawing.Point(82, 103)
        Me.lblSOdrWH.Name = "lblSOdrWH"
        Me.lblSOdrWH.Size = New System.Drawing.Size(76, 25)
        Me.lblSOdrWH.TabIndex = 276
        Me.lblSOdrWH.Text = "99999999"
        Me.lblSOdrWH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOdrWHT
        '
        Me.lblSOdrWHT.ForeColor = System.Drawing.Color.Black
        Me.lblSOdrWHT.Location = New System.Drawing.Point(2, 103)
        Me.lblSOdrWHT.Name = "lblSOdrWHT"
        Me.lblSOdrWHT.Size = New System.Drawing.Size(88, 25)
        Me.lblSOdrWHT.TabIndex = 275
        Me.lblSOdrWHT.Text = "訂單未出："
        Me.lblSOdrWHT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(2, 77)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 25)
        Me.Label16.TabIndex = 16
        Me.Label16.Text = "銷售佔比："
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(137, 77)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 25)
        Me.Label12.TabIndex = 273
        Me.Label12.Text = "%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSNum2WH
        '
        Me.lblSNum2WH.ForeColor = System.Drawing.Color.Black
        Me.lblSNum2WH.Location = New System.Drawing.Point(73, 77)
        Me.lblSNum2WH.Name = "lblSNum2WH"
        Me.lblSNum2WH.Size = New System.Drawing.Size(68, 25)
        Me.lblSNum2WH.TabIndex = 21
        Me.lblSNum2WH.Text = "100"
        Me.lblSNum2WH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPNumWH
        '
        Me.lblPNumWH.ForeColor = System.Drawing.Color.Black
        Me.lblPNumWH.Location = New System.Drawing.Point(82, 128)
        Me.lblPNumWH.Name = "lblPNumWH"
        Me.lblPNumWH.Size = New System.Drawing.Size(76, 25)
        Me.lblPNumWH.TabIndex = 18
        Me.lblPNumWH.Text = "99999999"
        Me.lblPNumWH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSNumWH
        '
        Me.lblSNumWH.ForeColor = System.Drawing.Color.Black
        Me.lblSNumWH.Location = New System.Drawing.Point(83, 28)
        Me.lblSNumWH.Name = "lblSNumWH"
        Me.lblSNumWH.Size = New System.Drawing.Size(76, 25)
        Me.lblSNumWH.TabIndex = 17
        Me.lblSNumWH.Text = "99999999"
        Me.lblSNumWH.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(2, 52)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(88, 25)
        Me.Label17.TabIndex = 15
        Me.Label17.Text = "銷售量："
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPNumWHT
        '
        Me.lblPNumWHT.ForeColor = System.Drawing.Color.Black
        Me.lblPNumWHT.Location = New System.Drawing.Point(2, 128)
        Me.lblPNumWHT.Name = "lblPNumWHT"
        Me.lblPNumWHT.Size = New System.Drawing.Size(88, 25)
        Me.lblPNumWHT.TabIndex = 13
        Me.lblPNumWHT.Text = "採購未到："
        Me.lblPNumWHT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(3, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(88, 25)
        Me.Label20.TabIndex = 12
        Me.Label20.Text = "庫存量："
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWHN
        '
        Me.lblWHN.BackColor = System.Drawing.Color.Transparent
        Me.lblWHN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWHN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHN.ForeColor = System.Drawing.Color.Black
        Me.lblWHN.Location = New System.Drawing.Point(6, 0)
        Me.lblWHN.Name = "lblWHN"
        Me.lblWHN.Size = New System.Drawing.Size(148, 26)
        Me.lblWHN.TabIndex = 0
        Me.lblWHN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWHN_ID
        '
        Me.lblWHN_ID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHN_ID.ForeColor = System.Drawing.Color.Black
        Me.lblWHN_ID.Location = New System.Drawing.Point(32, 41)
        Me.lblWHN_ID.Name = "lblWHN_ID"
        Me.lblWHN_ID.Size = New System.Drawing.Size(84, 29)
        Me.lblWHN_ID.TabIndex = 274
        Me.lblWHN_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWHN_ID.Visible = False
        '
        'DataRepeater3
        '
        Me.DataRepeater3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataRepeater3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.DataRepeater3.ItemHeaderVisible = False
        '
        'DataRepeater3.ItemTemplate
        '
        Me.DataRepeater3.ItemTemplate.BackColor = System.Drawing.Color.Transparent
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.D3ck_1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LinkLabDG3)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPDATE_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblSNum1_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblSNum_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label25)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPname_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPrice_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label13)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.txtPhoto_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LKPID_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.PicItem_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label14)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblSNum2_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblSOdr_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPNum_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPNum_AT)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label23)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblSOdr_AT)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label28)
        Me.DataRepeater3.ItemTemplate.Size = New System.Drawing.Size(159, 355)
        Me.DataRepeater3.LayoutStyle = Microsoft.VisualBasic.PowerPacks.DataRepeaterLayoutStyles.Horizontal
        Me.DataRepeater3.Location = New System.Drawing.Point(368, 367)
        Me.DataRepeater3.Name = "DataRepeater3"
        Me.DataRepeater3.Size = New System.Drawing.Size(635, 363)
        Me.DataRepeater3.TabIndex = 388
        Me.DataRepeater3.Text = "DataRepeater3"
        '
        'D3ck_1
        '
        Me.D3ck_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.D3ck_1.Location = New System.Drawing.Point(119, 106)
        Me.D3ck_1.Name = "D3ck_1"
        Me.D3ck_1.ReadOnly = True
        Me.D3ck_1.Size = New System.Drawing.Size(22, 22)
        Me.D3ck_1.TabIndex = 562
        Me.D3ck_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabDG3
        '
        Me.LinkLabDG3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabDG3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LinkLabDG3.ForeColor = System.Drawing.Color.Black
        Me.LinkLabDG3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabDG3.Location = New System.Drawing.Point(115, 128)
        Me.LinkLabDG3.Name = "LinkLabDG3"
        Me.LinkLabDG3.Size = New System.Drawing.Size(25, 25)
        Me.LinkLabDG3.TabIndex = 561
        Me.LinkLabDG3.TabStop = True
        Me.LinkLabDG3.Text = "促"
        Me.LinkLabDG3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblPDATE_A
        '
        Me.lblPDATE_A.BackColor = System.Drawing.Color.Transparent
        Me.lblPDATE_A.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPDATE_A.ForeColor = System.Drawing.Color.Black
        Me.lblPDATE_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPDATE_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPDATE_A.Location = New System.Drawing.Point(7, 123)
        Me.lblPDATE_A.Name = "lblPDATE_A"
        Me.lblPDATE_A.Size = New System.Drawing.Size(35, 26)
        Me.lblPDATE_A.TabIndex = 289
        Me.lblPDATE_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSNum1_A
        '
        Me.lblSNum1_A.ForeColor = System.Drawing.Color.Black
        Me.lblSNum1_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblSNum1_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSNum1_A.Location = New System.Drawing.Point(85, 277)
        Me.lblSNum1_A.Name = "lblSNum1_A"
        Me.lblSNum1_A.Size = New System.Drawing.Size(66, 25)
        Me.lblSNum1_A.TabIndex = 283
        Me.lblSNum1_A.TabStop = True
        Me.lblSNum1_A.Text = "99999"
        Me.lblSNum1_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSNum_A
        '
        Me.lblSNum_A.ForeColor = System.Drawing.Color.Black
        Me.lblSNum_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblSNum_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSNum_A.Location = New System.Drawing.Point(88, 222)
        Me.lblSNum_A.Name = "lblSNum_A"
        Me.lblSNum_A.Size = New System.Drawing.Size(64, 25)
        Me.lblSNum_A.TabIndex = 286
        Me.lblSNum_A.TabStop = True
        Me.lblSNum_A.Text = "99999999"
        Me.lblSNum_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(6, 222)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 25)
        Me.Label25.TabIndex = 12
        Me.Label25.Text = "庫存量："
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPname_A
        '
        Me.lblPname_A.BackColor = System.Drawing.Color.Transparent
        Me.lblPname_A.ForeColor = System.Drawing.Color.Black
        Me.lblPname_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPname_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPname_A.Location = New System.Drawing.Point(3, 159)
        Me.lblPname_A.Name = "lblPname_A"
        Me.lblPname_A.Size = New System.Drawing.Size(150, 63)
        Me.lblPname_A.TabIndex = 282
        Me.lblPname_A.TabStop = True
        Me.lblPname_A.Text = "LinkLabel1"
        '
        'lblPrice_A
        '
        Me.lblPrice_A.ForeColor = System.Drawing.Color.Black
        Me.lblPrice_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPrice_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPrice_A.Location = New System.Drawing.Point(88, 248)
        Me.lblPrice_A.Name = "lblPrice_A"
        Me.lblPrice_A.Size = New System.Drawing.Size(64, 25)
        Me.lblPrice_A.TabIndex = 287
        Me.lblPrice_A.TabStop = True
        Me.lblPrice_A.Text = "99999999"
        Me.lblPrice_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 304)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(88, 25)
        Me.Label13.TabIndex = 16
        Me.Label13.Text = "銷售佔比："
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPhoto_A
        '
        Me.txtPhoto_A.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto_A.Location = New System.Drawing.Point(6, 407)
        Me.txtPhoto_A.Name = "txtPhoto_A"
        Me.txtPhoto_A.Size = New System.Drawing.Size(146, 22)
        Me.txtPhoto_A.TabIndex = 278
        Me.txtPhoto_A.TabStop = False
        Me.txtPhoto_A.Visible = False
        '
        'LKPID_A
        '
        Me.LKPID_A.ForeColor = System.Drawing.Color.Black
        Me.LKPID_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LKPID_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LKPID_A.Location = New System.Drawing.Point(-1, -1)
        Me.LKPID_A.Name = "LKPID_A"
        Me.LKPID_A.Size = New System.Drawing.Size(152, 26)
        Me.LKPID_A.TabIndex = 277
        Me.LKPID_A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PicItem_A
        '
        Me.PicItem_A.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PicItem_A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicItem_A.Location = New System.Drawing.Point(2, 28)
        Me.PicItem_A.Name = "PicItem_A"
        Me.PicItem_A.Size = New System.Drawing.Size(143, 126)
        Me.PicItem_A.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicItem_A.TabIndex = 274
        Me.PicItem_A.TabStop = False
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(130, 305)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(22, 25)
        Me.Label14.TabIndex = 273
        Me.Label14.Text = "%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSNum2_A
        '
        Me.lblSNum2_A.ForeColor = System.Drawing.Color.Black
        Me.lblSNum2_A.Location = New System.Drawing.Point(74, 304)
        Me.lblSNum2_A.Name = "lblSNum2_A"
        Me.lblSNum2_A.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblSNum2_A.Size = New System.Drawing.Size(60, 25)
        Me.lblSNum2_A.TabIndex = 21
        Me.lblSNum2_A.Text = "100"
        Me.lblSNum2_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOdr_A
        '
        Me.lblSOdr_A.ForeColor = System.Drawing.Color.Black
        Me.lblSOdr_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblSOdr_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSOdr_A.Location = New System.Drawing.Point(88, 329)
        Me.lblSOdr_A.Name = "lblSOdr_A"
        Me.lblSOdr_A.Size = New System.Drawing.Size(64, 25)
        Me.lblSOdr_A.TabIndex = 284
        Me.lblSOdr_A.TabStop = True
        Me.lblSOdr_A.Text = "99999999"
        Me.lblSOdr_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPNum_A
        '
        Me.lblPNum_A.ForeColor = System.Drawing.Color.Black
        Me.lblPNum_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPNum_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPNum_A.Location = New System.Drawing.Point(88, 354)
        Me.lblPNum_A.Name = "lblPNum_A"
        Me.lblPNum_A.Size = New System.Drawing.Size(64, 25)
        Me.lblPNum_A.TabIndex = 285
        Me.lblPNum_A.TabStop = True
        Me.lblPNum_A.Text = "99999999"
        Me.lblPNum_A.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPNum_AT
        '
        Me.lblPNum_AT.ForeColor = System.Drawing.Color.Black
        Me.lblPNum_AT.Location = New System.Drawing.Point(6, 354)
        Me.lblPNum_AT.Name = "lblPNum_AT"
        Me.lblPNum_AT.Size = New System.Drawing.Size(88, 25)
        Me.lblPNum_AT.TabIndex = 13
        Me.lblPNum_AT.Text = "採購未到："
        Me.lblPNum_AT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(1, 277)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(93, 25)
        Me.Label23.TabIndex = 15
        Me.Label23.Text = "銷售量："
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSOdr_AT
        '
        Me.lblSOdr_AT.ForeColor = System.Drawing.Color.Black
        Me.lblSOdr_AT.Location = New System.Drawing.Point(6, 329)
        Me.lblSOdr_AT.Name = "lblSOdr_AT"
        Me.lblSOdr_AT.Size = New System.Drawing.Size(88, 25)
        Me.lblSOdr_AT.TabIndex = 280
        Me.lblSOdr_AT.Text = "訂單未出："
        Me.lblSOdr_AT.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label28
        '
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.Label28.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label28.Location = New System.Drawing.Point(34, 248)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(60, 25)
        Me.Label28.TabIndex = 290
        Me.Label28.TabStop = True
        Me.Label28.Text = "售價："
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_SHOW
        '
        Me.Label_SHOW.BackColor = System.Drawing.Color.Transparent
        Me.Label_SHOW.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SHOW.ForeColor = System.Drawing.Color.Black
        Me.Label_SHOW.Location = New System.Drawing.Point(368, 285)
        Me.Label_SHOW.Name = "Label_SHOW"
        Me.Label_SHOW.Size = New System.Drawing.Size(382, 32)
        Me.Label_SHOW.TabIndex = 442
        Me.Label_SHOW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblloading
        '
        Me.lblloading.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblloading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblloading.ForeColor = System.Drawing.Color.Black
        Me.lblloading.Location = New System.Drawing.Point(447, 291)
        Me.lblloading.Name = "lblloading"
        Me.lblloading.Size = New System.Drawing.Size(171, 20)
        Me.lblloading.TabIndex = 554
        Me.lblloading.Text = "資料處理中，請稍後..."
        Me.lblloading.Visible = False
        '
        'lkC137
        '
        Me.lkC137.BackColor = System.Drawing.Color.Transparent
        Me.lkC137.ForeColor = System.Drawing.Color.Black
        Me.lkC137.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkC137.Location = New System.Drawing.Point(798, 287)
        Me.lkC137.Name = "lkC137"
        Me.lkC137.Size = New System.Drawing.Size(101, 25)
        Me.lkC137.TabIndex = 555
        Me.lkC137.TabStop = True
        Me.lkC137.Text = "規格排序A~Z"
        Me.lkC137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(982, 366)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 556
        Me.DataGridView1.Visible = False
        '
        'Label_SHOW_ID
        '
        Me.Label_SHOW_ID.BackColor = System.Drawing.Color.Transparent
        Me.Label_SHOW_ID.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SHOW_ID.ForeColor = System.Drawing.Color.Black
        Me.Label_SHOW_ID.Location = New System.Drawing.Point(765, 285)
        Me.Label_SHOW_ID.Name = "Label_SHOW_ID"
        Me.Label_SHOW_ID.Size = New System.Drawing.Size(33, 32)
        Me.Label_SHOW_ID.TabIndex = 557
        Me.Label_SHOW_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_SHOW_ID.Visible = False
        '
        'panOut
        '
        Me.panOut.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.Label15)
        Me.panOut.Controls.Add(Me.txtD2)
        Me.panOut.Controls.Add(Me.Label5)
        Me.panOut.Controls.Add(Me.btnOut2)
        Me.panOut.Controls.Add(Me.Button1)
        Me.panOut.Controls.Add(Me.lblOutD)
        Me.panOut.Controls.Add(Me.txtD1)
        Me.panOut.Location = New System.Drawing.Point(285, 77)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(273, 123)
        Me.panOut.TabIndex = 558
        Me.panOut.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(163, 72)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(26, 25)
        Me.Label15.TabIndex = 357
        Me.Label15.Text = "日"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtD2
        '
        Me.txtD2.Location = New System.Drawing.Point(108, 74)
        Me.txtD2.Name = "txtD2"
        Me.txtD2.Size = New System.Drawing.Size(53, 22)
        Me.txtD2.TabIndex = 355
        Me.txtD2.Text = "9999"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(65, 72)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 25)
        Me.Label5.TabIndex = 356
        Me.Label5.Text = "日 ~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOut2
        '
        Me.btnOut2.BackColor = System.Drawing.Color.Transparent
        Me.btnOut2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut2.FlatAppearance.BorderSize = 0
        Me.btnOut2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut2.ForeColor = System.Drawing.Color.Black
        Me.btnOut2.Location = New System.Drawing.Point(200, 70)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(65, 38)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "確定"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(234, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(31, 36)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'lblOutD
        '
        Me.lblOutD.BackColor = System.Drawing.Color.Transparent
        Me.lblOutD.ForeColor = System.Drawing.Color.Black
        Me.lblOutD.Location = New System.Drawing.Point(10, 12)
        Me.lblOutD.Name = "lblOutD"
        Me.lblOutD.Size = New System.Drawing.Size(218, 52)
        Me.lblOutD.TabIndex = 212
        '
        'txtD1
        '
        Me.txtD1.Location = New System.Drawing.Point(9, 74)
        Me.txtD1.Name = "txtD1"
        Me.txtD1.Size = New System.Drawing.Size(53, 22)
        Me.txtD1.TabIndex = 350
        Me.txtD1.Text = "0"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.TextBox2)
        Me.Panel1.Controls.Add(Me.LinkLabel5)
        Me.Panel1.Controls.Add(Me.LinkLabel4)
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.LinkLabel1)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.LinkLabel6)
        Me.Panel1.Location = New System.Drawing.Point(368, 320)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(635, 41)
        Me.Panel1.TabIndex = 559
        '
        'TextBox2
        '
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(212, 26)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(79, 22)
        Me.TextBox2.TabIndex = 561
        Me.TextBox2.Visible = False
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel5.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel5.Location = New System.Drawing.Point(369, 7)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(45, 25)
        Me.LinkLabel5.TabIndex = 559
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "編輯"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.Location = New System.Drawing.Point(4, 7)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(101, 25)
        Me.LinkLabel4.TabIndex = 558
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "庫存圖網址: "
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel3.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel3.Location = New System.Drawing.Point(197, 7)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(168, 25)
        Me.LinkLabel3.TabIndex = 557
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "依商品名稱關鍵字產生"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel1.Location = New System.Drawing.Point(103, 7)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(93, 25)
        Me.LinkLabel1.TabIndex = 556
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "依代碼產生"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(109, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(79, 22)
        Me.TextBox1.TabIndex = 439
        Me.TextBox1.Visible = False
        '
        'LinkLabel6
        '
        Me.LinkLabel6.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel6.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel6.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel6.Location = New System.Drawing.Point(416, 3)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(20, 30)
        Me.LinkLabel6.TabIndex = 560
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "?"
        Me.LinkLabel6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmItemMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.lkC137)
        Me.Controls.Add(Me.ComboC137)
        Me.Controls.Add(Me.lblSort)
        Me.Controls.Add(Me.lblloading)
        Me.Controls.Add(Me.DataRepeater3)
        Me.Controls.Add(Me.lblEMonth)
        Me.Controls.Add(Me.lblSMonth)
        Me.Controls.Add(Me.DataRepeater2)
        Me.Controls.Add(Me.DataRepeater1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.TextA01)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtA01)
        Me.Controls.Add(Me.Label_SHOW)
        Me.Controls.Add(Me.Label_SHOW_ID)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmItemMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品主控台"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.DataRepeater1.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater1.ItemTemplate.PerformLayout()
        Me.DataRepeater1.ResumeLayout(False)
        CType(Me.PicItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataRepeater2.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater2.ResumeLayout(False)
        Me.DataRepeater3.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater3.ItemTemplate.PerformLayout()
        Me.DataRepeater3.ResumeLayout(False)
        CType(Me.PicItem_A, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
