Partial Class frmDailySalePOSEZ
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows Form Designer 所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.原始銷售單據ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.原始銷退單據ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.店取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.進出貨分析ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保留ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.備註ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.櫃台支出ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.其他收入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.交接班ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.報表StripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.教學ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.交接班ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.如何使用POSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.POS設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.常用備註ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.服務備註ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.錢箱ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.錢箱ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.顧客顯示器ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.磅秤ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.消費位置設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置設定ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置教學打單ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置教學換位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置教學拆位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置教學併位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.位置教學保留ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.消費時間限制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.提醒ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Txttax1 = New System.Windows.Forms.TextBox()
        Me.LabelC25 = New System.Windows.Forms.Label()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.LabelC12 = New System.Windows.Forms.Label()
        Me.TxtMoney = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtC34L = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC34 = New System.Windows.Forms.TextBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC04L2 = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LabelC13 = New System.Windows.Forms.Label()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.TxtReturn = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC44 = New System.Windows.Forms.TextBox()
        Me.btnCust = New System.Windows.Forms.Button()
        Me.rbOff = New System.Windows.Forms.RadioButton()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.rbPID = New System.Windows.Forms.RadioButton()
        Me.btnChange = New System.Windows.Forms.Button()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.rbPCode = New System.Windows.Forms.RadioButton()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.GroupBoxPOS2 = New System.Windows.Forms.GroupBox()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.LabelC10 = New System.Windows.Forms.Label()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.LabelC26 = New System.Windows.Forms.Label()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.LabelC11 = New System.Windows.Forms.Label()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.rbSend = New System.Windows.Forms.RadioButton()
        Me.LabelC15 = New System.Windows.Forms.Label()
        Me.Txttax2 = New System.Windows.Forms.TextBox()
        Me.TxtC45 = New System.Windows.Forms.TextBox()
        Me.Labeltax3 = New System.Windows.Forms.Label()
        Me.Txttax3 = New System.Windows.Forms.TextBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GS1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.GS2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C05Name = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.sC01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sC01Name = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.sC02 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.sC03 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.sC07 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C15Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sC04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.sC04Name = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C22 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblTime = New System.Windows.Forms.Label()
        Me.GroupBoxPOS3 = New System.Windows.Forms.GroupBox()
        Me.txtC70 = New System.Windows.Forms.TextBox()
        Me.LinkLabC70 = New System.Windows.Forms.LinkLabel()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.LabelTICK = New System.Windows.Forms.Label()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.LabelC14 = New System.Windows.Forms.Label()
        Me.TxtC53 = New System.Windows.Forms.TextBox()
        Me.CheckBoxPAY1 = New System.Windows.Forms.CheckBox()
        Me.LabelC46 = New System.Windows.Forms.Label()
        Me.LabelC37 = New System.Windows.Forms.Label()
        Me.LinkLabC53 = New System.Windows.Forms.LinkLabel()
        Me.LabC53 = New System.Windows.Forms.Label()
        Me.LabC13_00000 = New System.Windows.Forms.LinkLabel()
        Me.LabelPAY1 = New System.Windows.Forms.Label()
        Me.LabelPAYU = New System.Windows.Forms.Label()
        Me.txtC63 = New System.Windows.Forms.TextBox()
        Me.lblItem = New System.Windows.Forms.Label()
        Me.btnEmp = New System.Windows.Forms.Button()
        Me.rbSID = New System.Windows.Forms.RadioButton()
        Me.GroupBoxPOS4 = New System.Windows.Forms.GroupBox()
        Me.LinkTax3 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ButtonHW = New System.Windows.Forms.Button()
        Me.rbTax = New System.Windows.Forms.Button()
        Me.Labeltax2 = New System.Windows.Forms.Label()
        Me.btnCardID = New System.Windows.Forms.Button()
        Me.btSN = New System.Windows.Forms.Button()
        Me.rbStoreAdd = New System.Windows.Forms.Button()
        Me.rbCash = New System.Windows.Forms.Button()
        Me.rbTID = New System.Windows.Forms.Button()
        Me.rbTpay = New System.Windows.Forms.Button()
        Me.rbStore = New System.Windows.Forms.Button()
        Me.rbCard = New System.Windows.Forms.Button()
        Me.rbAR = New System.Windows.Forms.Button()
        Me.rbCid = New System.Windows.Forms.RadioButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RbS = New System.Windows.Forms.RadioButton()
        Me.RbP = New System.Windows.Forms.RadioButton()
        Me.ButtonCKPS = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Btnpay2 = New System.Windows.Forms.Button()
        Me.Label006 = New System.Windows.Forms.Label()
        Me.Label005 = New System.Windows.Forms.Label()
        Me.Label007 = New System.Windows.Forms.Label()
        Me.Label012 = New System.Windows.Forms.Label()
        Me.Label011 = New System.Windows.Forms.Label()
        Me.Label010 = New System.Windows.Forms.Label()
        Me.Label009 = New System.Windows.Forms.Label()
        Me.Label008 = New System.Windows.Forms.Label()
        Me.Label013 = New System.Windows.Forms.Label()
        Me.Label001 = New System.Windows.Forms.Label()
        Me.Label002 = New System.Windows.Forms.Label()
        Me.Label003 = New System.Windows.Forms.Label()
        Me.Label004 = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.ButtonRT = New System.Windows.Forms.Button()
        Me.Label016 = New System.Windows.Forms.Label()
        Me.Label015 = New System.Windows.Forms.Label()
        Me.Label014 = New System.Windows.Forms.Label()
        Me.Label017 = New System.Windows.Forms.Label()
        Me.Label019 = New System.Windows.Forms.Label()
        Me.Label018 = New System.Windows.Forms.Label()
        Me.ButtonRT2 = New System.Windows.Forms.Button()
        Me.Label020 = New System.Windows.Forms.Label()
        Me.Label021 = New System.Windows.Forms.Label()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.LabelTBnameALL = New System.Windows.Forms.Label()
        Me.LabelTBID = New System.Windows.Forms.Label()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.LabelCOK = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.rbTime = New System.Windows.Forms.Button()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.LabelT20TIME = New System.Windows.Forms.Label()
        Me.Labelc19 = New System.Windows.Forms.Label()
        Me.PrintDocument4 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument5 = New System.Drawing.Printing.PrintDocument()
        Me.Labelarea = New System.Windows.Forms.Label()
        Me.LabelTBname = New System.Windows.Forms.Label()
        Me.LabelPO1 = New System.Windows.Forms.Label()
        Me.TimerCH = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.panQKey = New System.Windows.Forms.Panel()
        Me.panClose = New System.Windows.Forms.Button()
        Me.lblQkey2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblQkey = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ButtonNO = New System.Windows.Forms.Button()
        Me.ButtonMBOX = New System.Windows.Forms.Button()
        Me.CheckBoxS2 = New System.Windows.Forms.CheckBox()
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.txtC05Value = New System.Windows.Forms.TextBox()
        Me.TxtC47 = New System.Windows.Forms.TextBox()
        Me.btnC48 = New System.Windows.Forms.Button()
        Me.txtC48 = New System.Windows.Forms.TextBox()
        Me.txtC49 = New System.Windows.Forms.TextBox()
        Me.RBComp = New System.Windows.Forms.RadioButton()
        Me.rbPay = New System.Windows.Forms.Button()
        Me.Label_sale_add = New System.Windows.Forms.Label()
        Me.TimerMSG2 = New System.Windows.Forms.Timer(Me.components)
        Me.rbPS1 = New System.Windows.Forms.Button()
        Me.panKey = New System.Windows.Forms.Panel()
        Me.btnClosePan = New System.Windows.Forms.Button()
        Me.btnInput = New System.Windows.Forms.Button()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtC03 = New System.Windows.Forms.TextBox()
        Me.Label0171 = New System.Windows.Forms.Label()
        Me.panCUS = New System.Windows.Forms.Panel()
        Me.Timerlcd = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTICK = New System.Windows.Forms.Timer(Me.components)
        Me.LabelEmpLoad = New System.Windows.Forms.Label()
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelT20TIMEend = New System.Windows.Forms.Label()
        Me.Btnpay2_2 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabelTAX = New System.Windows.Forms.Label()
        Me.TimerTax = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCCmsg = New System.Windows.Forms.Label()
        Me.TimerCCARD = New System.Windows.Forms.Timer(Me.components)
        Me.PanelC = New System.Windows.Forms.Panel()
        Me.LabelPrn2_3 = New System.Windows.Forms.Label()
        Me.LabelPrn4B = New System.Windows.Forms.Label()
        Me.LabelPrn2_2 = New System.Windows.Forms.Label()
        Me.LabelPrn4A = New System.Windows.Forms.Label()
        Me.LabelPrn3 = New System.Windows.Forms.Label()
        Me.PrintDocument6 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog6 = New System.Windows.Forms.PrintDialog()
        Me.ButtonADD = New System.Windows.Forms.Button()
        Me.ButtonCUT = New System.Windows.Forms.Button()
        Me.ButtonCOUNT = New System.Windows.Forms.Button()
        Me.Btnpay2_3 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Paneldoor = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.btnCloseLN = New System.Windows.Forms.Button()
        Me.txtC55 = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxPOS2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBoxPOS3.SuspendLayout()
        Me.GroupBoxPOS4.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.panQKey.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panKey.SuspendLayout()
        Me.panCUS.SuspendLayout()
        Me.PanelC.SuspendLayout()
        Me.Paneldoor.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC05
        '
        Me.TxtC05.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC05.Location = New System.Drawing.Point(119, 57)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(89, 26)
        Me.TxtC05.TabIndex = 205
        Me.TxtC05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labeltax1
        '
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltax1.ForeColor = System.Drawing.Color.Black
        Me.Labeltax1.Location = New System.Drawing.Point(-21, 21)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(80, 22)
        Me.Labeltax1.TabIndex = 202
        Me.Labeltax1.Text = "未稅額"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.原始銷售單據ToolStripMenuItem, Me.原始銷退單據ToolStripMenuItem1, Me.店取ToolStripMenuItem, Me.進出貨分析ToolStripMenuItem, Me.保留ToolStripMenuItem, Me.備註ToolStripMenuItem, Me.櫃台支出ToolStripMenuItem, Me.其他收入ToolStripMenuItem, Me.交接班ToolStripMenuItem, Me.報表StripMenuItem1, Me.設定ToolStripMenuItem, Me.教學ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1018, 48)
        Me.MenuStrip1.TabIndex = 201
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(71, ItemColunOrd)
        Me.ToolStripLabel1.Text = "DORROVIA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, ItemColDisCode)
        '
        '原始銷售單據ToolStripMenuItem
        '
        Me.原始銷售單據ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.原始銷售單據ToolStripMenuItem.Name = "原始銷售單據ToolStripMenuItem"
        Me.原始銷售單據ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.原始銷售單據ToolStripMenuItem.Text = "銷單"
        '
        '原始銷退單據ToolStripMenuItem1
        '
        Me.原始銷退單據ToolStripMenuItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.原始銷退單據ToolStripMenuItem1.Name = "原始銷退單據ToolStripMenuItem1"
        Me.原始銷退單據ToolStripMenuItem1.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.原始銷退單據ToolStripMenuItem1.Text = "退貨"
        '
        '店取ToolStripMenuItem
        '
        Me.店取ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.店取ToolStripMenuItem.Name = "店取ToolStripMenuItem"
        Me.店取ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.店取ToolStripMenuItem.Text = "店取"
        '
        '進出貨分析ToolStripMenuItem
        '
        Me.進出貨分析ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.進出貨分析ToolStripMenuItem.Name = "進出貨分析ToolStripMenuItem"
        Me.進出貨分析ToolStripMenuItem.Size = New System.Drawing.Size(85, ItemColDisCode)
        Me.進出貨分析ToolStripMenuItem.Text = "常用商品"
        '
        '保留ToolStripMenuItem
        '
        Me.保留ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.保留ToolStripMenuItem.Name = "保留ToolStripMenuItem"
        Me.保留ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.保留ToolStripMenuItem.Text = "保留"
        '
        '備註ToolStripMenuItem
        '
        Me.備註ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.備註ToolStripMenuItem.Name = "備註ToolStripMenuItem"
        Me.備註ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.備註ToolStripMenuItem.Text = "備註"
        '
        '櫃台支出ToolStripMenuItem
        '
        Me.櫃台支出ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.櫃台支出ToolStripMenuItem.Name = "櫃台支出ToolStripMenuItem"
        Me.櫃台支出ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.櫃台支出ToolStripMenuItem.Text = "支出"
        '
        '其他收入ToolStripMenuItem
        '
        Me.其他收入ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.其他收入ToolStripMenuItem.Name = "其他收入ToolStripMenuItem"
        Me.其他收入ToolStripMenuItem.Size = New System.Drawing.Size(85, ItemColDisCode)
        Me.其他收入ToolStripMenuItem.Text = "其他收入"
        '
        '交接班ToolStripMenuItem
        '
        Me.交接班ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.交接班ToolStripMenuItem.Name = "交接班ToolStripMenuItem"
        Me.交接班ToolStripMenuItem.Size = New System.Drawing.Size(69, ItemColDisCode)
        Me.交接班ToolStripMenuItem.Text = "交接班"
        '
        '報表StripMenuItem1
        '
        Me.報表StripMenuItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.報表StripMenuItem1.Name = "報表StripMenuItem1"
        Me.報表StripMenuItem1.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.報表StripMenuItem1.Text = "報表"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.設定ToolStripMenuItem.Text = "設定"
        '
        '教學ToolStripMenuItem
        '
        Me.教學ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.交接班ToolStripMenuItem1, Me.如何使用POSToolStripMenuItem, Me.POS設定ToolStripMenuItem, Me.位置設定ToolStripMenuItem, Me.錢箱ToolStripMenuItem, Me.消費位置設定ToolStripMenuItem})
        Me.教學ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.教學ToolStripMenuItem.Name = "教學ToolStripMenuItem"
        Me.教學ToolStripMenuItem.Size = New System.Drawing.Size(53, ItemColDisCode)
        Me.教學ToolStripMenuItem.Text = "教學"
        '
        '交接班ToolStripMenuItem1
        '
        Me.交接班ToolStripMenuItem1.Name = "交接班ToolStripMenuItem1"
        Me.交接班ToolStripMenuItem1.Size = New System.Drawing.Size(174, 24)
        Me.交接班ToolStripMenuItem1.Text = "交接班"
        '
        '如何使用POSToolStripMenuItem
        '
        Me.如何使用POSToolStripMenuItem.Name = "如何使用POSToolStripMenuItem"
        Me.如何使用POSToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.如何使用POSToolStripMenuItem.Text = "如何使用POS"
        '
        'POS設定ToolStripMenuItem
        '
        Me.POS設定ToolStripMenuItem.Name = "POS設定ToolStripMenuItem"
        Me.POS設定ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.POS設定ToolStripMenuItem.Text = "POS設定"
        '
        '位置設定ToolStripMenuItem
        '
        Me.位置設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.常用備註ToolStripMenuItem, Me.服務備註ToolStripMenuItem})
        Me.位置設定ToolStripMenuItem.Name = "位置設定ToolStripMenuItem"
        Me.位置設定ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.位置設定ToolStripMenuItem.Text = "備註"
        '
        '常用備註ToolStripMenuItem
        '
        Me.常用備註ToolStripMenuItem.Name = "常用備註ToolStripMenuItem"
        Me.常用備註ToolStripMenuItem.Size = New System.Drawing.Size(142, 24)
        Me.常用備註ToolStripMenuItem.Text = "常用備註"
        '
        '服務備註ToolStripMenuItem
        '
        Me.服務備註ToolStripMenuItem.Name = "服務備註ToolStripMenuItem"
        Me.服務備註ToolStripMenuItem.Size = New System.Drawing.Size(142, 24)
        Me.服務備註ToolStripMenuItem.Text = "服務備註"
        '
        '錢箱ToolStripMenuItem
        '
        Me.錢箱ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.錢箱ToolStripMenuItem1, Me.顧客顯示器ToolStripMenuItem, Me.磅秤ToolStripMenuItem})
        Me.錢箱ToolStripMenuItem.Name = "錢箱ToolStripMenuItem"
        Me.錢箱ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.錢箱ToolStripMenuItem.Text = "硬體設定"
        '
        '錢箱ToolStripMenuItem1
        '
        Me.錢箱ToolStripMenuItem1.Name = "錢箱ToolStripMenuItem1"
        Me.錢箱ToolStripMenuItem1.Size = New System.Drawing.Size(158, 24)
        Me.錢箱ToolStripMenuItem1.Text = "錢箱"
        '
        '顧客顯示器ToolStripMenuItem
        '
        Me.顧客顯示器ToolStripMenuItem.Name = "顧客顯示器ToolStripMenuItem"
        Me.顧客顯示器ToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.顧客顯示器ToolStripMenuItem.Text = "顧客顯示器"
        '
        '磅秤ToolStripMenuItem
        '
        Me.磅秤ToolStripMenuItem.Name = "磅秤ToolStripMenuItem"
        Me.磅秤ToolStripMenuItem.Size = New System.Drawing.Size(158, 24)
        Me.磅秤ToolStripMenuItem.Text = "磅秤"
        '
        '消費位置設定ToolStripMenuItem
        '
        Me.消費位置設定ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.位置設定ToolStripMenuItem1, Me.位置教學打單ToolStripMenuItem, Me.位置教學換位ToolStripMenuItem, Me.位置教學拆位ToolStripMenuItem, Me.位置教學併位ToolStripMenuItem, Me.位置教學保留ToolStripMenuItem, Me.消費時間限制ToolStripMenuItem, Me.提醒ToolStripMenuItem1})
        Me.消費位置設定ToolStripMenuItem.Name = "消費位置設定ToolStripMenuItem"
        Me.消費位置設定ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.消費位置設定ToolStripMenuItem.Text = "消費位置設定"
        '
        '位置設定ToolStripMenuItem1
        '
        Me.位置設定ToolStripMenuItem1.Name = "位置設定ToolStripMenuItem1"
        Me.位置設定ToolStripMenuItem1.Size = New System.Drawing.Size(181, 24)
        Me.位置設定ToolStripMenuItem1.Text = "位置設定"
        '
        '位置教學打單ToolStripMenuItem
        '
        Me.位置教學打單ToolStripMenuItem.Name = "位置教學打單ToolStripMenuItem"
        Me.位置教學打單ToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.位置教學打單ToolStripMenuItem.Text = "位置教學-打單"
        '
        '位置教學換位ToolStripMenuItem
        '
        Me.位置教學換位ToolStripMenuItem.Name = "位置教學換位ToolStripMenuItem"
        Me.位置教學換位ToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.位置教學換位ToolStripMenuItem.Text = "位置教學-換位"
        '
        '位置教學拆位ToolStripMenuItem
        '
        Me.位置教學拆位ToolStripMenuItem.Name = "位置教學拆位ToolStripMenuItem"
        Me.位置教學拆位ToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.位置教學拆位ToolStripMenuItem.Text = "位置教學-拆位"
        '
        '位置教學併位ToolStripMenuItem
        '
        Me.位置教學併位ToolStripMenuItem.Name = "位置教學併位ToolStripMenuItem"
        Me.位置教學併位ToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.位置教學併位ToolStripMenuItem.Text = "位置教學-併位"
        '
        '位置教學保留ToolStripMenuItem
        '
        Me.位置教學保留ToolStripMenuItem.Name = "位置教學保留ToolStripMenuItem"
        Me.位置教學保留ToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.位置教學保留ToolStripMenuItem.Text = "位置教學-保留"
        '
        '消費時間限制ToolStripMenuItem
        '
        Me.消費時間限制ToolStripMenuItem.Name = "消費時間限制ToolStripMenuItem"
        Me.消費時間限制ToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.消費時間限制ToolStripMenuItem.Text = "消費時間限制"
        '
        '提醒ToolStripMenuItem1
        '
        Me.提醒ToolStripMenuItem1.Name = "提醒ToolStripMenuItem1"
        Me.提醒ToolStripMenuItem1.Size = New System.Drawing.Size(181, 24)
        Me.提醒ToolStripMenuItem1.Text = "提醒"
        '
        'Txttax1
        '
        Me.Txttax1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txttax1.Location = New System.Drawing.Point(65, 19)
        Me.Txttax1.Name = "Txttax1"
        Me.Txttax1.Size = New System.Drawing.Size(81, 26)
        Me.Txttax1.TabIndex = 203
        Me.Txttax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC25
        '
        Me.LabelC25.BackColor = System.Drawing.Color.Transparent
        Me.LabelC25.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC25.ForeColor = System.Drawing.Color.Black
        Me.LabelC25.Location = New System.Drawing.Point(187, 19)
        Me.LabelC25.Name = "LabelC25"
        Me.LabelC25.Size = New System.Drawing.Size(77, 22)
        Me.LabelC25.TabIndex = 200
        Me.LabelC25.Text = "儲值抵扣"
        Me.LabelC25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC25
        '
        Me.TxtC25.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC25.Location = New System.Drawing.Point(268, 17)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(81, 26)
        Me.TxtC25.TabIndex = 201
        Me.TxtC25.Text = "0"
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC12
        '
        Me.LabelC12.BackColor = System.Drawing.Color.Transparent
        Me.LabelC12.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC12.ForeColor = System.Drawing.Color.Black
        Me.LabelC12.Location = New System.Drawing.Point(102, 631)
        Me.LabelC12.Name = "LabelC12"
        Me.LabelC12.Size = New System.Drawing.Size(99, 22)
        Me.LabelC12.TabIndex = 198
        Me.LabelC12.Text = "信用卡結帳"
        Me.LabelC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelC12.Visible = False
        '
        'TxtMoney
        '
        Me.TxtMoney.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtMoney.ForeColor = System.Drawing.Color.Blue
        Me.TxtMoney.Location = New System.Drawing.Point(197, 49)
        Me.TxtMoney.Name = "TxtMoney"
        Me.TxtMoney.Size = New System.Drawing.Size(81, 26)
        Me.TxtMoney.TabIndex = 191
        Me.TxtMoney.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(162, ItemColunOrd)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(77, 22)
        Me.Label10.TabIndex = 184
        Me.Label10.Text = "備註"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TxtC34L)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtA01)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.TxtC34)
        Me.GroupBox1.Location = New System.Drawing.Point(1425, 744)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 68)
        Me.GroupBox1.TabIndex = 203
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Visible = False
        '
        'TxtC34L
        '
        Me.TxtC34L.Location = New System.Drawing.Point(182, 90)
        Me.TxtC34L.Name = "TxtC34L"
        Me.TxtC34L.Size = New System.Drawing.Size(54, 22)
        Me.TxtC34L.TabIndex = 190
        Me.TxtC34L.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(245, 16)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 177
        Me.TxtA01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtA01.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.White
        Me.Label4.Location = New System.Drawing.Point(162, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 22)
        Me.Label4.TabIndex = 176
        Me.Label4.Text = "銷售單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label4.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Location = New System.Drawing.Point(3, 90)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.TabIndex = 172
        Me.Label2.Text = "發票號碼"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC34
        '
        Me.TxtC34.Location = New System.Drawing.Point(55, 90)
        Me.TxtC34.Name = "TxtC34"
        Me.TxtC34.Size = New System.Drawing.Size(121, 22)
        Me.TxtC34.TabIndex = 173
        Me.TxtC34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblLate
        '
        Me.lblLate.AutoSize = True
        Me.lblLate.BackColor = System.Drawing.Color.Transparent
        Me.lblLate.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLate.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLate.Location = New System.Drawing.Point(407, 24)
        Me.lblLate.Name = "lblLate"
        Me.lblLate.Size = New System.Drawing.Size(0, 18)
        Me.lblLate.TabIndex = 261
        Me.lblLate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC04L1
        '
        Me.TxtC04L1.AutoSize = True
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(147, 13)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(ItemColunINV, 16)
        Me.TxtC04L1.TabIndex = 259
        Me.TxtC04L1.TabStop = True
        Me.TxtC04L1.Text = "查看"
        '
        'TxtC04L2
        '
        Me.TxtC04L2.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L2.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TxtC04L2.ForeColor = System.Drawing.Color.Navy
        Me.TxtC04L2.Location = New System.Drawing.Point(63, ItemColC24)
        Me.TxtC04L2.Name = "TxtC04L2"
        Me.TxtC04L2.Size = New System.Drawing.Size(325, ItemColDisCode)
        Me.TxtC04L2.TabIndex = 258
        Me.TxtC04L2.Text = "會員 RG0001 2011/12/01 貴賓 TG0001 2011/12/02"
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04L.ForeColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(147, 13)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(103, 17)
        Me.TxtC04L.TabIndex = 260
        Me.TxtC04L.Text = "儲值：1234567"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(1220, 882)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 168
        Me.TxtC01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC01.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(1134, 889)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 22)
        Me.Label7.TabIndex = 167
        Me.Label7.Text = "銷售日期"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
        '
        'TxtC04
        '
        Me.TxtC04.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04.Location = New System.Drawing.Point(61, 8)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(80, 26)
        Me.TxtC04.TabIndex = 175
        Me.TxtC04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Navy
        Me.Label16.Location = New System.Drawing.Point(139, ItemColDisDelID)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(55, ItemColC22)
        Me.Label16.TabIndex = 190
        Me.Label16.Text = "付現"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC13
        '
        Me.LabelC13.BackColor = System.Drawing.Color.Transparent
        Me.LabelC13.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC13.ForeColor = System.Drawing.Color.Black
        Me.LabelC13.Location = New System.Drawing.Point(126, 663)
        Me.LabelC13.Name = "LabelC13"
        Me.LabelC13.Size = New System.Drawing.Size(74, 22)
        Me.LabelC13.TabIndex = 196
        Me.LabelC13.Text = "現金"
        Me.LabelC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelC13.Visible = False
        '
        'TxtC13
        '
        Me.TxtC13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC13.Location = New System.Drawing.Point(206, 659)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(81, 26)
        Me.TxtC13.TabIndex = 197
        Me.TxtC13.Text = "0"
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC13.Visible = False
        '
        'TxtReturn
        '
        Me.TxtReturn.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtReturn.ForeColor = System.Drawing.Color.Red
        Me.TxtReturn.Location = New System.Drawing.Point(197, 79)
        Me.TxtReturn.Name = "TxtReturn"
        Me.TxtReturn.Size = New System.Drawing.Size(81, 26)
        Me.TxtReturn.TabIndex = 193
        Me.TxtReturn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.DarkRed
        Me.Label18.Location = New System.Drawing.Point(118, 78)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(76, ItemColINV)
        Me.Label18.TabIndex = 192
        Me.Label18.Text = "找零"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC12
        '
        Me.TxtC12.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC12.Location = New System.Drawing.Point(205, 629)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(89, 26)
        Me.TxtC12.TabIndex = 199
        Me.TxtC12.Text = "0"
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC12.Visible = False
        '
        'TxtC44
        '
        Me.TxtC44.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC44.Location = New System.Drawing.Point(1070, 849)
        Me.TxtC44.Name = "TxtC44"
        Me.TxtC44.Size = New System.Drawing.Size(103, 26)
        Me.TxtC44.TabIndex = 195
        Me.TxtC44.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC44.Visible = False
        '
        'btnCust
        '
        Me.btnCust.BackColor = System.Drawing.Color.Transparent
        Me.btnCust.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnCust.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCust.FlatAppearance.BorderSize = 0
        Me.btnCust.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCust.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCust.ForeColor = System.Drawing.Color.Black
        Me.btnCust.Location = New System.Drawing.Point(0, 0)
        Me.btnCust.Name = "btnCust"
        Me.btnCust.Size = New System.Drawing.Size(57, 62)
        Me.btnCust.TabIndex = 212
        Me.btnCust.Text = "顧客"
        Me.btnCust.UseVisualStyleBackColor = False
        '
        'rbOff
        '
        Me.rbOff.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbOff.BackColor = System.Drawing.Color.Transparent
        Me.rbOff.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbOff.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbOff.FlatAppearance.BorderSize = 0
        Me.rbOff.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbOff.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbOff.ForeColor = System.Drawing.Color.Black
        Me.rbOff.Location = New System.Drawing.Point(174, 48)
        Me.rbOff.Name = "rbOff"
        Me.rbOff.Size = New System.Drawing.Size(84, ItemColPur)
        Me.rbOff.TabIndex = 208
        Me.rbOff.Text = "- 折扣"
        Me.rbOff.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbOff.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnCancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCancel.FlatAppearance.BorderSize = 0
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCancel.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Black
        Me.btnCancel.Location = New System.Drawing.Point(819, 243)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(57, 73)
        Me.btnCancel.TabIndex = 207
        Me.btnCancel.Text = "取消"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'rbPID
        '
        Me.rbPID.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbPID.BackColor = System.Drawing.Color.Transparent
        Me.rbPID.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbPID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbPID.FlatAppearance.BorderSize = 0
        Me.rbPID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbPID.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPID.ForeColor = System.Drawing.Color.Black
        Me.rbPID.Location = New System.Drawing.Point(60, 243)
        Me.rbPID.Name = "rbPID"
        Me.rbPID.Size = New System.Drawing.Size(57, 76)
        Me.rbPID.TabIndex = 196
        Me.rbPID.Text = "商品代碼"
        Me.rbPID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbPID.UseVisualStyleBackColor = False
        '
        'btnChange
        '
        Me.btnChange.BackColor = System.Drawing.Color.Transparent
        Me.btnChange.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnChange.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnChange.FlatAppearance.BorderSize = 0
        Me.btnChange.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnChange.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnChange.ForeColor = System.Drawing.Color.Black
        Me.btnChange.Location = New System.Drawing.Point(760, 243)
        Me.btnChange.Name = "btnChange"
        Me.btnChange.Size = New System.Drawing.Size(57, 73)
        Me.btnChange.TabIndex = 213
        Me.btnChange.Text = "換貨"
        Me.btnChange.UseVisualStyleBackColor = False
        '
        'btnPay
        '
        Me.btnPay.BackColor = System.Drawing.Color.Transparent
        Me.btnPay.BackgroundImage = My.Resources.Resources.icon_Pink2
        Me.btnPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPay.FlatAppearance.BorderSize = 0
        Me.btnPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPay.Font = New System.Drawing.Font("微軟正黑體", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPay.ForeColor = System.Drawing.Color.Black
        Me.btnPay.Location = New System.Drawing.Point(877, 243)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(127, 74)
        Me.btnPay.TabIndex = 194
        Me.btnPay.Text = "結帳"
        Me.btnPay.UseVisualStyleBackColor = False
        '
        'rbPCode
        '
        Me.rbPCode.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbPCode.BackColor = System.Drawing.Color.Transparent
        Me.rbPCode.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbPCode.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbPCode.FlatAppearance.BorderSize = 0
        Me.rbPCode.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbPCode.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPCode.ForeColor = System.Drawing.Color.Black
        Me.rbPCode.Location = New System.Drawing.Point(2, 243)
        Me.rbPCode.Name = "rbPCode"
        Me.rbPCode.Size = New System.Drawing.Size(57, 76)
        Me.rbPCode.TabIndex = 177
        Me.rbPCode.Text = "商品條碼"
        Me.rbPCode.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbPCode.UseVisualStyleBackColor = False
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 26.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TxtIn.Location = New System.Drawing.Point(82, 320)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(201, 49)
        Me.TxtIn.TabIndex = 1
        '
        'GroupBoxPOS2
        '
        Me.GroupBoxPOS2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC10)
        Me.GroupBoxPOS2.Controls.Add(Me.LabelC10)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC26)
        Me.GroupBoxPOS2.Controls.Add(Me.LabelC26)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC35)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC15)
        Me.GroupBoxPOS2.Controls.Add(Me.rbOff)
        Me.GroupBoxPOS2.Controls.Add(Me.LabelC11)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC11)
        Me.GroupBoxPOS2.Controls.Add(Me.TxtC36)
        Me.GroupBoxPOS2.Controls.Add(Me.rbSend)
        Me.GroupBoxPOS2.Controls.Add(Me.LabelC15)
        Me.GroupBoxPOS2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBoxPOS2.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxPOS2.Location = New System.Drawing.Point(3, 125)
        Me.GroupBoxPOS2.Name = "GroupBoxPOS2"
        Me.GroupBoxPOS2.Size = New System.Drawing.Size(345, 116)
        Me.GroupBoxPOS2.TabIndex = 204
        Me.GroupBoxPOS2.TabStop = False
        Me.GroupBoxPOS2.Text = "本次交易金額"
        '
        'TxtC10
        '
        Me.TxtC10.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtC10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC10.Location = New System.Drawing.Point(90, 19)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(81, 26)
        Me.TxtC10.TabIndex = 218
        Me.TxtC10.TabStop = False
        Me.TxtC10.Text = "0"
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC10
        '
        Me.LabelC10.BackColor = System.Drawing.Color.Transparent
        Me.LabelC10.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC10.ForeColor = System.Drawing.Color.Black
        Me.LabelC10.Location = New System.Drawing.Point(7, 20)
        Me.LabelC10.Name = "LabelC10"
        Me.LabelC10.Size = New System.Drawing.Size(80, 22)
        Me.LabelC10.TabIndex = 267
        Me.LabelC10.Text = "商品小計"
        Me.LabelC10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC26
        '
        Me.TxtC26.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtC26.Font = New System.Drawing.Font("Arial", 12.0!)
        Me.TxtC26.Location = New System.Drawing.Point(259, 20)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(81, 26)
        Me.TxtC26.TabIndex = 267
        Me.TxtC26.Text = "0"
        Me.TxtC26.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC26
        '
        Me.LabelC26.BackColor = System.Drawing.Color.Transparent
        Me.LabelC26.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC26.ForeColor = System.Drawing.Color.Black
        Me.LabelC26.Location = New System.Drawing.Point(163, 21)
        Me.LabelC26.Name = "LabelC26"
        Me.LabelC26.Size = New System.Drawing.Size(94, 22)
        Me.LabelC26.TabIndex = 268
        Me.LabelC26.Text = "儲值存入"
        Me.LabelC26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC35
        '
        Me.TxtC35.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtC35.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC35.Location = New System.Drawing.Point(259, 50)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(81, 26)
        Me.TxtC35.TabIndex = 179
        Me.TxtC35.Text = "0"
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtC15
        '
        Me.TxtC15.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtC15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC15.Location = New System.Drawing.Point(259, 81)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(81, 26)
        Me.TxtC15.TabIndex = 219
        Me.TxtC15.TabStop = False
        Me.TxtC15.Text = "0"
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC11
        '
        Me.LabelC11.BackColor = System.Drawing.Color.Transparent
        Me.LabelC11.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC11.ForeColor = System.Drawing.Color.Black
        Me.LabelC11.Location = New System.Drawing.Point(7, 50)
        Me.LabelC11.Name = "LabelC11"
        Me.LabelC11.Size = New System.Drawing.Size(80, 22)
        Me.LabelC11.TabIndex = 271
        Me.LabelC11.Text = "服務小計"
        Me.LabelC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC11
        '
        Me.TxtC11.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtC11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC11.Location = New System.Drawing.Point(90, 51)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(81, 26)
        Me.TxtC11.TabIndex = 272
        Me.TxtC11.TabStop = False
        Me.TxtC11.Text = "0"
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtC36
        '
        Me.TxtC36.Anchor = System.Windows.Forms.AnchorStyles.Left
        Me.TxtC36.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC36.Location = New System.Drawing.Point(90, 81)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(81, 26)
        Me.TxtC36.TabIndex = 269
        Me.TxtC36.Text = "0"
        Me.TxtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'rbSend
        '
        Me.rbSend.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbSend.BackColor = System.Drawing.Color.Transparent
        Me.rbSend.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbSend.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbSend.FlatAppearance.BorderSize = 0
        Me.rbSend.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbSend.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSend.ForeColor = System.Drawing.Color.Black
        Me.rbSend.Location = New System.Drawing.Point(4, 79)
        Me.rbSend.Name = "rbSend"
        Me.rbSend.Size = New System.Drawing.Size(84, ItemColPur)
        Me.rbSend.TabIndex = 267
        Me.rbSend.Text = "收取運費"
        Me.rbSend.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbSend.UseVisualStyleBackColor = False
        '
        'LabelC15
        '
        Me.LabelC15.BackColor = System.Drawing.Color.Transparent
        Me.LabelC15.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC15.ForeColor = System.Drawing.Color.Black
        Me.LabelC15.Location = New System.Drawing.Point(178, 82)
        Me.LabelC15.Name = "LabelC15"
        Me.LabelC15.Size = New System.Drawing.Size(80, 22)
        Me.LabelC15.TabIndex = 273
        Me.LabelC15.Text = "=總計"
        Me.LabelC15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txttax2
        '
        Me.Txttax2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txttax2.Location = New System.Drawing.Point(65, 49)
        Me.Txttax2.Name = "Txttax2"
        Me.Txttax2.Size = New System.Drawing.Size(81, 26)
        Me.Txttax2.TabIndex = 245
        Me.Txttax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TxtC45
        '
        Me.TxtC45.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC45.Location = New System.Drawing.Point(119, 87)
        Me.TxtC45.Name = "TxtC45"
        Me.TxtC45.Size = New System.Drawing.Size(89, 26)
        Me.TxtC45.TabIndex = 183
        Me.TxtC45.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Labeltax3
        '
        Me.Labeltax3.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltax3.ForeColor = System.Drawing.Color.Black
        Me.Labeltax3.Location = New System.Drawing.Point(-18, 79)
        Me.Labeltax3.Name = "Labeltax3"
        Me.Labeltax3.Size = New System.Drawing.Size(81, ItemColOrd)
        Me.Labeltax3.TabIndex = 184
        Me.Labeltax3.Text = "含稅額"
        Me.Labeltax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txttax3
        '
        Me.Txttax3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Txttax3.Location = New System.Drawing.Point(65, 79)
        Me.Txttax3.Name = "Txttax3"
        Me.Txttax3.Size = New System.Drawing.Size(81, 26)
        Me.Txttax3.TabIndex = 185
        Me.Txttax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2Image, Me.C01, Me.C01Name, Me.C02, Me.Unit, Me.C03, Me.C04, Me.C06, Me.GS1, Me.GS2, Me.C05Name})
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridView2.Location = New System.Drawing.Point(7, 380)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(999, 228)
        Me.DataGridView2.TabIndex = 206
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "刪除"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G1Image"
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "商品"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01Name
        '
        Me.C01Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.C01Name.DataPropertyName = "C01Name"
        Me.C01Name.HeaderText = "商品"
        Me.C01Name.MinimumWidth = 350
        Me.C01Name.Name = "C01Name"
        Me.C01Name.ReadOnly = True
        Me.C01Name.Width = 350
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "數量"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "單位"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        '
        'C03
        '
        Me.C03.DataPropertyName = "C03"
        Me.C03.HeaderText = "單價"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "金額"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "折%"
        Me.C06.Name = "C06"
        Me.C06.ReadOnly = True
        '
        'GS1
        '
        Me.GS1.DataPropertyName = "GS1"
        Me.GS1.HeaderText = "GS1"
        Me.GS1.Name = "GS1"
        Me.GS1.ReadOnly = True
        Me.GS1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GS1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'GS2
        '
        Me.GS2.DataPropertyName = "GS2"
        Me.GS2.HeaderText = "GS2"
        Me.GS2.Name = "GS2"
        Me.GS2.ReadOnly = True
        Me.GS2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.GS2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C05Name
        '
        Me.C05Name.DataPropertyName = "C05Name"
        Me.C05Name.HeaderText = "服務員"
        Me.C05Name.Name = "C05Name"
        Me.C05Name.ReadOnly = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.sC01, Me.sC01Name, Me.sC02, Me.sC03, Me.sC07, Me.C09, Me.C10, Me.C15, Me.C15Name, Me.C17, Me.sC04, Me.sC04Name, Me.C18, Me.C19, Me.C20, Me.C21, Me.C22})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.Location = New System.Drawing.Point(7, 381)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(943, 178)
        Me.DataGridView1.TabIndex = 207
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = True
        Me.G1D.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G1D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'sC01
        '
        Me.sC01.DataPropertyName = "C01"
        Me.sC01.HeaderText = "服務"
        Me.sC01.Name = "sC01"
        Me.sC01.ReadOnly = True
        '
        'sC01Name
        '
        Me.sC01Name.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.sC01Name.DataPropertyName = "C01Name"
        Me.sC01Name.HeaderText = "名稱"
        Me.sC01Name.MinimumWidth = 290
        Me.sC01Name.Name = "sC01Name"
        Me.sC01Name.ReadOnly = True
        Me.sC01Name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.sC01Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.sC01Name.Width = 290
        '
        'sC02
        '
        Me.sC02.DataPropertyName = "C02"
        Me.sC02.HeaderText = "單價"
        Me.sC02.Name = "sC02"
        Me.sC02.ReadOnly = True
        Me.sC02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'sC03
        '
        Me.sC03.DataPropertyName = "C03"
        Me.sC03.HeaderText = "金額"
        Me.sC03.Name = "sC03"
        Me.sC03.ReadOnly = True
        '
        'sC07
        '
        Me.sC07.DataPropertyName = "C07"
        Me.sC07.HeaderText = "折%"
        Me.sC07.Name = "sC07"
        Me.sC07.ReadOnly = True
        '
        'C09
        '
        Me.C09.DataPropertyName = "C09"
        Me.C09.HeaderText = "C09"
        Me.C09.Name = "C09"
        Me.C09.ReadOnly = True
        Me.C09.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C09.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C10
        '
        Me.C10.DataPropertyName = "C10"
        Me.C10.HeaderText = "C10"
        Me.C10.Name = "C10"
        Me.C10.ReadOnly = True
        Me.C10.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C15
        '
        Me.C15.DataPropertyName = "C15"
        Me.C15.HeaderText = "C15"
        Me.C15.Name = "C15"
        Me.C15.ReadOnly = True
        Me.C15.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C15Name
        '
        Me.C15Name.DataPropertyName = "C15Name"
        Me.C15Name.HeaderText = "回數券"
        Me.C15Name.Name = "C15Name"
        Me.C15Name.ReadOnly = True
        Me.C15Name.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C15Name.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C17
        '
        Me.C17.DataPropertyName = "C17"
        Me.C17.HeaderText = "C17"
        Me.C17.Name = "C17"
        Me.C17.ReadOnly = True
        '
        'sC04
        '
        Me.sC04.DataPropertyName = "C04"
        Me.sC04.HeaderText = "服務員"
        Me.sC04.Name = "sC04"
        Me.sC04.ReadOnly = True
        '
        'sC04Name
        '
        Me.sC04Name.DataPropertyName = "C04Name"
        Me.sC04Name.HeaderText = "服務員"
        Me.sC04Name.Name = "sC04Name"
        Me.sC04Name.ReadOnly = True
        '
        'C18
        '
        Me.C18.DataPropertyName = "C18"
        Me.C18.HeaderText = "C18"
        Me.C18.Name = "C18"
        Me.C18.ReadOnly = True
        Me.C18.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C18.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C19
        '
        Me.C19.DataPropertyName = "C19"
        Me.C19.HeaderText = "C19"
        Me.C19.Name = "C19"
        Me.C19.ReadOnly = True
        Me.C19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'C20
        '
        Me.C20.DataPropertyName = "C20"
        Me.C20.HeaderText = "C20"
        Me.C20.Name = "C20"
        Me.C20.ReadOnly = True
        '
        'C21
        '
        Me.C21.DataPropertyName = "C21"
        Me.C21.HeaderText = "C21"
        Me.C21.Name = "C21"
        Me.C21.ReadOnly = True
        '
        'C22
        '
        Me.C22.DataPropertyName = "C22"
        Me.C22.HeaderText = "數量"
        Me.C22.Name = "C22"
        Me.C22.ReadOnly = True
        '
        'TxtC24
        '
        Me.TxtC24.Location = New System.Drawing.Point(1298, 774)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(121, 22)
        Me.TxtC24.TabIndex = 216
        Me.TxtC24.TabStop = False
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC24.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.lblTime.Font = New System.Drawing.Font("微軟正黑體", 17.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.lblTime.Location = New System.Drawing.Point(788, 3)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(241, ItemColDisDelID)
        Me.lblTime.TabIndex = 220
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxPOS3
        '
        Me.GroupBoxPOS3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPOS3.Controls.Add(Me.txtC70)
        Me.GroupBoxPOS3.Controls.Add(Me.LinkLabC70)
        Me.GroupBoxPOS3.Controls.Add(Me.TxtC37)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelTICK)
        Me.GroupBoxPOS3.Controls.Add(Me.TxtC14)
        Me.GroupBoxPOS3.Controls.Add(Me.TxtC25)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelC14)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelC25)
        Me.GroupBoxPOS3.Controls.Add(Me.TxtC53)
        Me.GroupBoxPOS3.Controls.Add(Me.CheckBoxPAY1)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelC46)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelC37)
        Me.GroupBoxPOS3.Controls.Add(Me.LinkLabC53)
        Me.GroupBoxPOS3.Controls.Add(Me.LabC53)
        Me.GroupBoxPOS3.Controls.Add(Me.LabC13_00000)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelPAY1)
        Me.GroupBoxPOS3.Controls.Add(Me.LabelPAYU)
        Me.GroupBoxPOS3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBoxPOS3.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxPOS3.Location = New System.Drawing.Point(354, 125)
        Me.GroupBoxPOS3.Name = "GroupBoxPOS3"
        Me.GroupBoxPOS3.Size = New System.Drawing.Size(358, 116)
        Me.GroupBoxPOS3.TabIndex = 263
        Me.GroupBoxPOS3.TabStop = False
        Me.GroupBoxPOS3.Text = "支付方式"
        '
        'txtC70
        '
        Me.txtC70.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC70.Location = New System.Drawing.Point(268, ItemColDedPoint)
        Me.txtC70.Name = "txtC70"
        Me.txtC70.Size = New System.Drawing.Size(81, 26)
        Me.txtC70.TabIndex = 940
        Me.txtC70.Text = "0"
        Me.txtC70.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabC70
        '
        Me.LinkLabC70.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC70.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC70.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC70.Location = New System.Drawing.Point(187, 49)
        Me.LinkLabC70.Name = "LinkLabC70"
        Me.LinkLabC70.Size = New System.Drawing.Size(77, 22)
        Me.LinkLabC70.TabIndex = 939
        Me.LinkLabC70.TabStop = True
        Me.LinkLabC70.Text = "抵扣積點"
        Me.LinkLabC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC37
        '
        Me.TxtC37.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC37.Location = New System.Drawing.Point(100, 18)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(81, 26)
        Me.TxtC37.TabIndex = 389
        Me.TxtC37.TabStop = False
        Me.TxtC37.Text = "0"
        Me.TxtC37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelTICK
        '
        Me.LabelTICK.AutoSize = True
        Me.LabelTICK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelTICK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTICK.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTICK.ForeColor = System.Drawing.Color.Red
        Me.LabelTICK.Location = New System.Drawing.Point(61, 93)
        Me.LabelTICK.Name = "LabelTICK"
        Me.LabelTICK.Size = New System.Drawing.Size(60, 23)
        Me.LabelTICK.TabIndex = 472
        Me.LabelTICK.Text = "折價券"
        Me.LabelTICK.Visible = False
        '
        'TxtC14
        '
        Me.TxtC14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC14.Location = New System.Drawing.Point(100, 48)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(81, 26)
        Me.TxtC14.TabIndex = 202
        Me.TxtC14.TabStop = False
        Me.TxtC14.Text = "0"
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LabelC14
        '
        Me.LabelC14.BackColor = System.Drawing.Color.Transparent
        Me.LabelC14.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC14.ForeColor = System.Drawing.Color.Black
        Me.LabelC14.Location = New System.Drawing.Point(-5, 49)
        Me.LabelC14.Name = "LabelC14"
        Me.LabelC14.Size = New System.Drawing.Size(99, 22)
        Me.LabelC14.TabIndex = 203
        Me.LabelC14.Text = "回數券抵扣"
        Me.LabelC14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC53
        '
        Me.TxtC53.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC53.Location = New System.Drawing.Point(61, 78)
        Me.TxtC53.Name = "TxtC53"
        Me.TxtC53.Size = New System.Drawing.Size(120, 26)
        Me.TxtC53.TabIndex = 470
        Me.TxtC53.TabStop = False
        '
        'CheckBoxPAY1
        '
        Me.CheckBoxPAY1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPAY1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxPAY1.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPAY1.Location = New System.Drawing.Point(256, 87)
        Me.CheckBoxPAY1.Name = "CheckBoxPAY1"
        Me.CheckBoxPAY1.Size = New System.Drawing.Size(96, ItemColINV)
        Me.CheckBoxPAY1.TabIndex = 392
        Me.CheckBoxPAY1.Text = "現金付清"
        Me.CheckBoxPAY1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBoxPAY1.UseVisualStyleBackColor = False
        Me.CheckBoxPAY1.Visible = False
        '
        'LabelC46
        '
        Me.LabelC46.BackColor = System.Drawing.Color.Transparent
        Me.LabelC46.ForeColor = System.Drawing.Color.Gray
        Me.LabelC46.Location = New System.Drawing.Point(290, 73)
        Me.LabelC46.Name = "LabelC46"
        Me.LabelC46.Size = New System.Drawing.Size(59, 22)
        Me.LabelC46.TabIndex = 409
        Me.LabelC46.Text = "00003"
        Me.LabelC46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC37
        '
        Me.LabelC37.BackColor = System.Drawing.Color.Transparent
        Me.LabelC37.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC37.ForeColor = System.Drawing.Color.Black
        Me.LabelC37.Location = New System.Drawing.Point(15, 22)
        Me.LabelC37.Name = "LabelC37"
        Me.LabelC37.Size = New System.Drawing.Size(79, 22)
        Me.LabelC37.TabIndex = 390
        Me.LabelC37.Text = "應收帳款"
        Me.LabelC37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabC53
        '
        Me.LinkLabC53.AutoSize = True
        Me.LinkLabC53.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC53.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC53.Location = New System.Drawing.Point(186, 81)
        Me.LinkLabC53.Name = "LinkLabC53"
        Me.LinkLabC53.Size = New System.Drawing.Size(ItemColunOrd, 20)
        Me.LinkLabC53.TabIndex = 471
        Me.LinkLabC53.TabStop = True
        Me.LinkLabC53.Text = "清除"
        Me.LinkLabC53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC53
        '
        Me.LabC53.BackColor = System.Drawing.Color.Transparent
        Me.LabC53.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC53.ForeColor = System.Drawing.Color.Black
        Me.LabC53.Location = New System.Drawing.Point(-10, 81)
        Me.LabC53.Name = "LabC53"
        Me.LabC53.Size = New System.Drawing.Size(72, 22)
        Me.LabC53.TabIndex = 469
        Me.LabC53.Text = "折價券"
        Me.LabC53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC13_00000
        '
        Me.LabC13_00000.BackColor = System.Drawing.Color.Transparent
        Me.LabC13_00000.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabC13_00000.LinkColor = System.Drawing.Color.Navy
        Me.LabC13_00000.Location = New System.Drawing.Point(15, 22)
        Me.LabC13_00000.Name = "LabC13_00000"
        Me.LabC13_00000.Size = New System.Drawing.Size(79, 21)
        Me.LabC13_00000.TabIndex = 420
        Me.LabC13_00000.TabStop = True
        Me.LabC13_00000.Text = "多種支付"
        Me.LabC13_00000.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabelPAY1
        '
        Me.LabelPAY1.AutoSize = True
        Me.LabelPAY1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY1.ForeColor = System.Drawing.Color.Navy
        Me.LabelPAY1.Location = New System.Drawing.Point(262, 79)
        Me.LabelPAY1.Name = "LabelPAY1"
        Me.LabelPAY1.Size = New System.Drawing.Size(73, 20)
        Me.LabelPAY1.TabIndex = 391
        Me.LabelPAY1.Text = "支付刷卡"
        Me.LabelPAY1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPAYU
        '
        Me.LabelPAYU.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAYU.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPAYU.ForeColor = System.Drawing.Color.Navy
        Me.LabelPAYU.Location = New System.Drawing.Point(187, 77)
        Me.LabelPAYU.Name = "LabelPAYU"
        Me.LabelPAYU.Size = New System.Drawing.Size(165, 24)
        Me.LabelPAYU.TabIndex = 421
        Me.LabelPAYU.Text = "多種支付。暫時不顯示"
        Me.LabelPAYU.Visible = False
        '
        'txtC63
        '
        Me.txtC63.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC63.Location = New System.Drawing.Point(5, 628)
        Me.txtC63.Name = "txtC63"
        Me.txtC63.Size = New System.Drawing.Size(81, 26)
        Me.txtC63.TabIndex = 938
        Me.txtC63.Text = "0"
        Me.txtC63.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtC63.Visible = False
        '
        'lblItem
        '
        Me.lblItem.BackColor = System.Drawing.Color.Transparent
        Me.lblItem.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblItem.ForeColor = System.Drawing.Color.DarkBlue
        Me.lblItem.Location = New System.Drawing.Point(289, 320)
        Me.lblItem.Name = "lblItem"
        Me.lblItem.Size = New System.Drawing.Size(406, 60)
        Me.lblItem.TabIndex = 264
        Me.lblItem.Text = "商品名稱 價格"
        '
        'btnEmp
        '
        Me.btnEmp.BackColor = System.Drawing.Color.Transparent
        Me.btnEmp.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnEmp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEmp.FlatAppearance.BorderSize = 0
        Me.btnEmp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEmp.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnEmp.ForeColor = System.Drawing.Color.Black
        Me.btnEmp.Location = New System.Drawing.Point(0, 51)
        Me.btnEmp.Name = "btnEmp"
        Me.btnEmp.Size = New System.Drawing.Size(58, 62)
        Me.btnEmp.TabIndex = 265
        Me.btnEmp.Text = "打單人員"
        Me.btnEmp.UseVisualStyleBackColor = False
        '
        'rbSID
        '
        Me.rbSID.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbSID.BackColor = System.Drawing.Color.Transparent
        Me.rbSID.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbSID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbSID.FlatAppearance.BorderSize = 0
        Me.rbSID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbSID.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSID.ForeColor = System.Drawing.Color.Black
        Me.rbSID.Location = New System.Drawing.Point(119, 243)
        Me.rbSID.Name = "rbSID"
        Me.rbSID.Size = New System.Drawing.Size(57, 76)
        Me.rbSID.TabIndex = 268
        Me.rbSID.Text = "服務輸入"
        Me.rbSID.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbSID.UseVisualStyleBackColor = False
        '
        'GroupBoxPOS4
        '
        Me.GroupBoxPOS4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBoxPOS4.Controls.Add(Me.LinkTax3)
        Me.GroupBoxPOS4.Controls.Add(Me.Label5)
        Me.GroupBoxPOS4.Controls.Add(Me.ButtonHW)
        Me.GroupBoxPOS4.Controls.Add(Me.Labeltax1)
        Me.GroupBoxPOS4.Controls.Add(Me.Txttax1)
        Me.GroupBoxPOS4.Controls.Add(Me.Txttax2)
        Me.GroupBoxPOS4.Controls.Add(Me.Txttax3)
        Me.GroupBoxPOS4.Controls.Add(Me.Labeltax3)
        Me.GroupBoxPOS4.Controls.Add(Me.TxtMoney)
        Me.GroupBoxPOS4.Controls.Add(Me.Label16)
        Me.GroupBoxPOS4.Controls.Add(Me.TxtReturn)
        Me.GroupBoxPOS4.Controls.Add(Me.Label18)
        Me.GroupBoxPOS4.Controls.Add(Me.rbTax)
        Me.GroupBoxPOS4.Controls.Add(Me.Labeltax2)
        Me.GroupBoxPOS4.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBoxPOS4.ForeColor = System.Drawing.Color.Black
        Me.GroupBoxPOS4.Location = New System.Drawing.Point(718, 125)
        Me.GroupBoxPOS4.Name = "GroupBoxPOS4"
        Me.GroupBoxPOS4.Size = New System.Drawing.Size(286, 116)
        Me.GroupBoxPOS4.TabIndex = 272
        Me.GroupBoxPOS4.TabStop = False
        Me.GroupBoxPOS4.Text = "結帳"
        '
        'LinkTax3
        '
        Me.LinkTax3.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LinkTax3.ForeColor = System.Drawing.Color.Black
        Me.LinkTax3.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax3.Location = New System.Drawing.Point(-14, 84)
        Me.LinkTax3.Name = "LinkTax3"
        Me.LinkTax3.Size = New System.Drawing.Size(77, 22)
        Me.LinkTax3.TabIndex = 571
        Me.LinkTax3.TabStop = True
        Me.LinkTax3.Text = "含稅額"
        Me.LinkTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Red
        Me.Label5.Location = New System.Drawing.Point(ItemColC25, -1)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(86, 22)
        Me.Label5.TabIndex = 402
        Me.Label5.Text = "(含免稅品)"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'ButtonHW
        '
        Me.ButtonHW.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonHW.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonHW.FlatAppearance.BorderSize = 0
        Me.ButtonHW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonHW.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonHW.ForeColor = System.Drawing.Color.Black
        Me.ButtonHW.Location = New System.Drawing.Point(152, 16)
        Me.ButtonHW.Name = "ButtonHW"
        Me.ButtonHW.Size = New System.Drawing.Size(129, ItemColPur)
        Me.ButtonHW.TabIndex = 401
        Me.ButtonHW.Text = "據點"
        Me.ButtonHW.UseVisualStyleBackColor = True
        '
        'rbTax
        '
        Me.rbTax.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbTax.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbTax.FlatAppearance.BorderSize = 0
        Me.rbTax.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbTax.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTax.ForeColor = System.Drawing.Color.Black
        Me.rbTax.Location = New System.Drawing.Point(5, 49)
        Me.rbTax.Name = "rbTax"
        Me.rbTax.Size = New System.Drawing.Size(57, ItemColPur)
        Me.rbTax.TabIndex = 400
        Me.rbTax.Text = "稅額"
        Me.rbTax.UseVisualStyleBackColor = True
        '
        'Labeltax2
        '
        Me.Labeltax2.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeltax2.ForeColor = System.Drawing.Color.Black
        Me.Labeltax2.Location = New System.Drawing.Point(-21, 51)
        Me.Labeltax2.Name = "Labeltax2"
        Me.Labeltax2.Size = New System.Drawing.Size(80, 22)
        Me.Labeltax2.TabIndex = 244
        Me.Labeltax2.Text = "稅額"
        Me.Labeltax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnCardID
        '
        Me.btnCardID.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnCardID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCardID.FlatAppearance.BorderSize = 0
        Me.btnCardID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCardID.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCardID.ForeColor = System.Drawing.Color.White
        Me.btnCardID.Location = New System.Drawing.Point(1502, 907)
        Me.btnCardID.Name = "btnCardID"
        Me.btnCardID.Size = New System.Drawing.Size(92, 60)
        Me.btnCardID.TabIndex = 275
        Me.btnCardID.Text = "信用卡號"
        Me.btnCardID.UseVisualStyleBackColor = True
        Me.btnCardID.Visible = False
        '
        'btSN
        '
        Me.btSN.BackColor = System.Drawing.Color.Transparent
        Me.btSN.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btSN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btSN.FlatAppearance.BorderSize = 0
        Me.btSN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btSN.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btSN.ForeColor = System.Drawing.Color.Black
        Me.btSN.Location = New System.Drawing.Point(58, 51)
        Me.btSN.Name = "btSN"
        Me.btSN.Size = New System.Drawing.Size(58, 62)
        Me.btSN.TabIndex = 276
        Me.btSN.Text = "統一編號"
        Me.btSN.UseVisualStyleBackColor = False
        '
        'rbStoreAdd
        '
        Me.rbStoreAdd.BackColor = System.Drawing.Color.Transparent
        Me.rbStoreAdd.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbStoreAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbStoreAdd.FlatAppearance.BorderSize = 0
        Me.rbStoreAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbStoreAdd.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStoreAdd.ForeColor = System.Drawing.Color.Black
        Me.rbStoreAdd.Location = New System.Drawing.Point(528, 243)
        Me.rbStoreAdd.Name = "rbStoreAdd"
        Me.rbStoreAdd.Size = New System.Drawing.Size(57, 76)
        Me.rbStoreAdd.TabIndex = 393
        Me.rbStoreAdd.Text = "儲值存入"
        Me.rbStoreAdd.UseVisualStyleBackColor = False
        '
        'rbCash
        '
        Me.rbCash.BackColor = System.Drawing.Color.Transparent
        Me.rbCash.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbCash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbCash.FlatAppearance.BorderSize = 0
        Me.rbCash.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbCash.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCash.ForeColor = System.Drawing.Color.Black
        Me.rbCash.Location = New System.Drawing.Point(354, 243)
        Me.rbCash.Name = "rbCash"
        Me.rbCash.Size = New System.Drawing.Size(57, 76)
        Me.rbCash.TabIndex = 394
        Me.rbCash.Text = "現金付款"
        Me.rbCash.UseVisualStyleBackColor = False
        '
        'rbTID
        '
        Me.rbTID.BackColor = System.Drawing.Color.Transparent
        Me.rbTID.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbTID.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbTID.FlatAppearance.BorderSize = 0
        Me.rbTID.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbTID.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTID.ForeColor = System.Drawing.Color.Black
        Me.rbTID.Location = New System.Drawing.Point(644, 243)
        Me.rbTID.Name = "rbTID"
        Me.rbTID.Size = New System.Drawing.Size(57, 76)
        Me.rbTID.TabIndex = 396
        Me.rbTID.Text = "回數券售"
        Me.rbTID.UseVisualStyleBackColor = False
        '
        'rbTpay
        '
        Me.rbTpay.BackColor = System.Drawing.Color.Transparent
        Me.rbTpay.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbTpay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbTpay.FlatAppearance.BorderSize = 0
        Me.rbTpay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbTpay.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTpay.ForeColor = System.Drawing.Color.Black
        Me.rbTpay.Location = New System.Drawing.Point(586, 243)
        Me.rbTpay.Name = "rbTpay"
        Me.rbTpay.Size = New System.Drawing.Size(57, 76)
        Me.rbTpay.TabIndex = 397
        Me.rbTpay.Text = "回數券抵"
        Me.rbTpay.UseVisualStyleBackColor = False
        '
        'rbStore
        '
        Me.rbStore.BackColor = System.Drawing.Color.Transparent
        Me.rbStore.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbStore.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbStore.FlatAppearance.BorderSize = 0
        Me.rbStore.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbStore.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbStore.ForeColor = System.Drawing.Color.Black
        Me.rbStore.Location = New System.Drawing.Point(470, 243)
        Me.rbStore.Name = "rbStore"
        Me.rbStore.Size = New System.Drawing.Size(57, 76)
        Me.rbStore.TabIndex = 398
        Me.rbStore.Text = "儲值抵扣"
        Me.rbStore.UseVisualStyleBackColor = False
        '
        'rbCard
        '
        Me.rbCard.BackColor = System.Drawing.Color.Transparent
        Me.rbCard.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbCard.FlatAppearance.BorderSize = 0
        Me.rbCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbCard.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCard.ForeColor = System.Drawing.Color.Black
        Me.rbCard.Location = New System.Drawing.Point(412, 243)
        Me.rbCard.Name = "rbCard"
        Me.rbCard.Size = New System.Drawing.Size(57, 76)
        Me.rbCard.TabIndex = 399
        Me.rbCard.Text = "信用卡付"
        Me.rbCard.UseVisualStyleBackColor = False
        '
        'rbAR
        '
        Me.rbAR.BackColor = System.Drawing.Color.Transparent
        Me.rbAR.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbAR.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbAR.FlatAppearance.BorderSize = 0
        Me.rbAR.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbAR.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbAR.ForeColor = System.Drawing.Color.Black
        Me.rbAR.Location = New System.Drawing.Point(296, 243)
        Me.rbAR.Name = "rbAR"
        Me.rbAR.Size = New System.Drawing.Size(57, 76)
        Me.rbAR.TabIndex = 401
        Me.rbAR.Text = "其他支付"
        Me.rbAR.UseVisualStyleBackColor = False
        '
        'rbCid
        '
        Me.rbCid.Appearance = System.Windows.Forms.Appearance.Button
        Me.rbCid.BackColor = System.Drawing.Color.Transparent
        Me.rbCid.BackgroundImage = My.Resources.Resources.black_icon2
        Me.rbCid.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbCid.FlatAppearance.BorderSize = 0
        Me.rbCid.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbCid.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbCid.ForeColor = System.Drawing.Color.Black
        Me.rbCid.Location = New System.Drawing.Point(268, 51)
        Me.rbCid.Name = "rbCid"
        Me.rbCid.Size = New System.Drawing.Size(57, 62)
        Me.rbCid.TabIndex = 402
        Me.rbCid.Text = "卡片條碼"
        Me.rbCid.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.rbCid.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.RbS)
        Me.Panel1.Controls.Add(Me.RbP)
        Me.Panel1.Location = New System.Drawing.Point(1420, 810)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(179, 63)
        Me.Panel1.TabIndex = 274
        Me.Panel1.Visible = False
        '
        'RbS
        '
        Me.RbS.Appearance = System.Windows.Forms.Appearance.Button
        Me.RbS.BackColor = System.Drawing.Color.Transparent
        Me.RbS.BackgroundImage = My.Resources.Resources.black_icon2
        Me.RbS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RbS.FlatAppearance.BorderSize = 0
        Me.RbS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RbS.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbS.ForeColor = System.Drawing.Color.Black
        Me.RbS.Location = New System.Drawing.Point(89, 3)
        Me.RbS.Name = "RbS"
        Me.RbS.Size = New System.Drawing.Size(85, 58)
        Me.RbS.TabIndex = 274
        Me.RbS.Text = "服務"
        Me.RbS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbS.UseVisualStyleBackColor = False
        '
        'RbP
        '
        Me.RbP.Appearance = System.Windows.Forms.Appearance.Button
        Me.RbP.BackColor = System.Drawing.Color.Transparent
        Me.RbP.BackgroundImage = My.Resources.Resources.black_icon2
        Me.RbP.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RbP.FlatAppearance.BorderSize = 0
        Me.RbP.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RbP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RbP.ForeColor = System.Drawing.Color.Black
        Me.RbP.Location = New System.Drawing.Point(7, 3)
        Me.RbP.Name = "RbP"
        Me.RbP.Size = New System.Drawing.Size(82, 58)
        Me.RbP.TabIndex = 273
        Me.RbP.Text = "商品"
        Me.RbP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RbP.UseVisualStyleBackColor = False
        '
        'ButtonCKPS
        '
        Me.ButtonCKPS.BackColor = System.Drawing.Color.Transparent
        Me.ButtonCKPS.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonCKPS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCKPS.FlatAppearance.BorderSize = 0
        Me.ButtonCKPS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCKPS.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonCKPS.ForeColor = System.Drawing.Color.Black
        Me.ButtonCKPS.Location = New System.Drawing.Point(583, 323)
        Me.ButtonCKPS.Name = "ButtonCKPS"
        Me.ButtonCKPS.Size = New System.Drawing.Size(57, 55)
        Me.ButtonCKPS.TabIndex = 409
        Me.ButtonCKPS.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(700, 322)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(60, 55)
        Me.Button1.TabIndex = 410
        Me.Button1.Text = "列印明細"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Btnpay2
        '
        Me.Btnpay2.BackColor = System.Drawing.Color.Transparent
        Me.Btnpay2.BackgroundImage = My.Resources.Resources.icon_Pink2
        Me.Btnpay2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btnpay2.FlatAppearance.BorderSize = 0
        Me.Btnpay2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btnpay2.Font = New System.Drawing.Font("微軟正黑體", 15.0!, System.Drawing.FontStyle.Bold)
        Me.Btnpay2.ForeColor = System.Drawing.Color.Black
        Me.Btnpay2.Location = New System.Drawing.Point(878, 323)
        Me.Btnpay2.Name = "Btnpay2"
        Me.Btnpay2.Size = New System.Drawing.Size(126, 55)
        Me.Btnpay2.TabIndex = 411
        Me.Btnpay2.Tag = "發票結帳"
        Me.Btnpay2.Text = "發票結帳"
        Me.Btnpay2.UseVisualStyleBackColor = False
        '
        'Label006
        '
        Me.Label006.AutoSize = True
        Me.Label006.Location = New System.Drawing.Point(296, 243)
        Me.Label006.Name = "Label006"
        Me.Label006.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label006.TabIndex = 412
        Me.Label006.Text = "Label1"
        Me.Label006.Visible = False
        '
        'Label005
        '
        Me.Label005.AutoSize = True
        Me.Label005.Location = New System.Drawing.Point(237, 243)
        Me.Label005.Name = "Label005"
        Me.Label005.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label005.TabIndex = 413
        Me.Label005.Text = "Label1"
        Me.Label005.Visible = False
        '
        'Label007
        '
        Me.Label007.AutoSize = True
        Me.Label007.Location = New System.Drawing.Point(354, 243)
        Me.Label007.Name = "Label007"
        Me.Label007.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label007.TabIndex = 414
        Me.Label007.Text = "Label1"
        Me.Label007.Visible = False
        '
        'Label012
        '
        Me.Label012.AutoSize = True
        Me.Label012.Location = New System.Drawing.Point(643, 243)
        Me.Label012.Name = "Label012"
        Me.Label012.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label012.TabIndex = 416
        Me.Label012.Text = "Label1"
        Me.Label012.Visible = False
        '
        'Label011
        '
        Me.Label011.AutoSize = True
        Me.Label011.Location = New System.Drawing.Point(586, 243)
        Me.Label011.Name = "Label011"
        Me.Label011.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label011.TabIndex = 417
        Me.Label011.Text = "Label1"
        Me.Label011.Visible = False
        '
        'Label010
        '
        Me.Label010.AutoSize = True
        Me.Label010.Location = New System.Drawing.Point(528, 243)
        Me.Label010.Name = "Label010"
        Me.Label010.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label010.TabIndex = 418
        Me.Label010.Text = "Label1"
        Me.Label010.Visible = False
        '
        'Label009
        '
        Me.Label009.AutoSize = True
        Me.Label009.Location = New System.Drawing.Point(470, 243)
        Me.Label009.Name = "Label009"
        Me.Label009.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label009.TabIndex = 419
        Me.Label009.Text = "Label1"
        Me.Label009.Visible = False
        '
        'Label008
        '
        Me.Label008.AutoSize = True
        Me.Label008.Location = New System.Drawing.Point(413, 243)
        Me.Label008.Name = "Label008"
        Me.Label008.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label008.TabIndex = 420
        Me.Label008.Text = "Label1"
        Me.Label008.Visible = False
        '
        'Label013
        '
        Me.Label013.AutoSize = True
        Me.Label013.Location = New System.Drawing.Point(702, 243)
        Me.Label013.Name = "Label013"
        Me.Label013.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label013.TabIndex = 422
        Me.Label013.Text = "Label5"
        Me.Label013.Visible = False
        '
        'Label001
        '
        Me.Label001.AutoSize = True
        Me.Label001.Location = New System.Drawing.Point(2, 243)
        Me.Label001.Name = "Label001"
        Me.Label001.Size = New System.Drawing.Size(53, 16)
        Me.Label001.TabIndex = 423
        Me.Label001.Text = "Label12"
        Me.Label001.Visible = False
        '
        'Label002
        '
        Me.Label002.AutoSize = True
        Me.Label002.Location = New System.Drawing.Point(60, 243)
        Me.Label002.Name = "Label002"
        Me.Label002.Size = New System.Drawing.Size(53, 16)
        Me.Label002.TabIndex = 424
        Me.Label002.Text = "Label14"
        Me.Label002.Visible = False
        '
        'Label003
        '
        Me.Label003.AutoSize = True
        Me.Label003.Location = New System.Drawing.Point(119, 243)
        Me.Label003.Name = "Label003"
        Me.Label003.Size = New System.Drawing.Size(53, 16)
        Me.Label003.TabIndex = 425
        Me.Label003.Text = "Label15"
        Me.Label003.Visible = False
        '
        'Label004
        '
        Me.Label004.AutoSize = True
        Me.Label004.Location = New System.Drawing.Point(178, 243)
        Me.Label004.Name = "Label004"
        Me.Label004.Size = New System.Drawing.Size(53, 16)
        Me.Label004.TabIndex = 426
        Me.Label004.Text = "Label17"
        Me.Label004.Visible = False
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(522, 354)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(17, 18)
        Me.TL1.TabIndex = 427
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'ButtonRT
        '
        Me.ButtonRT.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRT.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonRT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonRT.FlatAppearance.BorderSize = 0
        Me.ButtonRT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRT.Font = New System.Drawing.Font("微軟正黑體", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRT.ForeColor = System.Drawing.Color.Black
        Me.ButtonRT.Location = New System.Drawing.Point(869, 52)
        Me.ButtonRT.Name = "ButtonRT"
        Me.ButtonRT.Size = New System.Drawing.Size(70, 74)
        Me.ButtonRT.TabIndex = 428
        Me.ButtonRT.Text = "確認"
        Me.ButtonRT.UseVisualStyleBackColor = False
        '
        'Label016
        '
        Me.Label016.AutoSize = True
        Me.Label016.Location = New System.Drawing.Point(877, 243)
        Me.Label016.Name = "Label016"
        Me.Label016.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label016.TabIndex = 429
        Me.Label016.Text = "Label5"
        Me.Label016.Visible = False
        '
        'Label015
        '
        Me.Label015.AutoSize = True
        Me.Label015.Location = New System.Drawing.Point(819, 243)
        Me.Label015.Name = "Label015"
        Me.Label015.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label015.TabIndex = 430
        Me.Label015.Text = "Label5"
        Me.Label015.Visible = False
        '
        'Label014
        '
        Me.Label014.AutoSize = True
        Me.Label014.Location = New System.Drawing.Point(760, 243)
        Me.Label014.Name = "Label014"
        Me.Label014.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label014.TabIndex = 431
        Me.Label014.Text = "Label5"
        Me.Label014.Visible = False
        '
        'Label017
        '
        Me.Label017.AutoSize = True
        Me.Label017.Location = New System.Drawing.Point(878, 322)
        Me.Label017.Name = "Label017"
        Me.Label017.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label017.TabIndex = 432
        Me.Label017.Text = "Label5"
        Me.Label017.Visible = False
        '
        'Label019
        '
        Me.Label019.AutoSize = True
        Me.Label019.Location = New System.Drawing.Point(587, 323)
        Me.Label019.Name = "Label019"
        Me.Label019.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label019.TabIndex = 433
        Me.Label019.Text = "Label5"
        Me.Label019.Visible = False
        '
        'Label018
        '
        Me.Label018.AutoSize = True
        Me.Label018.Location = New System.Drawing.Point(703, 323)
        Me.Label018.Name = "Label018"
        Me.Label018.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label018.TabIndex = 434
        Me.Label018.Text = "Label5"
        Me.Label018.Visible = False
        '
        'ButtonRT2
        '
        Me.ButtonRT2.BackColor = System.Drawing.Color.Transparent
        Me.ButtonRT2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonRT2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonRT2.FlatAppearance.BorderSize = 0
        Me.ButtonRT2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonRT2.Font = New System.Drawing.Font("微軟正黑體", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonRT2.ForeColor = System.Drawing.Color.Black
        Me.ButtonRT2.Location = New System.Drawing.Point(942, 52)
        Me.ButtonRT2.Name = "ButtonRT2"
        Me.ButtonRT2.Size = New System.Drawing.Size(70, 74)
        Me.ButtonRT2.TabIndex = 435
        Me.ButtonRT2.Text = "上頁"
        Me.ButtonRT2.UseVisualStyleBackColor = False
        '
        'Label020
        '
        Me.Label020.AutoSize = True
        Me.Label020.Location = New System.Drawing.Point(942, 52)
        Me.Label020.Name = "Label020"
        Me.Label020.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label020.TabIndex = 436
        Me.Label020.Text = "Label5"
        Me.Label020.Visible = False
        '
        'Label021
        '
        Me.Label021.AutoSize = True
        Me.Label021.Location = New System.Drawing.Point(869, 52)
        Me.Label021.Name = "Label021"
        Me.Label021.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label021.TabIndex = 437
        Me.Label021.Text = "Label5"
        Me.Label021.Visible = False
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(1045, 728)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 438
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'PrintDocument2
        '
        Me.PrintDocument2.DocumentName = "列印帳單"
        '
        'PrintDocument3
        '
        Me.PrintDocument3.DocumentName = "列印帳單"
        '
        'LabelTBnameALL
        '
        Me.LabelTBnameALL.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.LabelTBnameALL.Font = New System.Drawing.Font("微軟正黑體", 17.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelTBnameALL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(230, Byte), Integer))
        Me.LabelTBnameALL.Location = New System.Drawing.Point(644, 3)
        Me.LabelTBnameALL.Name = "LabelTBnameALL"
        Me.LabelTBnameALL.Size = New System.Drawing.Size(146, ItemColDisDelID)
        Me.LabelTBnameALL.TabIndex = 439
        Me.LabelTBnameALL.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTBID
        '
        Me.LabelTBID.AutoSize = True
        Me.LabelTBID.Location = New System.Drawing.Point(262, 0)
        Me.LabelTBID.Name = "LabelTBID"
        Me.LabelTBID.Size = New System.Drawing.Size(0, 16)
        Me.LabelTBID.TabIndex = 440
        Me.LabelTBID.Visible = False
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(8, 2800)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, 24)
        Me.ComboC05.TabIndex = 217
        '
        'LabelCOK
        '
        Me.LabelCOK.BackColor = System.Drawing.Color.Transparent
        Me.LabelCOK.Font = New System.Drawing.Font("微軟正黑體", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelCOK.ForeColor = System.Drawing.Color.DarkBlue
        Me.LabelCOK.Location = New System.Drawing.Point(283, 318)
        Me.LabelCOK.Name = "LabelCOK"
        Me.LabelCOK.Size = New System.Drawing.Size(285, 53)
        Me.LabelCOK.TabIndex = 441
        Me.LabelCOK.Text = "交易成功。"
        Me.LabelCOK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer2
        '
        Me.Timer2.Interval = 3000
        '
        'rbTime
        '
        Me.rbTime.BackColor = System.Drawing.Color.Transparent
        Me.rbTime.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbTime.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbTime.FlatAppearance.BorderSize = 0
        Me.rbTime.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbTime.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbTime.ForeColor = System.Drawing.Color.Black
        Me.rbTime.Location = New System.Drawing.Point(796, 52)
        Me.rbTime.Name = "rbTime"
        Me.rbTime.Size = New System.Drawing.Size(70, 74)
        Me.rbTime.TabIndex = 442
        Me.rbTime.Tag = ""
        Me.rbTime.Text = "限時0分鐘"
        Me.rbTime.UseVisualStyleBackColor = False
        '
        'TxtTime
        '
        Me.TxtTime.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtTime.Location = New System.Drawing.Point(1264, 802)
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.Size = New System.Drawing.Size(81, 26)
        Me.TxtTime.TabIndex = 443
        Me.TxtTime.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtTime.Visible = False
        '
        'LabelT20TIME
        '
        Me.LabelT20TIME.BackColor = System.Drawing.Color.Transparent
        Me.LabelT20TIME.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelT20TIME.ForeColor = System.Drawing.Color.White
        Me.LabelT20TIME.Location = New System.Drawing.Point(1351, 805)
        Me.LabelT20TIME.Name = "LabelT20TIME"
        Me.LabelT20TIME.Size = New System.Drawing.Size(102, ItemColC22)
        Me.LabelT20TIME.TabIndex = 444
        Me.LabelT20TIME.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelT20TIME.Visible = False
        '
        'Labelc19
        '
        Me.Labelc19.BackColor = System.Drawing.Color.Transparent
        Me.Labelc19.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelc19.ForeColor = System.Drawing.Color.White
        Me.Labelc19.Location = New System.Drawing.Point(1105, 793)
        Me.Labelc19.Name = "Labelc19"
        Me.Labelc19.Size = New System.Drawing.Size(26, ItemColC22)
        Me.Labelc19.TabIndex = 445
        Me.Labelc19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labelc19.Visible = False
        '
        'PrintDocument4
        '
        Me.PrintDocument4.DocumentName = "列印帳單"
        '
        'PrintDocument5
        '
        Me.PrintDocument5.DocumentName = "列印帳單"
        '
        'Labelarea
        '
        Me.Labelarea.BackColor = System.Drawing.Color.Transparent
        Me.Labelarea.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelarea.ForeColor = System.Drawing.Color.White
        Me.Labelarea.Location = New System.Drawing.Point(1086, 817)
        Me.Labelarea.Name = "Labelarea"
        Me.Labelarea.Size = New System.Drawing.Size(159, ItemColC22)
        Me.Labelarea.TabIndex = 446
        Me.Labelarea.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labelarea.Visible = False
        '
        'LabelTBname
        '
        Me.LabelTBname.BackColor = System.Drawing.Color.Transparent
        Me.LabelTBname.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTBname.ForeColor = System.Drawing.Color.White
        Me.LabelTBname.Location = New System.Drawing.Point(1052, 907)
        Me.LabelTBname.Name = "LabelTBname"
        Me.LabelTBname.Size = New System.Drawing.Size(207, ItemColC22)
        Me.LabelTBname.TabIndex = 447
        Me.LabelTBname.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelTBname.Visible = False
        '
        'LabelPO1
        '
        Me.LabelPO1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPO1.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPO1.ForeColor = System.Drawing.Color.White
        Me.LabelPO1.Location = New System.Drawing.Point(1255, 840)
        Me.LabelPO1.Name = "LabelPO1"
        Me.LabelPO1.Size = New System.Drawing.Size(90, ItemColC22)
        Me.LabelPO1.TabIndex = 448
        Me.LabelPO1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelPO1.Visible = False
        '
        'TimerCH
        '
        Me.TimerCH.Enabled = True
        Me.TimerCH.Interval = 4000
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(974, 3)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(70, 48)
        Me.LinkLabel2.TabIndex = 449
        '
        'panQKey
        '
        Me.panQKey.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.panQKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panQKey.Controls.Add(Me.panClose)
        Me.panQKey.Controls.Add(Me.lblQkey2)
        Me.panQKey.Controls.Add(Me.Label3)
        Me.panQKey.Controls.Add(Me.Label1)
        Me.panQKey.Controls.Add(Me.lblQkey)
        Me.panQKey.Location = New System.Drawing.Point(1028, ItemColDefAmt)
        Me.panQKey.Name = "panQKey"
        Me.panQKey.Size = New System.Drawing.Size(632, 660)
        Me.panQKey.TabIndex = 450
        Me.panQKey.Visible = False
        '
        'panClose
        '
        Me.panClose.BackColor = System.Drawing.Color.Transparent
        Me.panClose.BackgroundImage = My.Resources.Resources.black_icon2
        Me.panClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panClose.FlatAppearance.BorderSize = 0
        Me.panClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.panClose.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.panClose.Location = New System.Drawing.Point(529, 11)
        Me.panClose.Name = "panClose"
        Me.panClose.Size = New System.Drawing.Size(87, 64)
        Me.panClose.TabIndex = 2
        Me.panClose.Text = "關閉"
        Me.panClose.UseVisualStyleBackColor = False
        '
        'lblQkey2
        '
        Me.lblQkey2.AutoSize = True
        Me.lblQkey2.BackColor = System.Drawing.Color.Transparent
        Me.lblQkey2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQkey2.ForeColor = System.Drawing.Color.Black
        Me.lblQkey2.Location = New System.Drawing.Point(298, 93)
        Me.lblQkey2.Name = "lblQkey2"
        Me.lblQkey2.Size = New System.Drawing.Size(130, 19)
        Me.lblQkey2.TabIndex = 4
        Me.lblQkey2.Text = "【F1】統一編號"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.White
        Me.Label3.Location = New System.Drawing.Point(13, 626)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(151, 19)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "請按【F8】關閉"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.DarkRed
        Me.Label1.Location = New System.Drawing.Point(ItemColC21, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(394, 63)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "快速功能鍵說明"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblQkey
        '
        Me.lblQkey.AutoSize = True
        Me.lblQkey.BackColor = System.Drawing.Color.Transparent
        Me.lblQkey.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblQkey.ForeColor = System.Drawing.Color.Black
        Me.lblQkey.Location = New System.Drawing.Point(24, 93)
        Me.lblQkey.Name = "lblQkey"
        Me.lblQkey.Size = New System.Drawing.Size(130, 19)
        Me.lblQkey.TabIndex = 0
        Me.lblQkey.Text = "【F1】統一編號"
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(720, 52)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(70, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 451
        Me.PictureBox1.TabStop = False
        '
        'ButtonNO
        '
        Me.ButtonNO.BackColor = System.Drawing.Color.Transparent
        Me.ButtonNO.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonNO.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonNO.FlatAppearance.BorderSize = 0
        Me.ButtonNO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonNO.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonNO.ForeColor = System.Drawing.Color.Black
        Me.ButtonNO.Location = New System.Drawing.Point(869, 52)
        Me.ButtonNO.Name = "ButtonNO"
        Me.ButtonNO.Size = New System.Drawing.Size(70, 74)
        Me.ButtonNO.TabIndex = 452
        Me.ButtonNO.Text = "自訂編號"
        Me.ButtonNO.UseVisualStyleBackColor = False
        '
        'ButtonMBOX
        '
        Me.ButtonMBOX.BackColor = System.Drawing.Color.Transparent
        Me.ButtonMBOX.BackgroundImage = My.Resources.Resources.gray_icon
        Me.ButtonMBOX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonMBOX.FlatAppearance.BorderSize = 0
        Me.ButtonMBOX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonMBOX.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonMBOX.ForeColor = System.Drawing.Color.Black
        Me.ButtonMBOX.Location = New System.Drawing.Point(642, 323)
        Me.ButtonMBOX.Name = "ButtonMBOX"
        Me.ButtonMBOX.Size = New System.Drawing.Size(57, 55)
        Me.ButtonMBOX.TabIndex = 453
        Me.ButtonMBOX.Text = "錢箱"
        Me.ButtonMBOX.UseVisualStyleBackColor = False
        '
        'CheckBoxS2
        '
        Me.CheckBoxS2.BackColor = System.Drawing.Color.FromArgb(CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(80, Byte), Integer))
        Me.CheckBoxS2.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBoxS2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.CheckBoxS2.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CheckBoxS2.Location = New System.Drawing.Point(788, 3)
        Me.CheckBoxS2.Name = "CheckBoxS2"
        Me.CheckBoxS2.Size = New System.Drawing.Size(226, ItemColDisDelID)
        Me.CheckBoxS2.TabIndex = 455
        Me.CheckBoxS2.Text = "結帳後，關閉位子"
        Me.CheckBoxS2.UseVisualStyleBackColor = False
        Me.CheckBoxS2.Visible = False
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 5000
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSG.Location = New System.Drawing.Point(80, 370)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(161, ItemColOrd)
        Me.LabelMSG.TabIndex = 456
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'txtC05Value
        '
        Me.txtC05Value.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC05Value.Location = New System.Drawing.Point(119, 57)
        Me.txtC05Value.Name = "txtC05Value"
        Me.txtC05Value.Size = New System.Drawing.Size(89, 26)
        Me.txtC05Value.TabIndex = 457
        Me.txtC05Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.txtC05Value.Visible = False
        '
        'TxtC47
        '
        Me.TxtC47.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC47.Location = New System.Drawing.Point(243, 629)
        Me.TxtC47.Name = "TxtC47"
        Me.TxtC47.Size = New System.Drawing.Size(95, 25)
        Me.TxtC47.TabIndex = 458
        Me.TxtC47.Text = "儲值回饋"
        Me.TxtC47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC47.Visible = False
        '
        'btnC48
        '
        Me.btnC48.BackColor = System.Drawing.Color.Transparent
        Me.btnC48.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnC48.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnC48.FlatAppearance.BorderSize = 0
        Me.btnC48.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnC48.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnC48.ForeColor = System.Drawing.Color.Black
        Me.btnC48.Location = New System.Drawing.Point(210, 51)
        Me.btnC48.Name = "btnC48"
        Me.btnC48.Size = New System.Drawing.Size(57, 62)
        Me.btnC48.TabIndex = 459
        Me.btnC48.Text = "1人消費"
        Me.btnC48.UseVisualStyleBackColor = False
        '
        'txtC48
        '
        Me.txtC48.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC48.ForeColor = System.Drawing.Color.Blue
        Me.txtC48.Location = New System.Drawing.Point(665, 2800)
        Me.txtC48.Name = "txtC48"
        Me.txtC48.Size = New System.Drawing.Size(81, 26)
        Me.txtC48.TabIndex = 460
        Me.txtC48.Text = "1"
        Me.txtC48.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtC49
        '
        Me.txtC49.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC49.Location = New System.Drawing.Point(243, 658)
        Me.txtC49.Name = "txtC49"
        Me.txtC49.Size = New System.Drawing.Size(95, 25)
        Me.txtC49.TabIndex = 461
        Me.txtC49.Text = "消費回饋"
        Me.txtC49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC49.Visible = False
        '
        'RBComp
        '
        Me.RBComp.Appearance = System.Windows.Forms.Appearance.Button
        Me.RBComp.BackColor = System.Drawing.Color.Transparent
        Me.RBComp.BackgroundImage = My.Resources.Resources.black_icon2
        Me.RBComp.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RBComp.FlatAppearance.BorderSize = 0
        Me.RBComp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RBComp.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RBComp.ForeColor = System.Drawing.Color.Black
        Me.RBComp.Location = New System.Drawing.Point(178, 243)
        Me.RBComp.Name = "RBComp"
        Me.RBComp.Size = New System.Drawing.Size(57, 76)
        Me.RBComp.TabIndex = 462
        Me.RBComp.Text = "組合商品"
        Me.RBComp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RBComp.UseVisualStyleBackColor = False
        '
        'rbPay
        '
        Me.rbPay.BackColor = System.Drawing.Color.Transparent
        Me.rbPay.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbPay.FlatAppearance.BorderSize = 0
        Me.rbPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbPay.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPay.ForeColor = System.Drawing.Color.Black
        Me.rbPay.Location = New System.Drawing.Point(237, 243)
        Me.rbPay.Name = "rbPay"
        Me.rbPay.Size = New System.Drawing.Size(57, 76)
        Me.rbPay.TabIndex = 463
        Me.rbPay.Text = "多種支付"
        Me.rbPay.UseVisualStyleBackColor = False
        '
        'Label_sale_add
        '
        Me.Label_sale_add.AutoSize = True
        Me.Label_sale_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_sale_add.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_sale_add.Location = New System.Drawing.Point(194, 102)
        Me.Label_sale_add.Name = "Label_sale_add"
        Me.Label_sale_add.Size = New System.Drawing.Size(14, 18)
        Me.Label_sale_add.TabIndex = 464
        Me.Label_sale_add.Text = " "
        Me.Label_sale_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_sale_add.Visible = False
        '
        'TimerMSG2
        '
        Me.TimerMSG2.Interval = 5000
        '
        'rbPS1
        '
        Me.rbPS1.BackColor = System.Drawing.Color.Transparent
        Me.rbPS1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.rbPS1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.rbPS1.FlatAppearance.BorderSize = 0
        Me.rbPS1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.rbPS1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbPS1.ForeColor = System.Drawing.Color.Black
        Me.rbPS1.Location = New System.Drawing.Point(702, 243)
        Me.rbPS1.Name = "rbPS1"
        Me.rbPS1.Size = New System.Drawing.Size(57, 76)
        Me.rbPS1.TabIndex = 465
        Me.rbPS1.Text = "多元支付"
        Me.rbPS1.UseVisualStyleBackColor = False
        '
        'panKey
        '
        Me.panKey.BackColor = System.Drawing.Color.Transparent
        Me.panKey.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.panKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panKey.Controls.Add(Me.btnClosePan)
        Me.panKey.Controls.Add(Me.btnInput)
        Me.panKey.Controls.Add(Me.btnClear)
        Me.panKey.Controls.Add(Me.txtC03)
        Me.panKey.Location = New System.Drawing.Point(296, 700)
        Me.panKey.Name = "panKey"
        Me.panKey.Size = New System.Drawing.Size(388, 452)
        Me.panKey.TabIndex = 466
        Me.panKey.Visible = False
        '
        'btnClosePan
        '
        Me.btnClosePan.BackColor = System.Drawing.Color.Transparent
        Me.btnClosePan.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClosePan.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClosePan.FlatAppearance.BorderSize = 0
        Me.btnClosePan.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClosePan.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClosePan.ForeColor = System.Drawing.Color.Black
        Me.btnClosePan.Location = New System.Drawing.Point(333, 8)
        Me.btnClosePan.Name = "btnClosePan"
        Me.btnClosePan.Size = New System.Drawing.Size(ItemColunINV, ItemColC19)
        Me.btnClosePan.TabIndex = 114
        Me.btnClosePan.Text = "X"
        Me.btnClosePan.UseVisualStyleBackColor = False
        '
        'btnInput
        '
        Me.btnInput.BackColor = System.Drawing.Color.Transparent
        Me.btnInput.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnInput.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnInput.FlatAppearance.BorderSize = 0
        Me.btnInput.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnInput.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnInput.ForeColor = System.Drawing.Color.Black
        Me.btnInput.Location = New System.Drawing.Point(268, 381)
        Me.btnInput.Name = "btnInput"
        Me.btnInput.Size = New System.Drawing.Size(107, 64)
        Me.btnInput.TabIndex = 113
        Me.btnInput.Text = "確定"
        Me.btnInput.UseVisualStyleBackColor = False
        '
        'btnClear
        '
        Me.btnClear.BackColor = System.Drawing.Color.Transparent
        Me.btnClear.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClear.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClear.FlatAppearance.BorderSize = 0
        Me.btnClear.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClear.ForeColor = System.Drawing.Color.Black
        Me.btnClear.Location = New System.Drawing.Point(155, 381)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(107, 64)
        Me.btnClear.TabIndex = 112
        Me.btnClear.Text = "清空"
        Me.btnClear.UseVisualStyleBackColor = False
        '
        'txtC03
        '
        Me.txtC03.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtC03.Location = New System.Drawing.Point(15, ItemColDedPoint)
        Me.txtC03.Multiline = True
        Me.txtC03.Name = "txtC03"
        Me.txtC03.Size = New System.Drawing.Size(358, 329)
        Me.txtC03.TabIndex = 0
        '
        'Label0171
        '
        Me.Label0171.AutoSize = True
        Me.Label0171.Location = New System.Drawing.Point(645, 323)
        Me.Label0171.Name = "Label0171"
        Me.Label0171.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label0171.TabIndex = 467
        Me.Label0171.Text = "Label5"
        Me.Label0171.Visible = False
        '
        'panCUS
        '
        Me.panCUS.BackColor = System.Drawing.Color.Transparent
        Me.panCUS.Controls.Add(Me.TxtC04L2)
        Me.panCUS.Controls.Add(Me.btnCust)
        Me.panCUS.Controls.Add(Me.TxtC04)
        Me.panCUS.Controls.Add(Me.TxtC04L1)
        Me.panCUS.Controls.Add(Me.TxtC04L)
        Me.panCUS.Controls.Add(Me.LabelTBID)
        Me.panCUS.Location = New System.Drawing.Point(327, 51)
        Me.panCUS.Name = "panCUS"
        Me.panCUS.Size = New System.Drawing.Size(394, 80)
        Me.panCUS.TabIndex = 468
        '
        'Timerlcd
        '
        Me.Timerlcd.Interval = 15000
        '
        'TimerTICK
        '
        Me.TimerTICK.Interval = 4500
        '
        'LabelEmpLoad
        '
        Me.LabelEmpLoad.BackColor = System.Drawing.Color.Transparent
        Me.LabelEmpLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEmpLoad.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmpLoad.ForeColor = System.Drawing.Color.Black
        Me.LabelEmpLoad.Location = New System.Drawing.Point(ItemColINV, 649)
        Me.LabelEmpLoad.Name = "LabelEmpLoad"
        Me.LabelEmpLoad.Size = New System.Drawing.Size(224, 102)
        Me.LabelEmpLoad.TabIndex = 469
        Me.LabelEmpLoad.Text = "刷卡訊息"
        Me.LabelEmpLoad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelEmpLoad.Visible = False
        '
        'LabelT20TIMEend
        '
        Me.LabelT20TIMEend.AutoSize = True
        Me.LabelT20TIMEend.Location = New System.Drawing.Point(289, 612)
        Me.LabelT20TIMEend.Name = "LabelT20TIMEend"
        Me.LabelT20TIMEend.Size = New System.Drawing.Size(111, 16)
        Me.LabelT20TIMEend.TabIndex = 470
        Me.LabelT20TIMEend.Text = "LabelT20TIMEend"
        Me.LabelT20TIMEend.Visible = False
        '
        'Btnpay2_2
        '
        Me.Btnpay2_2.BackColor = System.Drawing.Color.Transparent
        Me.Btnpay2_2.BackgroundImage = My.Resources.Resources.icon_Pink2
        Me.Btnpay2_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btnpay2_2.FlatAppearance.BorderSize = 0
        Me.Btnpay2_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btnpay2_2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnpay2_2.ForeColor = System.Drawing.Color.Black
        Me.Btnpay2_2.Location = New System.Drawing.Point(821, 324)
        Me.Btnpay2_2.Name = "Btnpay2_2"
        Me.Btnpay2_2.Size = New System.Drawing.Size(55, 54)
        Me.Btnpay2_2.TabIndex = 471
        Me.Btnpay2_2.Tag = "發票結帳"
        Me.Btnpay2_2.Text = "載具結帳"
        Me.Btnpay2_2.UseVisualStyleBackColor = False
        Me.Btnpay2_2.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(823, 322)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label6.TabIndex = 472
        Me.Label6.Text = "Label5"
        Me.Label6.Visible = False
        '
        'LabelTAX
        '
        Me.LabelTAX.AutoSize = True
        Me.LabelTAX.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelTAX.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTAX.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTAX.ForeColor = System.Drawing.Color.Red
        Me.LabelTAX.Location = New System.Drawing.Point(783, 229)
        Me.LabelTAX.Name = "LabelTAX"
        Me.LabelTAX.Size = New System.Drawing.Size(60, 23)
        Me.LabelTAX.TabIndex = 572
        Me.LabelTAX.Text = "折價券"
        Me.LabelTAX.Visible = False
        '
        'TimerTax
        '
        Me.TimerTax.Interval = 4500
        '
        'LabelCCmsg
        '
        Me.LabelCCmsg.BackColor = System.Drawing.Color.Transparent
        Me.LabelCCmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCCmsg.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCCmsg.ForeColor = System.Drawing.Color.Black
        Me.LabelCCmsg.Location = New System.Drawing.Point(ItemColINV, 528)
        Me.LabelCCmsg.Name = "LabelCCmsg"
        Me.LabelCCmsg.Size = New System.Drawing.Size(224, 102)
        Me.LabelCCmsg.TabIndex = 573
        Me.LabelCCmsg.Text = "刷卡訊息"
        Me.LabelCCmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCCmsg.Visible = False
        '
        'TimerCCARD
        '
        Me.TimerCCARD.Interval = 1000
        '
        'PanelC
        '
        Me.PanelC.BackColor = System.Drawing.Color.Gainsboro
        Me.PanelC.Controls.Add(Me.LabelPrn2_3)
        Me.PanelC.Controls.Add(Me.LabelPrn4B)
        Me.PanelC.Controls.Add(Me.LabelPrn2_2)
        Me.PanelC.Controls.Add(Me.LabelPrn4A)
        Me.PanelC.Controls.Add(Me.LabelPrn3)
        Me.PanelC.Location = New System.Drawing.Point(706, 553)
        Me.PanelC.Name = "PanelC"
        Me.PanelC.Size = New System.Drawing.Size(298, 155)
        Me.PanelC.TabIndex = 574
        Me.PanelC.Tag = "no_size"
        Me.PanelC.Visible = False
        '
        'LabelPrn2_3
        '
        Me.LabelPrn2_3.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrn2_3.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.LabelPrn2_3.Location = New System.Drawing.Point(0, 0)
        Me.LabelPrn2_3.Name = "LabelPrn2_3"
        Me.LabelPrn2_3.Size = New System.Drawing.Size(283, 11)
        Me.LabelPrn2_3.TabIndex = 392
        Me.LabelPrn2_3.Text = "LabelPrn2_3"
        Me.LabelPrn2_3.UseCompatibleTextRendering = True
        '
        'LabelPrn4B
        '
        Me.LabelPrn4B.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrn4B.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrn4B.Location = New System.Drawing.Point(0, ItemColC24)
        Me.LabelPrn4B.Name = "LabelPrn4B"
        Me.LabelPrn4B.Size = New System.Drawing.Size(287, 75)
        Me.LabelPrn4B.TabIndex = 400
        Me.LabelPrn4B.Text = "LabelPrn4B" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "2" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "3" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "4" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.LabelPrn4B.UseCompatibleTextRendering = True
        '
        'LabelPrn2_2
        '
        Me.LabelPrn2_2.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrn2_2.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrn2_2.Location = New System.Drawing.Point(0, 11)
        Me.LabelPrn2_2.Name = "LabelPrn2_2"
        Me.LabelPrn2_2.Size = New System.Drawing.Size(283, 11)
        Me.LabelPrn2_2.TabIndex = 391
        Me.LabelPrn2_2.Text = "LabelPrn2_2"
        Me.LabelPrn2_2.UseCompatibleTextRendering = True
        '
        'LabelPrn4A
        '
        Me.LabelPrn4A.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrn4A.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.LabelPrn4A.Location = New System.Drawing.Point(0, 24)
        Me.LabelPrn4A.Name = "LabelPrn4A"
        Me.LabelPrn4A.Size = New System.Drawing.Size(262, 15)
        Me.LabelPrn4A.TabIndex = 384
        Me.LabelPrn4A.Text = "LabelPrn4A"
        Me.LabelPrn4A.UseCompatibleTextRendering = True
        '
        'LabelPrn3
        '
        Me.LabelPrn3.BackColor = System.Drawing.Color.Transparent
        Me.LabelPrn3.Font = New System.Drawing.Font("Arial", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelPrn3.Location = New System.Drawing.Point(0, 17)
        Me.LabelPrn3.Name = "LabelPrn3"
        Me.LabelPrn3.Size = New System.Drawing.Size(252, 10)
        Me.LabelPrn3.TabIndex = 383
        Me.LabelPrn3.Text = "LabelPrn3"
        Me.LabelPrn3.UseCompatibleTextRendering = True
        '
        'PrintDocument6
        '
        Me.PrintDocument6.DocumentName = "列印帳單"
        '
        'PrintDialog6
        '
        Me.PrintDialog6.UseEXDialog = True
        '
        'ButtonADD
        '
        Me.ButtonADD.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonADD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonADD.FlatAppearance.BorderSize = 0
        Me.ButtonADD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonADD.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonADD.ForeColor = System.Drawing.Color.Black
        Me.ButtonADD.Location = New System.Drawing.Point(2, 319)
        Me.ButtonADD.Name = "ButtonADD"
        Me.ButtonADD.Size = New System.Drawing.Size(48, ItemColC21)
        Me.ButtonADD.TabIndex = 575
        Me.ButtonADD.Text = "+"
        Me.ButtonADD.UseVisualStyleBackColor = True
        '
        'ButtonCUT
        '
        Me.ButtonCUT.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonCUT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCUT.FlatAppearance.BorderSize = 0
        Me.ButtonCUT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCUT.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonCUT.ForeColor = System.Drawing.Color.Black
        Me.ButtonCUT.Location = New System.Drawing.Point(50, 319)
        Me.ButtonCUT.Name = "ButtonCUT"
        Me.ButtonCUT.Size = New System.Drawing.Size(ItemColPur, ItemColC21)
        Me.ButtonCUT.TabIndex = 576
        Me.ButtonCUT.Text = "-"
        Me.ButtonCUT.UseVisualStyleBackColor = True
        '
        'ButtonCOUNT
        '
        Me.ButtonCOUNT.BackgroundImage = My.Resources.Resources.black_icon2
        Me.ButtonCOUNT.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ButtonCOUNT.FlatAppearance.BorderSize = 0
        Me.ButtonCOUNT.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonCOUNT.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ButtonCOUNT.ForeColor = System.Drawing.Color.Black
        Me.ButtonCOUNT.Location = New System.Drawing.Point(3, 353)
        Me.ButtonCOUNT.Name = "ButtonCOUNT"
        Me.ButtonCOUNT.Size = New System.Drawing.Size(77, 26)
        Me.ButtonCOUNT.TabIndex = 577
        Me.ButtonCOUNT.Text = "1"
        Me.ButtonCOUNT.UseVisualStyleBackColor = True
        '
        'Btnpay2_3
        '
        Me.Btnpay2_3.BackColor = System.Drawing.Color.Transparent
        Me.Btnpay2_3.BackgroundImage = My.Resources.Resources.icon_Pink2
        Me.Btnpay2_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Btnpay2_3.FlatAppearance.BorderSize = 0
        Me.Btnpay2_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Btnpay2_3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btnpay2_3.ForeColor = System.Drawing.Color.Black
        Me.Btnpay2_3.Location = New System.Drawing.Point(761, 323)
        Me.Btnpay2_3.Name = "Btnpay2_3"
        Me.Btnpay2_3.Size = New System.Drawing.Size(58, 55)
        Me.Btnpay2_3.TabIndex = 578
        Me.Btnpay2_3.Tag = "發票結帳"
        Me.Btnpay2_3.Text = "會員載具"
        Me.Btnpay2_3.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(763, 322)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(ItemColDedPoint, 16)
        Me.Label8.TabIndex = 579
        Me.Label8.Text = "Label5"
        Me.Label8.Visible = False
        '
        'Paneldoor
        '
        Me.Paneldoor.BackColor = System.Drawing.Color.Transparent
        Me.Paneldoor.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.Paneldoor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Paneldoor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneldoor.Controls.Add(Me.LinkLabel1)
        Me.Paneldoor.Controls.Add(Me.Button4)
        Me.Paneldoor.Controls.Add(Me.Button2)
        Me.Paneldoor.Controls.Add(Me.Button3)
        Me.Paneldoor.Controls.Add(Me.Button5)
        Me.Paneldoor.Controls.Add(Me.btnCloseLN)
        Me.Paneldoor.Location = New System.Drawing.Point(344, 386)
        Me.Paneldoor.Name = "Paneldoor"
        Me.Paneldoor.Size = New System.Drawing.Size(388, 308)
        Me.Paneldoor.TabIndex = 467
        Me.Paneldoor.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(ItemColINV, 270)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(ItemColDisType, 21)
        Me.LinkLabel1.TabIndex = 585
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "設定"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(205, 220)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(162, 69)
        Me.Button4.TabIndex = 584
        Me.Button4.Text = "iPass"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(205, 135)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(162, 69)
        Me.Button2.TabIndex = 583
        Me.Button2.Text = "iCash"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(206, 49)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(162, 69)
        Me.Button3.TabIndex = 582
        Me.Button3.Text = "悠遊卡"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(23, 49)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(161, 184)
        Me.Button5.TabIndex = 581
        Me.Button5.Text = "QR code 支付"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'btnCloseLN
        '
        Me.btnCloseLN.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseLN.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnCloseLN.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseLN.FlatAppearance.BorderSize = 0
        Me.btnCloseLN.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseLN.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCloseLN.ForeColor = System.Drawing.Color.Black
        Me.btnCloseLN.Location = New System.Drawing.Point(315, 2)
        Me.btnCloseLN.Name = "btnCloseLN"
        Me.btnCloseLN.Size = New System.Drawing.Size(69, ItemColunINV)
        Me.btnCloseLN.TabIndex = 114
        Me.btnCloseLN.Text = "X"
        Me.btnCloseLN.UseVisualStyleBackColor = False
        '
        'txtC55
        '
        Me.txtC55.Location = New System.Drawing.Point(253, 691)
        Me.txtC55.Name = "txtC55"
        Me.txtC55.Size = New System.Drawing.Size(95, 22)
        Me.txtC55.TabIndex = 580
        Me.txtC55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC55.Visible = False
        '
        'frmDailySalePOSEZ
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1018, 736)
        Me.Controls.Add(Me.LabelMSG)
        Me.Controls.Add(Me.txtC63)
        Me.Controls.Add(Me.LabelEmpLoad)
        Me.Controls.Add(Me.LabelCCmsg)
        Me.Controls.Add(Me.panKey)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.Paneldoor)
        Me.Controls.Add(Me.panQKey)
        Me.Controls.Add(Me.CheckBoxS2)
        Me.Controls.Add(Me.Label019)
        Me.Controls.Add(Me.ButtonCKPS)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Btnpay2_3)
        Me.Controls.Add(Me.ButtonCOUNT)
        Me.Controls.Add(Me.ButtonCUT)
        Me.Controls.Add(Me.ButtonADD)
        Me.Controls.Add(Me.Label018)
        Me.Controls.Add(Me.PanelC)
        Me.Controls.Add(Me.LabelTAX)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabelT20TIMEend)
        Me.Controls.Add(Me.Label021)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.LabelC12)
        Me.Controls.Add(Me.lblLate)
        Me.Controls.Add(Me.Label0171)
        Me.Controls.Add(Me.LabelC13)
        Me.Controls.Add(Me.LabelTBnameALL)
        Me.Controls.Add(Me.TxtC13)
        Me.Controls.Add(Me.Label_sale_add)
        Me.Controls.Add(Me.Label004)
        Me.Controls.Add(Me.RBComp)
        Me.Controls.Add(Me.txtC49)
        Me.Controls.Add(Me.btnC48)
        Me.Controls.Add(Me.TxtC47)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.GroupBoxPOS3)
        Me.Controls.Add(Me.rbTime)
        Me.Controls.Add(Me.LabelPO1)
        Me.Controls.Add(Me.LabelTBname)
        Me.Controls.Add(Me.Labelarea)
        Me.Controls.Add(Me.Labelc19)
        Me.Controls.Add(Me.LabelT20TIME)
        Me.Controls.Add(Me.TxtTime)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.Label020)
        Me.Controls.Add(Me.ButtonRT2)
        Me.Controls.Add(Me.Label017)
        Me.Controls.Add(Me.Label014)
        Me.Controls.Add(Me.Label015)
        Me.Controls.Add(Me.Label016)
        Me.Controls.Add(Me.Label003)
        Me.Controls.Add(Me.Label002)
        Me.Controls.Add(Me.Label001)
        Me.Controls.Add(Me.Label008)
        Me.Controls.Add(Me.Label009)
        Me.Controls.Add(Me.Label010)
        Me.Controls.Add(Me.Label011)
        Me.Controls.Add(Me.Label012)
        Me.Controls.Add(Me.Label007)
        Me.Controls.Add(Me.Label005)
        Me.Controls.Add(Me.Label006)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.TxtC45)
        Me.Controls.Add(Me.rbCid)
        Me.Controls.Add(Me.rbAR)
        Me.Controls.Add(Me.rbCard)
        Me.Controls.Add(Me.rbStore)
        Me.Controls.Add(Me.rbTpay)
        Me.Controls.Add(Me.rbTID)
        Me.Controls.Add(Me.rbCash)
        Me.Controls.Add(Me.rbStoreAdd)
        Me.Controls.Add(Me.btSN)
        Me.Controls.Add(Me.rbSID)
        Me.Controls.Add(Me.btnEmp)
        Me.Controls.Add(Me.GroupBoxPOS2)
        Me.Controls.Add(Me.btnChange)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnCardID)
        Me.Controls.Add(Me.TxtC44)
        Me.Controls.Add(Me.TxtC24)
        Me.Controls.Add(Me.txtC05Value)
        Me.Controls.Add(Me.txtC48)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.panCUS)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ButtonRT)
        Me.Controls.Add(Me.rbPay)
        Me.Controls.Add(Me.rbPCode)
        Me.Controls.Add(Me.rbPID)
        Me.Controls.Add(Me.ButtonNO)
        Me.Controls.Add(Me.btnPay)
        Me.Controls.Add(Me.Btnpay2_2)
        Me.Controls.Add(Me.ButtonMBOX)
        Me.Controls.Add(Me.GroupBoxPOS4)
        Me.Controls.Add(Me.LabelCOK)
        Me.Controls.Add(Me.lblItem)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Btnpay2)
        Me.Controls.Add(Me.Label013)
        Me.Controls.Add(Me.rbPS1)
        Me.Controls.Add(Me.txtC55)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDailySalePOSEZ"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = " "
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxPOS2.ResumeLayout(False)
        Me.GroupBoxPOS2.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBoxPOS3.ResumeLayout(False)
        Me.GroupBoxPOS3.PerformLayout()
        Me.GroupBoxPOS4.ResumeLayout(False)
        Me.GroupBoxPOS4.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.panQKey.ResumeLayout(False)
        Me.panQKey.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panKey.ResumeLayout(False)
        Me.panKey.PerformLayout()
        Me.panCUS.ResumeLayout(False)
        Me.panCUS.PerformLayout()
        Me.PanelC.ResumeLayout(False)
        Me.Paneldoor.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
