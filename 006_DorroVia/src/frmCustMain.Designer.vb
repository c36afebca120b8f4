Partial Class frmCustMain
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lblloading = New System.Windows.Forms.Label()
        Me.lblPname_A = New System.Windows.Forms.LinkLabel()
        Me.Label_SHOW = New System.Windows.Forms.Label()
        Me.Label_SHOW_ID = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.panOut = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtD2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lblOutD = New System.Windows.Forms.Label()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.lkC137 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.ComboC137 = New System.Windows.Forms.ComboBox()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.lblA3 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.btnQry = New System.Windows.Forms.Button()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ComboSaleType = New System.Windows.Forms.ComboBox()
        Me.txtA01 = New System.Windows.Forms.TextBox()
        Me.LabA3 = New System.Windows.Forms.Label()
        Me.lblA5 = New System.Windows.Forms.Label()
        Me.lblPname = New System.Windows.Forms.Label()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.LabA5 = New System.Windows.Forms.Label()
        Me.LabA43 = New System.Windows.Forms.Label()
        Me.LabA1 = New System.Windows.Forms.Label()
        Me.lblA1 = New System.Windows.Forms.Label()
        Me.lblEMonth = New System.Windows.Forms.Label()
        Me.lblSMonth = New System.Windows.Forms.Label()
        Me.DataRepeater1 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.lblX = New System.Windows.Forms.LinkLabel()
        Me.lkTrack = New System.Windows.Forms.LinkLabel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.PicItem = New System.Windows.Forms.PictureBox()
        Me.lblA4 = New System.Windows.Forms.Label()
        Me.lblA2 = New System.Windows.Forms.Label()
        Me.LabA2 = New System.Windows.Forms.Label()
        Me.LKPID = New System.Windows.Forms.LinkLabel()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelTYPE = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LinkLabCustMsg = New System.Windows.Forms.LinkLabel()
        Me.lblB2 = New System.Windows.Forms.Label()
        Me.lblB4 = New System.Windows.Forms.Label()
        Me.LabB4 = New System.Windows.Forms.Label()
        Me.LabB3 = New System.Windows.Forms.Label()
        Me.LabC4 = New System.Windows.Forms.Label()
        Me.txtPhoto_A = New System.Windows.Forms.TextBox()
        Me.LKPID_A = New System.Windows.Forms.LinkLabel()
        Me.PicItem_A = New System.Windows.Forms.PictureBox()
        Me.LabC1 = New System.Windows.Forms.Label()
        Me.LabC3 = New System.Windows.Forms.Label()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.DataRepeater2 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblB3 = New System.Windows.Forms.Label()
        Me.lblB5 = New System.Windows.Forms.Label()
        Me.lblB1 = New System.Windows.Forms.Label()
        Me.LabB2 = New System.Windows.Forms.Label()
        Me.LabB5 = New System.Windows.Forms.Label()
        Me.LabB1 = New System.Windows.Forms.Label()
        Me.lblWHN = New System.Windows.Forms.Label()
        Me.lblWHN_ID = New System.Windows.Forms.Label()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataRepeater3 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.lblC6 = New System.Windows.Forms.Label()
        Me.LabC6 = New System.Windows.Forms.Label()
        Me.LinkLabC4 = New System.Windows.Forms.LinkLabel()
        Me.lblC3 = New System.Windows.Forms.Label()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.LabC2 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cmd3 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.cmd2 = New System.Windows.Forms.Button()
        Me.cmd1 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.panOut.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataRepeater1.ItemTemplate.SuspendLayout()
        Me.DataRepeater1.SuspendLayout()
        CType(Me.PicItem, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PicItem_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataRepeater2.ItemTemplate.SuspendLayout()
        Me.DataRepeater2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.DataRepeater3.ItemTemplate.SuspendLayout()
        Me.DataRepeater3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblloading
        '
        Me.lblloading.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblloading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblloading.ForeColor = System.Drawing.Color.Black
        Me.lblloading.Location = New System.Drawing.Point(519, 309)
        Me.lblloading.Name = "lblloading"
        Me.lblloading.Size = New System.Drawing.Size(258, 36)
        Me.lblloading.TabIndex = 593
        Me.lblloading.Text = "資料處理中，請稍後..."
        Me.lblloading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblloading.Visible = False
        '
        'lblPname_A
        '
        Me.lblPname_A.BackColor = System.Drawing.Color.Transparent
        Me.lblPname_A.ForeColor = System.Drawing.Color.Black
        Me.lblPname_A.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lblPname_A.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblPname_A.Location = New System.Drawing.Point(171, 102)
        Me.lblPname_A.Name = "lblPname_A"
        Me.lblPname_A.Size = New System.Drawing.Size(57, 30)
        Me.lblPname_A.TabIndex = 282
        Me.lblPname_A.TabStop = True
        Me.lblPname_A.Text = "LinkLabel1"
        Me.lblPname_A.Visible = False
        '
        'Label_SHOW
        '
        Me.Label_SHOW.BackColor = System.Drawing.Color.Transparent
        Me.Label_SHOW.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SHOW.ForeColor = System.Drawing.Color.Black
        Me.Label_SHOW.Location = New System.Drawing.Point(367, 290)
        Me.Label_SHOW.Name = "Label_SHOW"
        Me.Label_SHOW.Size = New System.Drawing.Size(247, 56)
        Me.Label_SHOW.TabIndex = 589
        Me.Label_SHOW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SHOW_ID
        '
        Me.Label_SHOW_ID.BackColor = System.Drawing.Color.Transparent
        Me.Label_SHOW_ID.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SHOW_ID.ForeColor = System.Drawing.Color.Black
        Me.Label_SHOW_ID.Location = New System.Drawing.Point(759, 288)
        Me.Label_SHOW_ID.Name = "Label_SHOW_ID"
        Me.Label_SHOW_ID.Size = New System.Drawing.Size(33, 32)
        Me.Label_SHOW_ID.TabIndex = 596
        Me.Label_SHOW_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_SHOW_ID.Visible = False
        '
        'Timer1
        '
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
        Me.panOut.Location = New System.Drawing.Point(1037, 101)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(273, 123)
        Me.panOut.TabIndex = 597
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
        'lkC137
        '
        Me.lkC137.BackColor = System.Drawing.Color.Transparent
        Me.lkC137.ForeColor = System.Drawing.Color.Black
        Me.lkC137.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkC137.Location = New System.Drawing.Point(816, 323)
        Me.lkC137.Name = "lkC137"
        Me.lkC137.Size = New System.Drawing.Size(75, 25)
        Me.lkC137.TabIndex = 594
        Me.lkC137.TabStop = True
        Me.lkC137.Text = "排序A~Z"
        Me.lkC137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(915, 6)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(80, 26)
        Me.LinkLabel2.TabIndex = 485
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "使用說明"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSort
        '
        Me.ComboSort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSort.ForeColor = System.Drawing.Color.Black
        Me.ComboSort.FormattingEnabled = True
        Me.ComboSort.Location = New System.Drawing.Point(245, 19)
        Me.ComboSort.Name = "ComboSort"
        Me.ComboSort.Size = New System.Drawing.Size(99, 24)
        Me.ComboSort.TabIndex = 483
        '
        'TxtC01L
        '
        Me.TxtC01L.ForeColor = System.Drawing.Color.Black
        Me.TxtC01L.Location = New System.Drawing.Point(620, 323)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(80, 22)
        Me.TxtC01L.TabIndex = 180
        Me.TxtC01L.Visible = False
        '
        'ComboC137
        '
        Me.ComboC137.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC137.ForeColor = System.Drawing.Color.Black
        Me.ComboC137.FormattingEnabled = True
        Me.ComboC137.Location = New System.Drawing.Point(895, 324)
        Me.ComboC137.Name = "ComboC137"
        Me.ComboC137.Size = New System.Drawing.Size(99, 24)
        Me.ComboC137.TabIndex = 590
        '
        'lkSort
        '
        Me.lkSort.ForeColor = System.Drawing.Color.Black
        Me.lkSort.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkSort.Location = New System.Drawing.Point(177, 20)
        Me.lkSort.Name = "lkSort"
        Me.lkSort.Size = New System.Drawing.Size(66, 25)
        Me.lkSort.TabIndex = 484
        Me.lkSort.TabStop = True
        Me.lkSort.Text = "排序A~Z"
        Me.lkSort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA3
        '
        Me.lblA3.ForeColor = System.Drawing.Color.Black
        Me.lblA3.Location = New System.Drawing.Point(218, 83)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(100, 25)
        Me.lblA3.TabIndex = 10
        Me.lblA3.Text = "99999999"
        Me.lblA3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'btnQry
        '
        Me.btnQry.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnQry.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnQry.FlatAppearance.BorderSize = 0
        Me.btnQry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnQry.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnQry.ForeColor = System.Drawing.Color.Black
        Me.btnQry.Location = New System.Drawing.Point(13, 19)
        Me.btnQry.Name = "btnQry"
        Me.btnQry.Size = New System.Drawing.Size(117, 47)
        Me.btnQry.TabIndex = 170
        Me.btnQry.Text = "代入顧客"
        Me.btnQry.UseVisualStyleBackColor = True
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
        'TextBox1
        '
        Me.TextBox1.ForeColor = System.Drawing.Color.Black
        Me.TextBox1.Location = New System.Drawing.Point(109, 26)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(79, 22)
        Me.TextBox1.TabIndex = 439
        Me.TextBox1.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1047, 347)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 595
        Me.DataGridView1.Visible = False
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
        'ComboSaleType
        '
        Me.ComboSaleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSaleType.ForeColor = System.Drawing.Color.Black
        Me.ComboSaleType.FormattingEnabled = True
        Me.ComboSaleType.Location = New System.Drawing.Point(895, 296)
        Me.ComboSaleType.Name = "ComboSaleType"
        Me.ComboSaleType.Size = New System.Drawing.Size(99, 24)
        Me.ComboSaleType.TabIndex = 580
        Me.ComboSaleType.Visible = False
        '
        'txtA01
        '
        Me.txtA01.ForeColor = System.Drawing.Color.Black
        Me.txtA01.Location = New System.Drawing.Point(65, 627)
        Me.txtA01.Name = "txtA01"
        Me.txtA01.Size = New System.Drawing.Size(88, 22)
        Me.txtA01.TabIndex = 582
        Me.txtA01.TabStop = False
        Me.txtA01.Visible = False
        '
        'LabA3
        '
        Me.LabA3.ForeColor = System.Drawing.Color.Black
        Me.LabA3.Location = New System.Drawing.Point(137, 84)
        Me.LabA3.Name = "LabA3"
        Me.LabA3.Size = New System.Drawing.Size(88, 25)
        Me.LabA3.TabIndex = 5
        Me.LabA3.Text = "平均消費："
        Me.LabA3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA5
        '
        Me.lblA5.ForeColor = System.Drawing.Color.Black
        Me.lblA5.Location = New System.Drawing.Point(218, 137)
        Me.lblA5.Name = "lblA5"
        Me.lblA5.Size = New System.Drawing.Size(80, 25)
        Me.lblA5.TabIndex = 274
        Me.lblA5.Text = "9999"
        Me.lblA5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblPname
        '
        Me.lblPname.BackColor = System.Drawing.Color.DarkGray
        Me.lblPname.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblPname.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPname.ForeColor = System.Drawing.Color.Black
        Me.lblPname.Location = New System.Drawing.Point(3, 4)
        Me.lblPname.Name = "lblPname"
        Me.lblPname.Size = New System.Drawing.Size(332, 26)
        Me.lblPname.TabIndex = 0
        Me.lblPname.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(756, 48)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(136, 24)
        Me.lblC02.TabIndex = 440
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabA5
        '
        Me.LabA5.ForeColor = System.Drawing.Color.Black
        Me.LabA5.Location = New System.Drawing.Point(137, 137)
        Me.LabA5.Name = "LabA5"
        Me.LabA5.Size = New System.Drawing.Size(88, 25)
        Me.LabA5.TabIndex = 273
        Me.LabA5.Text = "未消費："
        Me.LabA5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA43
        '
        Me.LabA43.ForeColor = System.Drawing.Color.Black
        Me.LabA43.Location = New System.Drawing.Point(137, 110)
        Me.LabA43.Name = "LabA43"
        Me.LabA43.Size = New System.Drawing.Size(88, 25)
        Me.LabA43.TabIndex = 6
        Me.LabA43.Text = "累計消費："
        Me.LabA43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA1
        '
        Me.LabA1.ForeColor = System.Drawing.Color.Black
        Me.LabA1.Location = New System.Drawing.Point(137, 31)
        Me.LabA1.Name = "LabA1"
        Me.LabA1.Size = New System.Drawing.Size(88, 25)
        Me.LabA1.TabIndex = 2
        Me.LabA1.Text = "上次消費："
        Me.LabA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA1
        '
        Me.lblA1.ForeColor = System.Drawing.Color.Black
        Me.lblA1.Location = New System.Drawing.Point(218, 31)
        Me.lblA1.Name = "lblA1"
        Me.lblA1.Size = New System.Drawing.Size(100, 25)
        Me.lblA1.TabIndex = 7
        Me.lblA1.Text = "99999999"
        Me.lblA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEMonth
        '
        Me.lblEMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblEMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMonth.ForeColor = System.Drawing.Color.Black
        Me.lblEMonth.Location = New System.Drawing.Point(476, 276)
        Me.lblEMonth.Name = "lblEMonth"
        Me.lblEMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblEMonth.TabIndex = 592
        Me.lblEMonth.Text = "2000/01/01"
        Me.lblEMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEMonth.Visible = False
        '
        'lblSMonth
        '
        Me.lblSMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblSMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMonth.ForeColor = System.Drawing.Color.Black
        Me.lblSMonth.Location = New System.Drawing.Point(372, 276)
        Me.lblSMonth.Name = "lblSMonth"
        Me.lblSMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblSMonth.TabIndex = 591
        Me.lblSMonth.Text = "2000/01/01"
        Me.lblSMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSMonth.Visible = False
        '
        'DataRepeater1
        '
        Me.DataRepeater1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataRepeater1.ItemHeaderVisible = False
        '
        'DataRepeater1.ItemTemplate
        '
        Me.DataRepeater1.ItemTemplate.BackColor = System.Drawing.Color.Transparent
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LinkLabel7)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblX)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lkTrack)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label6)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.PicItem)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA3)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA3)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA5)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA5)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPname)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA43)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA4)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LKPID)
        Me.DataRepeater1.ItemTemplate.Size = New System.Drawing.Size(342, 200)
        Me.DataRepeater1.Location = New System.Drawing.Point(6, 93)
        Me.DataRepeater1.Name = "DataRepeater1"
        Me.DataRepeater1.SelectionColor = System.Drawing.Color.LightGray
        Me.DataRepeater1.Size = New System.Drawing.Size(350, 637)
        Me.DataRepeater1.TabIndex = 586
        Me.DataRepeater1.Text = "DataRepeater1"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel7.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel7.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel7.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel7.Location = New System.Drawing.Point(9, 136)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(24, 22)
        Me.LinkLabel7.TabIndex = 927
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "i"
        Me.LinkLabel7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblX
        '
        Me.lblX.BackColor = System.Drawing.Color.Transparent
        Me.lblX.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblX.ForeColor = System.Drawing.Color.Black
        Me.lblX.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblX.Location = New System.Drawing.Point(99, 35)
        Me.lblX.Name = "lblX"
        Me.lblX.Size = New System.Drawing.Size(24, 22)
        Me.lblX.TabIndex = 926
        Me.lblX.TabStop = True
        Me.lblX.Text = "X"
        Me.lblX.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lkTrack
        '
        Me.lkTrack.ForeColor = System.Drawing.Color.Black
        Me.lkTrack.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.lkTrack.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkTrack.Location = New System.Drawing.Point(6, 169)
        Me.lkTrack.Name = "lkTrack"
        Me.lkTrack.Size = New System.Drawing.Size(329, 26)
        Me.lkTrack.TabIndex = 278
        Me.lkTrack.TabStop = True
        Me.lkTrack.Text = "到期購買提醒"
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(301, 138)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 25)
        Me.Label6.TabIndex = 277
        Me.Label6.Text = "天"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(301, 57)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 25)
        Me.Label2.TabIndex = 276
        Me.Label2.Text = "次"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PicItem
        '
        Me.PicItem.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PicItem.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicItem.Location = New System.Drawing.Point(4, 31)
        Me.PicItem.Name = "PicItem"
        Me.PicItem.Size = New System.Drawing.Size(121, 131)
        Me.PicItem.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicItem.TabIndex = 275
        Me.PicItem.TabStop = False
        '
        'lblA4
        '
        Me.lblA4.ForeColor = System.Drawing.Color.Black
        Me.lblA4.Location = New System.Drawing.Point(218, 110)
        Me.lblA4.Name = "lblA4"
        Me.lblA4.Size = New System.Drawing.Size(100, 25)
        Me.lblA4.TabIndex = 11
        Me.lblA4.Text = "99999999"
        Me.lblA4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA2
        '
        Me.lblA2.ForeColor = System.Drawing.Color.Black
        Me.lblA2.Location = New System.Drawing.Point(218, 58)
        Me.lblA2.Name = "lblA2"
        Me.lblA2.Size = New System.Drawing.Size(80, 25)
        Me.lblA2.TabIndex = 9
        Me.lblA2.Text = "9999"
        Me.lblA2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA2
        '
        Me.LabA2.ForeColor = System.Drawing.Color.Black
        Me.LabA2.Location = New System.Drawing.Point(137, 58)
        Me.LabA2.Name = "LabA2"
        Me.LabA2.Size = New System.Drawing.Size(88, 25)
        Me.LabA2.TabIndex = 4
        Me.LabA2.Text = "消費次數："
        Me.LabA2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKPID
        '
        Me.LKPID.ForeColor = System.Drawing.Color.Black
        Me.LKPID.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LKPID.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LKPID.Location = New System.Drawing.Point(3, 200)
        Me.LKPID.Name = "LKPID"
        Me.LKPID.Size = New System.Drawing.Size(117, 26)
        Me.LKPID.TabIndex = 1
        Me.LKPID.TabStop = True
        Me.LKPID.Text = "key1"
        '
        'TxtC01R
        '
        Me.TxtC01R.ForeColor = System.Drawing.Color.Black
        Me.TxtC01R.Location = New System.Drawing.Point(722, 323)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(80, 22)
        Me.TxtC01R.TabIndex = 917
        Me.TxtC01R.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(620, 296)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 23)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "銷售資料起迄"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Visible = False
        '
        'LabelTYPE
        '
        Me.LabelTYPE.BackColor = System.Drawing.Color.Transparent
        Me.LabelTYPE.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTYPE.ForeColor = System.Drawing.Color.Black
        Me.LabelTYPE.Location = New System.Drawing.Point(798, 297)
        Me.LabelTYPE.Name = "LabelTYPE"
        Me.LabelTYPE.Size = New System.Drawing.Size(93, 23)
        Me.LabelTYPE.TabIndex = 579
        Me.LabelTYPE.Text = "銷售狀況"
        Me.LabelTYPE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTYPE.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LinkLabCustMsg)
        Me.GroupBox1.Controls.Add(Me.lkSort)
        Me.GroupBox1.Controls.Add(Me.btnQry)
        Me.GroupBox1.Controls.Add(Me.ComboSort)
        Me.GroupBox1.Controls.Add(Me.lblC02)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(353, 87)
        Me.GroupBox1.TabIndex = 585
        Me.GroupBox1.TabStop = False
        '
        'LinkLabCustMsg
        '
        Me.LinkLabCustMsg.ForeColor = System.Drawing.Color.Black
        Me.LinkLabCustMsg.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabCustMsg.Location = New System.Drawing.Point(237, 59)
        Me.LinkLabCustMsg.Name = "LinkLabCustMsg"
        Me.LinkLabCustMsg.Size = New System.Drawing.Size(107, 25)
        Me.LinkLabCustMsg.TabIndex = 918
        Me.LinkLabCustMsg.TabStop = True
        Me.LinkLabCustMsg.Text = "行銷下方顧客"
        Me.LinkLabCustMsg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB2
        '
        Me.lblB2.ForeColor = System.Drawing.Color.Black
        Me.lblB2.Location = New System.Drawing.Point(116, 61)
        Me.lblB2.Name = "lblB2"
        Me.lblB2.Size = New System.Drawing.Size(68, 25)
        Me.lblB2.TabIndex = 20
        Me.lblB2.Text = "99999"
        Me.lblB2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB4
        '
        Me.lblB4.ForeColor = System.Drawing.Color.Black
        Me.lblB4.Location = New System.Drawing.Point(116, 112)
        Me.lblB4.Name = "lblB4"
        Me.lblB4.Size = New System.Drawing.Size(92, 25)
        Me.lblB4.TabIndex = 276
        Me.lblB4.Text = "99999999"
        Me.lblB4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB4
        '
        Me.LabB4.ForeColor = System.Drawing.Color.Black
        Me.LabB4.Location = New System.Drawing.Point(35, 112)
        Me.LabB4.Name = "LabB4"
        Me.LabB4.Size = New System.Drawing.Size(88, 25)
        Me.LabB4.TabIndex = 275
        Me.LabB4.Text = "累計消費："
        Me.LabB4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB3
        '
        Me.LabB3.ForeColor = System.Drawing.Color.Black
        Me.LabB3.Location = New System.Drawing.Point(35, 86)
        Me.LabB3.Name = "LabB3"
        Me.LabB3.Size = New System.Drawing.Size(88, 25)
        Me.LabB3.TabIndex = 16
        Me.LabB3.Text = "平均消費："
        Me.LabB3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC4
        '
        Me.LabC4.ForeColor = System.Drawing.Color.Black
        Me.LabC4.Location = New System.Drawing.Point(-3, 246)
        Me.LabC4.Name = "LabC4"
        Me.LabC4.Size = New System.Drawing.Size(94, 25)
        Me.LabC4.TabIndex = 16
        Me.LabC4.Text = "售後服務："
        Me.LabC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.LKPID_A.TabStop = True
        Me.LKPID_A.Text = "銷售單號"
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
        'LabC1
        '
        Me.LabC1.ForeColor = System.Drawing.Color.Black
        Me.LabC1.Location = New System.Drawing.Point(-3, 164)
        Me.LabC1.Name = "LabC1"
        Me.LabC1.Size = New System.Drawing.Size(94, 25)
        Me.LabC1.TabIndex = 12
        Me.LabC1.Text = "銷售日期："
        Me.LabC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC3
        '
        Me.LabC3.ForeColor = System.Drawing.Color.Black
        Me.LabC3.Location = New System.Drawing.Point(-3, 219)
        Me.LabC3.Name = "LabC3"
        Me.LabC3.Size = New System.Drawing.Size(94, 25)
        Me.LabC3.TabIndex = 15
        Me.LabC3.Text = "商品小計："
        Me.LabC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC31
        '
        Me.TxtC31.ForeColor = System.Drawing.Color.Black
        Me.TxtC31.Location = New System.Drawing.Point(172, 626)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(67, 22)
        Me.TxtC31.TabIndex = 581
        Me.TxtC31.TabStop = False
        Me.TxtC31.Visible = False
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
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label4)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label3)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB2)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB4)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB4)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB3)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB3)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB5)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB2)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB5)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblWHN)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblWHN_ID)
        Me.DataRepeater2.ItemTemplate.Size = New System.Drawing.Size(257, 178)
        Me.DataRepeater2.LayoutStyle = Microsoft.VisualBasic.PowerPacks.DataRepeaterLayoutStyles.Horizontal
        Me.DataRepeater2.Location = New System.Drawing.Point(361, 95)
        Me.DataRepeater2.Name = "DataRepeater2"
        Me.DataRepeater2.SelectionColor = System.Drawing.Color.LightGray
        Me.DataRepeater2.Size = New System.Drawing.Size(635, 186)
        Me.DataRepeater2.TabIndex = 587
        Me.DataRepeater2.Text = "DataRepeater2"
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(188, 137)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 25)
        Me.Label4.TabIndex = 278
        Me.Label4.Text = "天"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(190, 61)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(22, 25)
        Me.Label3.TabIndex = 277
        Me.Label3.Text = "次"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB3
        '
        Me.lblB3.ForeColor = System.Drawing.Color.Black
        Me.lblB3.Location = New System.Drawing.Point(116, 86)
        Me.lblB3.Name = "lblB3"
        Me.lblB3.Size = New System.Drawing.Size(92, 25)
        Me.lblB3.TabIndex = 21
        Me.lblB3.Text = "99999999"
        Me.lblB3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB5
        '
        Me.lblB5.ForeColor = System.Drawing.Color.Black
        Me.lblB5.Location = New System.Drawing.Point(116, 137)
        Me.lblB5.Name = "lblB5"
        Me.lblB5.Size = New System.Drawing.Size(68, 25)
        Me.lblB5.TabIndex = 18
        Me.lblB5.Text = "9999"
        Me.lblB5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB1
        '
        Me.lblB1.ForeColor = System.Drawing.Color.Black
        Me.lblB1.Location = New System.Drawing.Point(116, 36)
        Me.lblB1.Name = "lblB1"
        Me.lblB1.Size = New System.Drawing.Size(92, 25)
        Me.lblB1.TabIndex = 17
        Me.lblB1.Text = "99999999"
        Me.lblB1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB2
        '
        Me.LabB2.ForeColor = System.Drawing.Color.Black
        Me.LabB2.Location = New System.Drawing.Point(35, 61)
        Me.LabB2.Name = "LabB2"
        Me.LabB2.Size = New System.Drawing.Size(88, 25)
        Me.LabB2.TabIndex = 15
        Me.LabB2.Text = "消費次數："
        Me.LabB2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB5
        '
        Me.LabB5.ForeColor = System.Drawing.Color.Black
        Me.LabB5.Location = New System.Drawing.Point(35, 137)
        Me.LabB5.Name = "LabB5"
        Me.LabB5.Size = New System.Drawing.Size(88, 25)
        Me.LabB5.TabIndex = 13
        Me.LabB5.Text = "未消費："
        Me.LabB5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB1
        '
        Me.LabB1.ForeColor = System.Drawing.Color.Black
        Me.LabB1.Location = New System.Drawing.Point(35, 36)
        Me.LabB1.Name = "LabB1"
        Me.LabB1.Size = New System.Drawing.Size(88, 25)
        Me.LabB1.TabIndex = 12
        Me.LabB1.Text = "上次消費："
        Me.LabB1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblWHN
        '
        Me.lblWHN.BackColor = System.Drawing.Color.Transparent
        Me.lblWHN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblWHN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHN.ForeColor = System.Drawing.Color.Black
        Me.lblWHN.Location = New System.Drawing.Point(6, 0)
        Me.lblWHN.Name = "lblWHN"
        Me.lblWHN.Size = New System.Drawing.Size(232, 26)
        Me.lblWHN.TabIndex = 0
        Me.lblWHN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblWHN_ID
        '
        Me.lblWHN_ID.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblWHN_ID.ForeColor = System.Drawing.Color.Black
        Me.lblWHN_ID.Location = New System.Drawing.Point(79, 50)
        Me.lblWHN_ID.Name = "lblWHN_ID"
        Me.lblWHN_ID.Size = New System.Drawing.Size(84, 29)
        Me.lblWHN_ID.TabIndex = 274
        Me.lblWHN_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblWHN_ID.Visible = False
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
        Me.Panel1.Location = New System.Drawing.Point(1051, 554)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(635, 41)
        Me.Panel1.TabIndex = 598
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
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC6)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC6)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LinkLabC4)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC3)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC2)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC2)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPname_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC4)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.txtPhoto_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LKPID_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.PicItem_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC3)
        Me.DataRepeater3.ItemTemplate.Size = New System.Drawing.Size(239, 366)
        Me.DataRepeater3.LayoutStyle = Microsoft.VisualBasic.PowerPacks.DataRepeaterLayoutStyles.Horizontal
        Me.DataRepeater3.Location = New System.Drawing.Point(362, 356)
        Me.DataRepeater3.Name = "DataRepeater3"
        Me.DataRepeater3.Size = New System.Drawing.Size(635, 374)
        Me.DataRepeater3.TabIndex = 588
        Me.DataRepeater3.Text = "DataRepeater3"
        '
        'lblC6
        '
        Me.lblC6.ForeColor = System.Drawing.Color.Black
        Me.lblC6.Location = New System.Drawing.Point(4, 302)
        Me.lblC6.Name = "lblC6"
        Me.lblC6.Size = New System.Drawing.Size(224, 55)
        Me.lblC6.TabIndex = 307
        Me.lblC6.Text = "99999999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "99999999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "99999999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "99999999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "99999999" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1234" & _
    "5678" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'LabC6
        '
        Me.LabC6.ForeColor = System.Drawing.Color.Black
        Me.LabC6.Location = New System.Drawing.Point(-3, 274)
        Me.LabC6.Name = "LabC6"
        Me.LabC6.Size = New System.Drawing.Size(125, 25)
        Me.LabC6.TabIndex = 306
        Me.LabC6.Text = "售後服務備註："
        Me.LabC6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabC4
        '
        Me.LinkLabC4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC4.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC4.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LinkLabC4.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabC4.Location = New System.Drawing.Point(90, 249)
        Me.LinkLabC4.Name = "LinkLabC4"
        Me.LinkLabC4.Size = New System.Drawing.Size(138, 25)
        Me.LinkLabC4.TabIndex = 305
        Me.LinkLabC4.TabStop = True
        Me.LinkLabC4.Text = "已處理 2024/03/06"
        '
        'lblC3
        '
        Me.lblC3.ForeColor = System.Drawing.Color.Black
        Me.lblC3.Location = New System.Drawing.Point(90, 219)
        Me.lblC3.Name = "lblC3"
        Me.lblC3.Size = New System.Drawing.Size(93, 25)
        Me.lblC3.TabIndex = 303
        Me.lblC3.Text = "99999999"
        Me.lblC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC2
        '
        Me.lblC2.ForeColor = System.Drawing.Color.Black
        Me.lblC2.Location = New System.Drawing.Point(90, 190)
        Me.lblC2.Name = "lblC2"
        Me.lblC2.Size = New System.Drawing.Size(93, 25)
        Me.lblC2.TabIndex = 302
        Me.lblC2.Text = "99999999"
        Me.lblC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC1
        '
        Me.lblC1.ForeColor = System.Drawing.Color.Black
        Me.lblC1.Location = New System.Drawing.Point(90, 164)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.Size = New System.Drawing.Size(93, 25)
        Me.lblC1.TabIndex = 301
        Me.lblC1.Text = "2024/01/01"
        Me.lblC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC2
        '
        Me.LabC2.ForeColor = System.Drawing.Color.Black
        Me.LabC2.Location = New System.Drawing.Point(-3, 190)
        Me.LabC2.Name = "LabC2"
        Me.LabC2.Size = New System.Drawing.Size(94, 25)
        Me.LabC2.TabIndex = 290
        Me.LabC2.Text = "服務小計："
        Me.LabC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panel2
        '
        Me.Panel2.BackgroundImage = My.Resources.Resources.bg1
        Me.Panel2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.cmd3)
        Me.Panel2.Controls.Add(Me.Button13)
        Me.Panel2.Controls.Add(Me.cmd2)
        Me.Panel2.Controls.Add(Me.cmd1)
        Me.Panel2.Location = New System.Drawing.Point(798, 309)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(276, 135)
        Me.Panel2.TabIndex = 925
        Me.Panel2.Visible = False
        '
        'cmd3
        '
        Me.cmd3.BackColor = System.Drawing.Color.Transparent
        Me.cmd3.BackgroundImage = My.Resources.Resources.Button_home_5
        Me.cmd3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd3.FlatAppearance.BorderSize = 0
        Me.cmd3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd3.ForeColor = System.Drawing.Color.Black
        Me.cmd3.Location = New System.Drawing.Point(185, 43)
        Me.cmd3.Name = "cmd3"
        Me.cmd3.Size = New System.Drawing.Size(76, 60)
        Me.cmd3.TabIndex = 917
        Me.cmd3.Tag = ""
        Me.cmd3.Text = "地址條"
        Me.cmd3.UseVisualStyleBackColor = False
        '
        'Button13
        '
        Me.Button13.BackColor = System.Drawing.Color.Transparent
        Me.Button13.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button13.FlatAppearance.BorderSize = 0
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.ForeColor = System.Drawing.Color.Black
        Me.Button13.Location = New System.Drawing.Point(223, 3)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(43, 30)
        Me.Button13.TabIndex = 916
        Me.Button13.Text = "X"
        Me.Button13.UseVisualStyleBackColor = False
        '
        'cmd2
        '
        Me.cmd2.BackColor = System.Drawing.Color.Transparent
        Me.cmd2.BackgroundImage = My.Resources.Resources.Button_home_5
        Me.cmd2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd2.FlatAppearance.BorderSize = 0
        Me.cmd2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd2.ForeColor = System.Drawing.Color.Black
        Me.cmd2.Location = New System.Drawing.Point(103, 43)
        Me.cmd2.Name = "cmd2"
        Me.cmd2.Size = New System.Drawing.Size(76, 60)
        Me.cmd2.TabIndex = 912
        Me.cmd2.Tag = ""
        Me.cmd2.Text = "群發" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "簡訊"
        Me.cmd2.UseVisualStyleBackColor = False
        '
        'cmd1
        '
        Me.cmd1.BackColor = System.Drawing.Color.Transparent
        Me.cmd1.BackgroundImage = My.Resources.Resources.Button_home_5
        Me.cmd1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmd1.FlatAppearance.BorderSize = 0
        Me.cmd1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd1.ForeColor = System.Drawing.Color.Black
        Me.cmd1.Location = New System.Drawing.Point(13, 43)
        Me.cmd1.Name = "cmd1"
        Me.cmd1.Size = New System.Drawing.Size(84, 60)
        Me.cmd1.TabIndex = 911
        Me.cmd1.Tag = ""
        Me.cmd1.Text = "群發" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "email"
        Me.cmd1.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(703, 324)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 23)
        Me.Label8.TabIndex = 919
        Me.Label8.Text = "~"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'frmCustMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.lblloading)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label_SHOW_ID)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.lkC137)
        Me.Controls.Add(Me.ComboC137)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ComboSaleType)
        Me.Controls.Add(Me.txtA01)
        Me.Controls.Add(Me.lblEMonth)
        Me.Controls.Add(Me.lblSMonth)
        Me.Controls.Add(Me.DataRepeater1)
        Me.Controls.Add(Me.LabelTYPE)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.DataRepeater2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataRepeater3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label_SHOW)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCustMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmCustMain"
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataRepeater1.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater1.ResumeLayout(False)
        CType(Me.PicItem, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.PicItem_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataRepeater2.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.DataRepeater3.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater3.ItemTemplate.PerformLayout()
        Me.DataRepeater3.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
