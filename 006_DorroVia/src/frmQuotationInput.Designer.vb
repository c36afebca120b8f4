Partial Class frmQuotationInput
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Combo26 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Combo25 = New System.Windows.Forms.ComboBox()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtC39 = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtC38 = New System.Windows.Forms.TextBox()
        Me.TxtC40 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtC41 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.Combo24 = New System.Windows.Forms.ComboBox()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TxtC49 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Combo23 = New System.Windows.Forms.ComboBox()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Combo22 = New System.Windows.Forms.ComboBox()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.Combo21 = New System.Windows.Forms.ComboBox()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.Combo18 = New System.Windows.Forms.ComboBox()
        Me.Combo20 = New System.Windows.Forms.ComboBox()
        Me.Combo19 = New System.Windows.Forms.ComboBox()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.Label63 = New System.Windows.Forms.Label()
        Me.Combo17 = New System.Windows.Forms.ComboBox()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Combo16 = New System.Windows.Forms.ComboBox()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.Combo15 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.panExcel = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.Combo14 = New System.Windows.Forms.ComboBox()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.Combo13 = New System.Windows.Forms.ComboBox()
        Me.Combo12 = New System.Windows.Forms.ComboBox()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Combo11 = New System.Windows.Forms.ComboBox()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.Combo10 = New System.Windows.Forms.ComboBox()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.Combo9 = New System.Windows.Forms.ComboBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Combo8 = New System.Windows.Forms.ComboBox()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Combo5 = New System.Windows.Forms.ComboBox()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Combo7 = New System.Windows.Forms.ComboBox()
        Me.ComboC732 = New System.Windows.Forms.ComboBox()
        Me.Combo6 = New System.Windows.Forms.ComboBox()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Combo4 = New System.Windows.Forms.ComboBox()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Combo3 = New System.Windows.Forms.ComboBox()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Combo2 = New System.Windows.Forms.ComboBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Combo1 = New System.Windows.Forms.ComboBox()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.lkStyle2 = New System.Windows.Forms.LinkLabel()
        Me.rbStyle2 = New System.Windows.Forms.RadioButton()
        Me.txtC70 = New System.Windows.Forms.TextBox()
        Me.txtC42 = New System.Windows.Forms.TextBox()
        Me.LabelC46 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtC60 = New System.Windows.Forms.TextBox()
        Me.LabC59 = New System.Windows.Forms.Label()
        Me.TxtC77 = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.txtC73 = New System.Windows.Forms.TextBox()
        Me.txtC72 = New System.Windows.Forms.TextBox()
        Me.rbStyle1 = New System.Windows.Forms.RadioButton()
        Me.TxtC56 = New System.Windows.Forms.TextBox()
        Me.TxtC62 = New System.Windows.Forms.TextBox()
        Me.TxtC55 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.txtPS1 = New System.Windows.Forms.TextBox()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TxtC50 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtC51 = New System.Windows.Forms.TextBox()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.TxtC04Card = New System.Windows.Forms.TextBox()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.Label()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC59 = New System.Windows.Forms.TextBox()
        Me.txtPS = New System.Windows.Forms.TextBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.txtC46 = New System.Windows.Forms.TextBox()
        Me.txtC46P = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txttax3 = New System.Windows.Forms.TextBox()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Labeltax3 = New System.Windows.Forms.Label()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.Txttax2 = New System.Windows.Forms.TextBox()
        Me.Txttax1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Labeltax2 = New System.Windows.Forms.Label()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ComboC122 = New System.Windows.Forms.ComboBox()
        Me.CheckOPEN = New System.Windows.Forms.CheckBox()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblRt = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.lkStyle1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Labelorder = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.gvS = New System.Windows.Forms.DataGridView()
        Me.DLs = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gvOrder = New System.Windows.Forms.DataGridView()
        Me.DL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.DLp = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gvP = New System.Windows.Forms.DataGridView()
        Me.Labelpro = New System.Windows.Forms.Label()
        Me.Labelmoney = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.LinkLabOption = New System.Windows.Forms.LinkLabel()
        Me.TL2 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.PanLoad = New System.Windows.Forms.Panel()
        Me.LabLoad = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.panExcel.SuspendLayout
        Me.GroupBox5.SuspendLayout
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.DataGridView2,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupBox3.SuspendLayout
        Me.Panel1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        CType(Me.gvS,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.gvOrder,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.gvP,System.ComponentModel.ISupportInitialize).BeginInit
        Me.GroupBox2.SuspendLayout
        Me.PanLoad.SuspendLayout
        Me.SuspendLayout
        'Combo26
        Me.Combo26.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo26.FormattingEnabled = true
        Me.Combo26.Location = New System.Drawing.Point(404, 433)
        Me.Combo26.Name = "Combo26"
        Me.Combo26.Size = New System.Drawing.Size(90, 26)
        Me.Combo26.TabIndex = 961
        'Label26
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.White
        Me.Label26.Location = New System.Drawing.Point(-145, 58)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 24)
        Me.Label26.TabIndex = 366
        Me.Label26.Text = "訂購人"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo25
        Me.Combo25.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo25.FormattingEnabled = true
        Me.Combo25.Location = New System.Drawing.Point(404, 401)
        Me.Combo25.Name = "Combo25"
        Me.Combo25.Size = New System.Drawing.Size(90, 26)
        Me.Combo25.TabIndex = 960
        'Label50
        Me.Label50.BackColor = System.Drawing.Color.Transparent
        Me.Label50.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label50.Location = New System.Drawing.Point(313, 404)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(88, 18)
        Me.Label50.TabIndex = 958
        Me.Label50.Text = "Email"
        Me.Label50.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label39
        Me.Label39.BackColor = System.Drawing.Color.Transparent
        Me.Label39.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label39.Location = New System.Drawing.Point(313, 437)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(88, 18)
        Me.Label39.TabIndex = 959
        Me.Label39.Text = "預計出貨日"
        Me.Label39.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC39
        Me.TxtC39.Location = New System.Drawing.Point(4, 105)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(572, 22)
        Me.TxtC39.TabIndex = 329
        'Label23
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.White
        Me.Label23.Location = New System.Drawing.Point(-145, 105)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 22)
        Me.Label23.TabIndex = 365
        Me.Label23.Text = "收件地址"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC38
        Me.TxtC38.Location = New System.Drawing.Point(-61, 105)
        Me.TxtC38.Name = "TxtC38"
        Me.TxtC38.Size = New System.Drawing.Size(59, 22)
        Me.TxtC38.TabIndex = 328
        'TxtC40
        Me.TxtC40.Location = New System.Drawing.Point(230, 82)
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.Size = New System.Drawing.Size(121, 22)
        Me.TxtC40.TabIndex = 326
        'Label22
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Location = New System.Drawing.Point(106, 82)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(120, 24)
        Me.Label22.TabIndex = 364
        Me.Label22.Text = "收件人行動電話"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC41
        Me.TxtC41.Location = New System.Drawing.Point(455, 82)
        Me.TxtC41.Name = "TxtC41"
        Me.TxtC41.Size = New System.Drawing.Size(121, 22)
        Me.TxtC41.TabIndex = 327
        'Label21
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Location = New System.Drawing.Point(360, 82)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(94, 24)
        Me.Label21.TabIndex = 363
        Me.Label21.Text = "收件人電話"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC37
        Me.TxtC37.Location = New System.Drawing.Point(-61, 82)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(121, 22)
        Me.TxtC37.TabIndex = 325
        'Label17
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.White
        Me.Label17.Location = New System.Drawing.Point(-145, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 24)
        Me.Label17.TabIndex = 362
        Me.Label17.Text = "收件人"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label13
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(227, 293)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 22)
        Me.Label13.TabIndex = 346
        Me.Label13.Text = "回數券抵扣"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = false
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.White
        Me.Label6.Location = New System.Drawing.Point(-146, 153)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 22)
        Me.Label6.TabIndex = 355
        Me.Label6.Text = "訂單備註"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.White
        Me.Label7.Location = New System.Drawing.Point(-146, 10)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 22)
        Me.Label7.TabIndex = 353
        Me.Label7.Text = "訂單單號"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label12
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Location = New System.Drawing.Point(227, 443)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 22)
        Me.Label12.TabIndex = 344
        Me.Label12.Text = "支付刷卡"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = false
        'TxtC12
        Me.TxtC12.Location = New System.Drawing.Point(306, 443)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(76, 22)
        Me.TxtC12.TabIndex = 345
        Me.TxtC12.TabStop = false
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC12.Visible = false
        'TxtC14
        Me.TxtC14.Location = New System.Drawing.Point(306, 293)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(76, 22)
        Me.TxtC14.TabIndex = 347
        Me.TxtC14.TabStop = false
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC14.Visible = false
        'Combo24
        Me.Combo24.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo24.FormattingEnabled = true
        Me.Combo24.Location = New System.Drawing.Point(404, 369)
        Me.Combo24.Name = "Combo24"
        Me.Combo24.Size = New System.Drawing.Size(90, 26)
        Me.Combo24.TabIndex = 957
        'Label58
        Me.Label58.BackColor = System.Drawing.Color.Transparent
        Me.Label58.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label58.Location = New System.Drawing.Point(313, 341)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(88, 18)
        Me.Label58.TabIndex = 956
        Me.Label58.Text = "發票抬頭"
        Me.Label58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC49
        Me.TxtC49.Location = New System.Drawing.Point(-61, 58)
        Me.TxtC49.Name = "TxtC49"
        Me.TxtC49.Size = New System.Drawing.Size(121, 22)
        Me.TxtC49.TabIndex = 322
        'Label9
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(17, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "讀取檔案"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo23
        Me.Combo23.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo23.FormattingEnabled = true
        Me.Combo23.Location = New System.Drawing.Point(404, 338)
        Me.Combo23.Name = "Combo23"
        Me.Combo23.Size = New System.Drawing.Size(90, 26)
        Me.Combo23.TabIndex = 955
        'Label59
        Me.Label59.BackColor = System.Drawing.Color.Transparent
        Me.Label59.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label59.Location = New System.Drawing.Point(325, 311)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(76, 18)
        Me.Label59.TabIndex = 954
        Me.Label59.Text = "統一編號"
        Me.Label59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC02
        Me.TxtC02.Location = New System.Drawing.Point(324, 10)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(47, 22)
        Me.TxtC02.TabIndex = 319
        Me.TxtC02.TabStop = false
        'Combo22
        Me.Combo22.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo22.FormattingEnabled = true
        Me.Combo22.Location = New System.Drawing.Point(404, 307)
        Me.Combo22.Name = "Combo22"
        Me.Combo22.Size = New System.Drawing.Size(90, 26)
        Me.Combo22.TabIndex = 953
        'Label60
        Me.Label60.BackColor = System.Drawing.Color.Transparent
        Me.Label60.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label60.Location = New System.Drawing.Point(325, 281)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(76, 18)
        Me.Label60.TabIndex = 952
        Me.Label60.Text = "物流方式"
        Me.Label60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo21
        Me.Combo21.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo21.FormattingEnabled = true
        Me.Combo21.Location = New System.Drawing.Point(404, 277)
        Me.Combo21.Name = "Combo21"
        Me.Combo21.Size = New System.Drawing.Size(90, 26)
        Me.Combo21.TabIndex = 951
        'Label61
        Me.Label61.BackColor = System.Drawing.Color.Transparent
        Me.Label61.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label61.Location = New System.Drawing.Point(288, 157)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(113, 18)
        Me.Label61.TabIndex = 950
        Me.Label61.Text = "商品單價"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo18
        Me.Combo18.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo18.FormattingEnabled = true
        Me.Combo18.Location = New System.Drawing.Point(404, 184)
        Me.Combo18.Name = "Combo18"
        Me.Combo18.Size = New System.Drawing.Size(90, 26)
        Me.Combo18.TabIndex = 947
        'Combo20
        Me.Combo20.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo20.FormattingEnabled = true
        Me.Combo20.Location = New System.Drawing.Point(404, 246)
        Me.Combo20.Name = "Combo20"
        Me.Combo20.Size = New System.Drawing.Size(90, 26)
        Me.Combo20.TabIndex = 949
        'Combo19
        Me.Combo19.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo19.FormattingEnabled = true
        Me.Combo19.Location = New System.Drawing.Point(404, 215)
        Me.Combo19.Name = "Combo19"
        Me.Combo19.Size = New System.Drawing.Size(90, 26)
        Me.Combo19.TabIndex = 948
        'Label62
        Me.Label62.BackColor = System.Drawing.Color.Transparent
        Me.Label62.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label62.Location = New System.Drawing.Point(325, 64)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(76, 18)
        Me.Label62.TabIndex = 936
        Me.Label62.Text = "訂單備註"
        Me.Label62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label63
        Me.Label63.BackColor = System.Drawing.Color.Transparent
        Me.Label63.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label63.Location = New System.Drawing.Point(231, 94)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(170, 18)
        Me.Label63.TabIndex = 937
        Me.Label63.Text = "訂購商品"
        Me.Label63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo17
        Me.Combo17.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo17.FormattingEnabled = true
        Me.Combo17.Location = New System.Drawing.Point(404, 153)
        Me.Combo17.Name = "Combo17"
        Me.Combo17.Size = New System.Drawing.Size(90, 26)
        Me.Combo17.TabIndex = 946
        'Label64
        Me.Label64.BackColor = System.Drawing.Color.Transparent
        Me.Label64.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label64.Location = New System.Drawing.Point(275, 125)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(126, 18)
        Me.Label64.TabIndex = 938
        Me.Label64.Text = "商品數量"
        Me.Label64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label11
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(227, 468)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 22)
        Me.Label11.TabIndex = 342
        Me.Label11.Text = "支付現金"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = false
        'Combo16
        Me.Combo16.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo16.FormattingEnabled = true
        Me.Combo16.Location = New System.Drawing.Point(404, 122)
        Me.Combo16.Name = "Combo16"
        Me.Combo16.Size = New System.Drawing.Size(90, 26)
        Me.Combo16.TabIndex = 945
        'Label65
        Me.Label65.BackColor = System.Drawing.Color.Transparent
        Me.Label65.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label65.Location = New System.Drawing.Point(325, 188)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(76, 18)
        Me.Label65.TabIndex = 939
        Me.Label65.Text = "訂購服務"
        Me.Label65.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo15
        Me.Combo15.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo15.FormattingEnabled = true
        Me.Combo15.Location = New System.Drawing.Point(404, 91)
        Me.Combo15.Name = "Combo15"
        Me.Combo15.Size = New System.Drawing.Size(90, 26)
        Me.Combo15.TabIndex = 944
        'Label25
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.White
        Me.Label25.Location = New System.Drawing.Point(360, 58)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(94, 24)
        Me.Label25.TabIndex = 367
        Me.Label25.Text = "訂購人電話"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'panExcel
        Me.panExcel.BackgroundImage = My.Resources.Resources.bg1
        Me.panExcel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panExcel.Controls.Add(Me.Button1)
        Me.panExcel.Controls.Add(Me.GroupBox5)
        Me.panExcel.Location = New System.Drawing.Point(1024, 116)
        Me.panExcel.Name = "panExcel"
        Me.panExcel.Size = New System.Drawing.Size(577, 533)
        Me.panExcel.TabIndex = 948
        Me.panExcel.Visible = false
        'Button1
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(532, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(32, 32)
        Me.Button1.TabIndex = 926
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = true
        'GroupBox5
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Combo26)
        Me.GroupBox5.Controls.Add(Me.Combo25)
        Me.GroupBox5.Controls.Add(Me.Label39)
        Me.GroupBox5.Controls.Add(Me.Label50)
        Me.GroupBox5.Controls.Add(Me.Combo24)
        Me.GroupBox5.Controls.Add(Me.Label58)
        Me.GroupBox5.Controls.Add(Me.Combo23)
        Me.GroupBox5.Controls.Add(Me.Label59)
        Me.GroupBox5.Controls.Add(Me.Combo22)
        Me.GroupBox5.Controls.Add(Me.Label60)
        Me.GroupBox5.Controls.Add(Me.Combo21)
        Me.GroupBox5.Controls.Add(Me.Label61)
        Me.GroupBox5.Controls.Add(Me.Combo18)
        Me.GroupBox5.Controls.Add(Me.Combo20)
        Me.GroupBox5.Controls.Add(Me.Combo19)
        Me.GroupBox5.Controls.Add(Me.Label62)
        Me.GroupBox5.Controls.Add(Me.Label63)
        Me.GroupBox5.Controls.Add(Me.Combo17)
        Me.GroupBox5.Controls.Add(Me.Label64)
        Me.GroupBox5.Controls.Add(Me.Combo16)
        Me.GroupBox5.Controls.Add(Me.Label65)
        Me.GroupBox5.Controls.Add(Me.Combo15)
        Me.GroupBox5.Controls.Add(Me.Label66)
        Me.GroupBox5.Controls.Add(Me.Combo14)
        Me.GroupBox5.Controls.Add(Me.Label67)
        Me.GroupBox5.Controls.Add(Me.Label68)
        Me.GroupBox5.Controls.Add(Me.Combo13)
        Me.GroupBox5.Controls.Add(Me.Combo12)
        Me.GroupBox5.Controls.Add(Me.Label42)
        Me.GroupBox5.Controls.Add(Me.Label43)
        Me.GroupBox5.Controls.Add(Me.Combo11)
        Me.GroupBox5.Controls.Add(Me.Label44)
        Me.GroupBox5.Controls.Add(Me.Combo10)
        Me.GroupBox5.Controls.Add(Me.Label45)
        Me.GroupBox5.Controls.Add(Me.Combo9)
        Me.GroupBox5.Controls.Add(Me.Label46)
        Me.GroupBox5.Controls.Add(Me.Combo8)
        Me.GroupBox5.Controls.Add(Me.Label47)
        Me.GroupBox5.Controls.Add(Me.Combo5)
        Me.GroupBox5.Controls.Add(Me.Label48)
        Me.GroupBox5.Controls.Add(Me.Label49)
        Me.GroupBox5.Controls.Add(Me.Combo7)
        Me.GroupBox5.Controls.Add(Me.ComboC732)
        Me.GroupBox5.Controls.Add(Me.Combo6)
        Me.GroupBox5.Controls.Add(Me.Label51)
        Me.GroupBox5.Controls.Add(Me.Label52)
        Me.GroupBox5.Controls.Add(Me.Combo4)
        Me.GroupBox5.Controls.Add(Me.Label53)
        Me.GroupBox5.Controls.Add(Me.Combo3)
        Me.GroupBox5.Controls.Add(Me.Label54)
        Me.GroupBox5.Controls.Add(Me.Combo2)
        Me.GroupBox5.Controls.Add(Me.Label55)
        Me.GroupBox5.Controls.Add(Me.Combo1)
        Me.GroupBox5.Controls.Add(Me.Label56)
        Me.GroupBox5.Controls.Add(Me.Label57)
        Me.GroupBox5.Location = New System.Drawing.Point(8, 40)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(556, 472)
        Me.GroupBox5.TabIndex = 924
        Me.GroupBox5.TabStop = false
        Me.GroupBox5.Text = "設定匯入格式"
        'Label66
        Me.Label66.BackColor = System.Drawing.Color.Transparent
        Me.Label66.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label66.Location = New System.Drawing.Point(275, 219)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(126, 18)
        Me.Label66.TabIndex = 940
        Me.Label66.Text = "服務單價"
        Me.Label66.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo14
        Me.Combo14.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo14.FormattingEnabled = true
        Me.Combo14.Location = New System.Drawing.Point(404, 61)
        Me.Combo14.Name = "Combo14"
        Me.Combo14.Size = New System.Drawing.Size(90, 26)
        Me.Combo14.TabIndex = 943
        'Label67
        Me.Label67.BackColor = System.Drawing.Color.Transparent
        Me.Label67.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label67.Location = New System.Drawing.Point(288, 250)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(113, 18)
        Me.Label67.TabIndex = 941
        Me.Label67.Text = "服務數量"
        Me.Label67.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label68
        Me.Label68.BackColor = System.Drawing.Color.Transparent
        Me.Label68.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label68.Location = New System.Drawing.Point(325, 373)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(76, 18)
        Me.Label68.TabIndex = 942
        Me.Label68.Text = "收款方式"
        Me.Label68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo13
        Me.Combo13.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo13.FormattingEnabled = true
        Me.Combo13.Location = New System.Drawing.Point(135, 433)
        Me.Combo13.Name = "Combo13"
        Me.Combo13.Size = New System.Drawing.Size(90, 26)
        Me.Combo13.TabIndex = 935
        'Combo12
        Me.Combo12.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo12.FormattingEnabled = true
        Me.Combo12.Location = New System.Drawing.Point(135, 401)
        Me.Combo12.Name = "Combo12"
        Me.Combo12.Size = New System.Drawing.Size(90, 26)
        Me.Combo12.TabIndex = 934
        'Label42
        Me.Label42.BackColor = System.Drawing.Color.Transparent
        Me.Label42.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label42.Location = New System.Drawing.Point(44, 437)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(88, 18)
        Me.Label42.TabIndex = 933
        Me.Label42.Text = "折扣"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label43
        Me.Label43.BackColor = System.Drawing.Color.Transparent
        Me.Label43.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label43.Location = New System.Drawing.Point(44, 404)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(88, 18)
        Me.Label43.TabIndex = 932
        Me.Label43.Text = "運費"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo11
        Me.Combo11.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo11.FormattingEnabled = true
        Me.Combo11.Location = New System.Drawing.Point(135, 369)
        Me.Combo11.Name = "Combo11"
        Me.Combo11.Size = New System.Drawing.Size(90, 26)
        Me.Combo11.TabIndex = 931
        'Label44
        Me.Label44.BackColor = System.Drawing.Color.Transparent
        Me.Label44.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label44.Location = New System.Drawing.Point(44, 373)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(88, 18)
        Me.Label44.TabIndex = 930
        Me.Label44.Text = "訂金"
        Me.Label44.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo10
        Me.Combo10.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo10.FormattingEnabled = true
        Me.Combo10.Location = New System.Drawing.Point(135, 338)
        Me.Combo10.Name = "Combo10"
        Me.Combo10.Size = New System.Drawing.Size(90, 26)
        Me.Combo10.TabIndex = 929
        'Label45
        Me.Label45.BackColor = System.Drawing.Color.Transparent
        Me.Label45.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label45.Location = New System.Drawing.Point(56, 342)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(76, 18)
        Me.Label45.TabIndex = 928
        Me.Label45.Text = "服務員"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo9
        Me.Combo9.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo9.FormattingEnabled = true
        Me.Combo9.Location = New System.Drawing.Point(135, 307)
        Me.Combo9.Name = "Combo9"
        Me.Combo9.Size = New System.Drawing.Size(90, 26)
        Me.Combo9.TabIndex = 927
        'Label46
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label46.Location = New System.Drawing.Point(56, 311)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(76, 18)
        Me.Label46.TabIndex = 926
        Me.Label46.Text = "收件地址"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo8
        Me.Combo8.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo8.FormattingEnabled = true
        Me.Combo8.Location = New System.Drawing.Point(135, 277)
        Me.Combo8.Name = "Combo8"
        Me.Combo8.Size = New System.Drawing.Size(90, 26)
        Me.Combo8.TabIndex = 925
        'Label47
        Me.Label47.BackColor = System.Drawing.Color.Transparent
        Me.Label47.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label47.Location = New System.Drawing.Point(ItemColC15, 157)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(113, 18)
        Me.Label47.TabIndex = 924
        Me.Label47.Text = "訂購人電話"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo5
        Me.Combo5.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo5.FormattingEnabled = true
        Me.Combo5.Location = New System.Drawing.Point(135, 184)
        Me.Combo5.Name = "Combo5"
        Me.Combo5.Size = New System.Drawing.Size(90, 26)
        Me.Combo5.TabIndex = 919
        'Label48
        Me.Label48.BackColor = System.Drawing.Color.Transparent
        Me.Label48.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label48.ForeColor = System.Drawing.Color.Black
        Me.Label48.Location = New System.Drawing.Point(80, 30)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(52, ItemColC15)
        Me.Label48.TabIndex = 905
        Me.Label48.Text = "從第"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label49
        Me.Label49.BackColor = System.Drawing.Color.Transparent
        Me.Label49.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label49.ForeColor = System.Drawing.Color.Black
        Me.Label49.Location = New System.Drawing.Point(206, 30)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(147, ItemColC15)
        Me.Label49.TabIndex = 906
        Me.Label49.Text = "橫列開始匯入"
        Me.Label49.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Combo7
        Me.Combo7.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo7.FormattingEnabled = true
        Me.Combo7.Location = New System.Drawing.Point(135, 246)
        Me.Combo7.Name = "Combo7"
        Me.Combo7.Size = New System.Drawing.Size(90, 26)
        Me.Combo7.TabIndex = 921
        'ComboC732
        Me.ComboC732.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.ComboC732.FormattingEnabled = true
        Me.ComboC732.Location = New System.Drawing.Point(135, 27)
        Me.ComboC732.Name = "ComboC732"
        Me.ComboC732.Size = New System.Drawing.Size(63, 26)
        Me.ComboC732.TabIndex = 907
        'Combo6
        Me.Combo6.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo6.FormattingEnabled = true
        Me.Combo6.Location = New System.Drawing.Point(135, 215)
        Me.Combo6.Name = "Combo6"
        Me.Combo6.Size = New System.Drawing.Size(90, 26)
        Me.Combo6.TabIndex = 920
        'Label51
        Me.Label51.BackColor = System.Drawing.Color.Transparent
        Me.Label51.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label51.Location = New System.Drawing.Point(56, 64)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(76, 18)
        Me.Label51.TabIndex = 908
        Me.Label51.Text = "訂單日期"
        Me.Label51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label52
        Me.Label52.BackColor = System.Drawing.Color.Transparent
        Me.Label52.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label52.Location = New System.Drawing.Point(56, 94)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(76, 18)
        Me.Label52.TabIndex = 909
        Me.Label52.Text = "訂購人"
        Me.Label52.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo4
        Me.Combo4.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo4.FormattingEnabled = true
        Me.Combo4.Location = New System.Drawing.Point(135, 153)
        Me.Combo4.Name = "Combo4"
        Me.Combo4.Size = New System.Drawing.Size(90, 26)
        Me.Combo4.TabIndex = 918
        'Label53
        Me.Label53.BackColor = System.Drawing.Color.Transparent
        Me.Label53.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label53.Location = New System.Drawing.Point(6, 125)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(126, 18)
        Me.Label53.TabIndex = 910
        Me.Label53.Text = "訂購人行動電話"
        Me.Label53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo3
        Me.Combo3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo3.FormattingEnabled = true
        Me.Combo3.Location = New System.Drawing.Point(135, 122)
        Me.Combo3.Name = "Combo3"
        Me.Combo3.Size = New System.Drawing.Size(90, 26)
        Me.Combo3.TabIndex = 917
        'Label54
        Me.Label54.BackColor = System.Drawing.Color.Transparent
        Me.Label54.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label54.Location = New System.Drawing.Point(56, 188)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(76, 18)
        Me.Label54.TabIndex = 911
        Me.Label54.Text = "收件人"
        Me.Label54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo2
        Me.Combo2.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo2.FormattingEnabled = true
        Me.Combo2.Location = New System.Drawing.Point(135, 91)
        Me.Combo2.Name = "Combo2"
        Me.Combo2.Size = New System.Drawing.Size(90, 26)
        Me.Combo2.TabIndex = 916
        'Label55
        Me.Label55.BackColor = System.Drawing.Color.Transparent
        Me.Label55.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label55.Location = New System.Drawing.Point(6, 219)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(126, 18)
        Me.Label55.TabIndex = 912
        Me.Label55.Text = "收件人行動電話"
        Me.Label55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Combo1
        Me.Combo1.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Combo1.FormattingEnabled = true
        Me.Combo1.Location = New System.Drawing.Point(135, 60)
        Me.Combo1.Name = "Combo1"
        Me.Combo1.Size = New System.Drawing.Size(90, 26)
        Me.Combo1.TabIndex = 915
        'Label56
        Me.Label56.BackColor = System.Drawing.Color.Transparent
        Me.Label56.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label56.Location = New System.Drawing.Point(ItemColC15, 250)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(113, 18)
        Me.Label56.TabIndex = 913
        Me.Label56.Text = "收件人電話"
        Me.Label56.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label57
        Me.Label57.BackColor = System.Drawing.Color.Transparent
        Me.Label57.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label57.Location = New System.Drawing.Point(56, 281)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(76, 18)
        Me.Label57.TabIndex = 914
        Me.Label57.Text = "郵遞區號"
        Me.Label57.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lkStyle2
        Me.lkStyle2.BackColor = System.Drawing.Color.Transparent
        Me.lkStyle2.LinkColor = System.Drawing.Color.DarkRed
        Me.lkStyle2.Location = New System.Drawing.Point(184, 13)
        Me.lkStyle2.Name = "lkStyle2"
        Me.lkStyle2.Size = New System.Drawing.Size(112, ItemColC16)
        Me.lkStyle2.TabIndex = 947
        Me.lkStyle2.TabStop = true
        Me.lkStyle2.Text = "自訂格式匯入"
        Me.lkStyle2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lkStyle2.Visible = false
        'rbStyle2
        Me.rbStyle2.BackColor = System.Drawing.Color.Transparent
        Me.rbStyle2.Location = New System.Drawing.Point(163, 13)
        Me.rbStyle2.Name = "rbStyle2"
        Me.rbStyle2.Size = New System.Drawing.Size(133, 21)
        Me.rbStyle2.TabIndex = 946
        Me.rbStyle2.Text = "自訂格式匯入"
        Me.rbStyle2.UseVisualStyleBackColor = false
        Me.rbStyle2.Visible = false
        'txtC70
        Me.txtC70.Location = New System.Drawing.Point(1058, 262)
        Me.txtC70.Name = "txtC70"
        Me.txtC70.Size = New System.Drawing.Size(100, 22)
        Me.txtC70.TabIndex = 944
        Me.txtC70.Visible = false
        'txtC42
        Me.txtC42.Location = New System.Drawing.Point(1253, 160)
        Me.txtC42.Name = "txtC42"
        Me.txtC42.Size = New System.Drawing.Size(384, 22)
        Me.txtC42.TabIndex = 941
        'LabelC46
        Me.LabelC46.BackColor = System.Drawing.Color.Transparent
        Me.LabelC46.ForeColor = System.Drawing.Color.White
        Me.LabelC46.Location = New System.Drawing.Point(458, 357)
        Me.LabelC46.Name = "LabelC46"
        Me.LabelC46.Size = New System.Drawing.Size(99, 22)
        Me.LabelC46.TabIndex = 940
        Me.LabelC46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelC46.Visible = false
        'Label37
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(230, 275)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 22)
        Me.Label37.TabIndex = 935
        Me.Label37.Text = "物流商"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Visible = false
        'TxtC60
        Me.TxtC60.Location = New System.Drawing.Point(631, 275)
        Me.TxtC60.Name = "TxtC60"
        Me.TxtC60.Size = New System.Drawing.Size(115, 22)
        Me.TxtC60.TabIndex = 936
        Me.TxtC60.Visible = false
        'LabC59
        Me.LabC59.BackColor = System.Drawing.Color.Transparent
        Me.LabC59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabC59.ForeColor = System.Drawing.Color.Navy
        Me.LabC59.Location = New System.Drawing.Point(423, 278)
        Me.LabC59.Name = "LabC59"
        Me.LabC59.Size = New System.Drawing.Size(135, 16)
        Me.LabC59.TabIndex = 939
        Me.LabC59.Text = "xxxx,貨到收款"
        Me.LabC59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabC59.Visible = false
        'TxtC77
        Me.TxtC77.Location = New System.Drawing.Point(130, 282)
        Me.TxtC77.Name = "TxtC77"
        Me.TxtC77.Size = New System.Drawing.Size(54, 22)
        Me.TxtC77.TabIndex = 417
        Me.TxtC77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC77.Visible = false
        'Label38
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(551, 275)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 22)
        Me.Label38.TabIndex = 937
        Me.Label38.Text = "物流單號"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label38.Visible = false
        'txtC73
        Me.txtC73.BackColor = System.Drawing.SystemColors.Window
        Me.txtC73.Location = New System.Drawing.Point(1368, 337)
        Me.txtC73.Multiline = true
        Me.txtC73.Name = "txtC73"
        Me.txtC73.ReadOnly = true
        Me.txtC73.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC73.Size = New System.Drawing.Size(239, 42)
        Me.txtC73.TabIndex = 943
        'txtC72
        Me.txtC72.BackColor = System.Drawing.SystemColors.Window
        Me.txtC72.Location = New System.Drawing.Point(1082, 337)
        Me.txtC72.Multiline = true
        Me.txtC72.Name = "txtC72"
        Me.txtC72.ReadOnly = true
        Me.txtC72.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC72.Size = New System.Drawing.Size(280, 41)
        Me.txtC72.TabIndex = 942
        'rbStyle1
        Me.rbStyle1.BackColor = System.Drawing.Color.Transparent
        Me.rbStyle1.Checked = true
        Me.rbStyle1.Location = New System.Drawing.Point(24, 12)
        Me.rbStyle1.Name = "rbStyle1"
        Me.rbStyle1.Size = New System.Drawing.Size(133, 21)
        Me.rbStyle1.TabIndex = 945
        Me.rbStyle1.TabStop = true
        Me.rbStyle1.Text = "固定格式匯入"
        Me.rbStyle1.UseVisualStyleBackColor = false
        Me.rbStyle1.Visible = false
        'TxtC56
        Me.TxtC56.Location = New System.Drawing.Point(214, 249)
        Me.TxtC56.Name = "TxtC56"
        Me.TxtC56.Size = New System.Drawing.Size(382, 22)
        Me.TxtC56.TabIndex = 377
        'TxtC62
        Me.TxtC62.Location = New System.Drawing.Point(369, 275)
        Me.TxtC62.Name = "TxtC62"
        Me.TxtC62.Size = New System.Drawing.Size(47, 22)
        Me.TxtC62.TabIndex = 938
        Me.TxtC62.Visible = false
        'TxtC55
        Me.TxtC55.Location = New System.Drawing.Point(-103, 247)
        Me.TxtC55.Name = "TxtC55"
        Me.TxtC55.Size = New System.Drawing.Size(121, 22)
        Me.TxtC55.TabIndex = 376
        'Label30
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.White
        Me.Label30.Location = New System.Drawing.Point(-144, 204)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(80, 40)
        Me.Label30.TabIndex = 375
        Me.Label30.Text = "商品條碼"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtIn
        Me.TxtIn.Font = New System.Drawing.Font("Arial", 18!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TxtIn.Location = New System.Drawing.Point(-61, 209)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(244, 35)
        Me.TxtIn.TabIndex = 374
        'lblLate
        Me.lblLate.AutoSize = true
        Me.lblLate.BackColor = System.Drawing.Color.Transparent
        Me.lblLate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblLate.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLate.Location = New System.Drawing.Point(184, 34)
        Me.lblLate.Name = "lblLate"
        Me.lblLate.Size = New System.Drawing.Size(0, 16)
        Me.lblLate.TabIndex = 373
        Me.lblLate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLate.Visible = false
        'txtPS1
        Me.txtPS1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS1.Location = New System.Drawing.Point(515, 153)
        Me.txtPS1.Multiline = true
        Me.txtPS1.Name = "txtPS1"
        Me.txtPS1.ReadOnly = true
        Me.txtPS1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS1.Size = New System.Drawing.Size(112, 55)
        Me.txtPS1.TabIndex = 334
        'ComboC45
        Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45.FormattingEnabled = true
        Me.ComboC45.Location = New System.Drawing.Point(455, 128)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC45.Size = New System.Drawing.Size(121, 24)
        Me.ComboC45.TabIndex = 372
        Me.ComboC45.TabStop = false
        'Label28
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.White
        Me.Label28.Location = New System.Drawing.Point(371, 127)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 24)
        Me.Label28.TabIndex = 371
        Me.Label28.Text = "訂單狀態"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'DataGridView1
        Me.DataGridView1.AllowUserToAddRows = false
        Me.DataGridView1.AllowUserToDeleteRows = false
        Me.DataGridView1.AllowUserToResizeRows = false
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(-146, 261)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = false
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = true
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(249, 99)
        Me.DataGridView1.TabIndex = 335
        'G1D
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = true
        Me.G1D.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G1D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        'ComboC52
        Me.ComboC52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC52.FormattingEnabled = true
        Me.ComboC52.Location = New System.Drawing.Point(230, 129)
        Me.ComboC52.Name = "ComboC52"
        Me.ComboC52.Size = New System.Drawing.Size(121, 24)
        Me.ComboC52.TabIndex = 370
        'Label27
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.White
        Me.Label27.Location = New System.Drawing.Point(144, 127)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 24)
        Me.Label27.TabIndex = 369
        Me.Label27.Text = "出貨優先"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'DataGridView2
        Me.DataGridView2.AllowUserToAddRows = false
        Me.DataGridView2.AllowUserToDeleteRows = false
        Me.DataGridView2.AllowUserToResizeRows = false
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2Image})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(-146, 393)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = false
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = true
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 77)
        Me.DataGridView2.TabIndex = 336
        'G2D
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = true
        'G2Image
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G2Image"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = true
        'TxtC50
        Me.TxtC50.Location = New System.Drawing.Point(230, 58)
        Me.TxtC50.Name = "TxtC50"
        Me.TxtC50.Size = New System.Drawing.Size(121, 22)
        Me.TxtC50.TabIndex = 323
        'Label24
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Location = New System.Drawing.Point(103, 58)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(123, 24)
        Me.Label24.TabIndex = 368
        Me.Label24.Text = "訂購人行動電話"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC51
        Me.TxtC51.Location = New System.Drawing.Point(455, 58)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(121, 22)
        Me.TxtC51.TabIndex = 324
        'TxtC13
        Me.TxtC13.Location = New System.Drawing.Point(306, 468)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(76, 22)
        Me.TxtC13.TabIndex = 343
        Me.TxtC13.TabStop = false
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC13.Visible = false
        'TxtC04Card
        Me.TxtC04Card.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TxtC04Card.Location = New System.Drawing.Point(455, 10)
        Me.TxtC04Card.Name = "TxtC04Card"
        Me.TxtC04Card.Size = New System.Drawing.Size(172, 29)
        Me.TxtC04Card.TabIndex = 320
        'TxtC04L1
        Me.TxtC04L1.AutoSize = true
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(66, 34)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L1.TabIndex = 356
        Me.TxtC04L1.TabStop = true
        Me.TxtC04L1.Text = "查看"
        'TxtC03
        Me.TxtC03.Location = New System.Drawing.Point(-61, 153)
        Me.TxtC03.Multiline = true
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03.Size = New System.Drawing.Size(244, 55)
        Me.TxtC03.TabIndex = 332
        'Label18
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Location = New System.Drawing.Point(-145, 129)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 24)
        Me.Label18.TabIndex = 351
        Me.Label18.Text = "服務員"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label31
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.White
        Me.Label31.Location = New System.Drawing.Point(227, 318)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(80, 22)
        Me.Label31.TabIndex = 338
        Me.Label31.Text = "儲值抵扣"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label31.Visible = false
        'txtPhoto
        Me.txtPhoto.Location = New System.Drawing.Point(47, 406)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 358
        Me.txtPhoto.TabStop = false
        Me.txtPhoto.Visible = false
        'TxtC25
        Me.TxtC25.Location = New System.Drawing.Point(306, 318)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(76, 22)
        Me.TxtC25.TabIndex = 339
        Me.TxtC25.TabStop = false
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC25.Visible = false
        'Label32
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Location = New System.Drawing.Point(227, 270)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(80, 22)
        Me.Label32.TabIndex = 340
        Me.Label32.Text = "儲值存入"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label32.Visible = false
        'TxtC04L
        Me.TxtC04L.AutoSize = true
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TxtC04L.ForeColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(66, 34)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(105, 16)
        Me.TxtC04L.TabIndex = 357
        Me.TxtC04L.Text = "儲值：1234567"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC26
        Me.TxtC26.Location = New System.Drawing.Point(306, 269)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(76, 22)
        Me.TxtC26.TabIndex = 341
        Me.TxtC26.TabStop = false
        Me.TxtC26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC26.Visible = false
        'TxtC24
        Me.TxtC24.Location = New System.Drawing.Point(306, 346)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(121, 22)
        Me.TxtC24.TabIndex = 354
        Me.TxtC24.TabStop = false
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC24.Visible = false
        'TxtA01
        Me.TxtA01.Location = New System.Drawing.Point(-61, 10)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 317
        'TxtC59
        Me.TxtC59.Location = New System.Drawing.Point(314, 275)
        Me.TxtC59.Name = "TxtC59"
        Me.TxtC59.Size = New System.Drawing.Size(54, 22)
        Me.TxtC59.TabIndex = 934
        Me.TxtC59.Visible = false
        'txtPS
        Me.txtPS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS.Location = New System.Drawing.Point(256, 153)
        Me.txtPS.Multiline = true
        Me.txtPS.Name = "txtPS"
        Me.txtPS.ReadOnly = true
        Me.txtPS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS.Size = New System.Drawing.Size(259, 55)
        Me.txtPS.TabIndex = 333
        'GroupBox3
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.txtC46)
        Me.GroupBox3.Controls.Add(Me.txtC46P)
        Me.GroupBox3.Controls.Add(Me.Label29)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label19)
        Me.GroupBox3.Controls.Add(Me.Txttax3)
        Me.GroupBox3.Controls.Add(Me.TxtC36)
        Me.GroupBox3.Controls.Add(Me.Label16)
        Me.GroupBox3.Controls.Add(Me.Labeltax3)
        Me.GroupBox3.Controls.Add(Me.TxtC35)
        Me.GroupBox3.Controls.Add(Me.Txttax2)
        Me.GroupBox3.Controls.Add(Me.Txttax1)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.TxtC15)
        Me.GroupBox3.Controls.Add(Me.Labeltax2)
        Me.GroupBox3.Controls.Add(Me.Labeltax1)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.TxtC10)
        Me.GroupBox3.Controls.Add(Me.TxtC11)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(463, 237)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(169, 272)
        Me.GroupBox3.TabIndex = 337
        Me.GroupBox3.TabStop = false
        'txtC46
        Me.txtC46.Location = New System.Drawing.Point(86, 139)
        Me.txtC46.Name = "txtC46"
        Me.txtC46.Size = New System.Drawing.Size(76, 22)
        Me.txtC46.TabIndex = 100
        Me.txtC46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'txtC46P
        Me.txtC46P.Location = New System.Drawing.Point(86, 165)
        Me.txtC46P.Name = "txtC46P"
        Me.txtC46P.Size = New System.Drawing.Size(76, 22)
        Me.txtC46P.TabIndex = 213
        Me.txtC46P.TabStop = false
        Me.txtC46P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label29
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Location = New System.Drawing.Point(7, 165)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 22)
        Me.Label29.TabIndex = 212
        Me.Label29.Text = "尚需支付"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label20
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.White
        Me.Label20.Location = New System.Drawing.Point(7, 141)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 22)
        Me.Label20.TabIndex = 210
        Me.Label20.Text = "訂金"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label19
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Location = New System.Drawing.Point(7, 15)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 22)
        Me.Label19.TabIndex = 208
        Me.Label19.Text = "運費收入"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Txttax3
        Me.Txttax3.Location = New System.Drawing.Point(86, 242)
        Me.Txttax3.Name = "Txttax3"
        Me.Txttax3.Size = New System.Drawing.Size(76, 22)
        Me.Txttax3.TabIndex = 205
        Me.Txttax3.TabStop = false
        Me.Txttax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TxtC36
        Me.TxtC36.Location = New System.Drawing.Point(86, 15)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(76, 22)
        Me.TxtC36.TabIndex = 90
        Me.TxtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label16
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Location = New System.Drawing.Point(7, 39)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 22)
        Me.Label16.TabIndex = 206
        Me.Label16.Text = "+其他費用"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Labeltax3
        Me.Labeltax3.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax3.ForeColor = System.Drawing.Color.White
        Me.Labeltax3.Location = New System.Drawing.Point(7, 240)
        Me.Labeltax3.Name = "Labeltax3"
        Me.Labeltax3.Size = New System.Drawing.Size(80, 22)
        Me.Labeltax3.TabIndex = 204
        Me.Labeltax3.Text = "含稅總計"
        Me.Labeltax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC35
        Me.TxtC35.Location = New System.Drawing.Point(86, 39)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(76, 22)
        Me.TxtC35.TabIndex = 95
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Txttax2
        Me.Txttax2.Location = New System.Drawing.Point(86, 218)
        Me.Txttax2.Name = "Txttax2"
        Me.Txttax2.Size = New System.Drawing.Size(76, 22)
        Me.Txttax2.TabIndex = 203
        Me.Txttax2.TabStop = false
        Me.Txttax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Txttax1
        Me.Txttax1.Location = New System.Drawing.Point(86, 193)
        Me.Txttax1.Name = "Txttax1"
        Me.Txttax1.Size = New System.Drawing.Size(76, 22)
        Me.Txttax1.TabIndex = 202
        Me.Txttax1.TabStop = false
        Me.Txttax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Label10
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(7, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 22)
        Me.Label10.TabIndex = 192
        Me.Label10.Text = "=總計"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC15
        Me.TxtC15.Location = New System.Drawing.Point(86, 113)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(76, 22)
        Me.TxtC15.TabIndex = 193
        Me.TxtC15.TabStop = false
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'Labeltax2
        Me.Labeltax2.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax2.ForeColor = System.Drawing.Color.White
        Me.Labeltax2.Location = New System.Drawing.Point(7, 217)
        Me.Labeltax2.Name = "Labeltax2"
        Me.Labeltax2.Size = New System.Drawing.Size(80, 22)
        Me.Labeltax2.TabIndex = 201
        Me.Labeltax2.Text = "稅額"
        Me.Labeltax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Labeltax1
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.ForeColor = System.Drawing.Color.White
        Me.Labeltax1.Location = New System.Drawing.Point(7, 193)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(80, 22)
        Me.Labeltax1.TabIndex = 200
        Me.Labeltax1.Text = "未稅額"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label14
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(7, 64)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 22)
        Me.Label14.TabIndex = 190
        Me.Label14.Text = "+服務小計"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label15
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(7, 89)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 22)
        Me.Label15.TabIndex = 188
        Me.Label15.Text = "+商品小計"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC10
        Me.TxtC10.Location = New System.Drawing.Point(86, 89)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(76, 22)
        Me.TxtC10.TabIndex = 189
        Me.TxtC10.TabStop = false
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'TxtC11
        Me.TxtC11.Location = New System.Drawing.Point(86, 64)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(76, 22)
        Me.TxtC11.TabIndex = 191
        Me.TxtC11.TabStop = false
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        'lbl_B39
        Me.lbl_B39.AutoSize = true
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136,Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(198, 232)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 359
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = true
        Me.lbl_B39.Visible = false
        'Label8
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(180, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(44, 22)
        Me.Label8.TabIndex = 352
        Me.Label8.Text = "日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'CheckBox4
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(862, 152)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(135, ItemColC16)
        Me.CheckBox4.TabIndex = 403
        Me.CheckBox4.TabStop = false
        Me.CheckBox4.Text = "自訂格式"
        Me.CheckBox4.UseVisualStyleBackColor = false
        Me.CheckBox4.Visible = false
        'LabC63
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(387, 9)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(76, 24)
        Me.LabC63.TabIndex = 933
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'List2
        Me.List2.FormattingEnabled = true
        Me.List2.HorizontalScrollbar = true
        Me.List2.ItemHeight = 16
        Me.List2.Location = New System.Drawing.Point(12, 117)
        Me.List2.Name = "List2"
        Me.List2.ScrollAlwaysVisible = true
        Me.List2.Size = New System.Drawing.Size(833, 100)
        Me.List2.TabIndex = 401
        'LinkLabel3
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(504, 91)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(131, ItemColC15)
        Me.LinkLabel3.TabIndex = 400
        Me.LinkLabel3.TabStop = true
        Me.LinkLabel3.Text = "報價日期不同時"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'ComboC122
        Me.ComboC122.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC122.FormattingEnabled = true
        Me.ComboC122.Location = New System.Drawing.Point(644, 87)
        Me.ComboC122.Name = "ComboC122"
        Me.ComboC122.Size = New System.Drawing.Size(201, 24)
        Me.ComboC122.TabIndex = 399
        'CheckOPEN
        Me.CheckOPEN.BackColor = System.Drawing.Color.Transparent
        Me.CheckOPEN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.CheckOPEN.ForeColor = System.Drawing.Color.Black
        Me.CheckOPEN.Location = New System.Drawing.Point(862, 126)
        Me.CheckOPEN.Name = "CheckOPEN"
        Me.CheckOPEN.Size = New System.Drawing.Size(116, ItemColC16)
        Me.CheckOPEN.TabIndex = 379
        Me.CheckOPEN.TabStop = false
        Me.CheckOPEN.Text = "匯入後開啟"
        Me.CheckOPEN.UseVisualStyleBackColor = false
        'btnIn
        Me.btnIn.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIn.FlatAppearance.BorderSize = 0
        Me.btnIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnIn.ForeColor = System.Drawing.Color.Black
        Me.btnIn.Location = New System.Drawing.Point(862, 68)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(116, 43)
        Me.btnIn.TabIndex = 352
        Me.btnIn.Text = "匯入"
        Me.btnIn.UseVisualStyleBackColor = true
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(213, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, ItemColC15)
        Me.Label1.TabIndex = 381
        Me.Label1.Text = "錯誤筆數"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label3
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(15, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, ItemColC15)
        Me.Label3.TabIndex = 380
        Me.Label3.Text = "正確筆數 "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lblErr
        Me.lblErr.BackColor = System.Drawing.Color.Transparent
        Me.lblErr.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblErr.ForeColor = System.Drawing.Color.Black
        Me.lblErr.Location = New System.Drawing.Point(319, 93)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(85, 18)
        Me.lblErr.TabIndex = 383
        Me.lblErr.Text = "0"
        Me.lblErr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Panel1
        Me.Panel1.Controls.Add(Me.TxtC77)
        Me.Panel1.Controls.Add(Me.TxtC56)
        Me.Panel1.Controls.Add(Me.TxtC55)
        Me.Panel1.Controls.Add(Me.Label30)
        Me.Panel1.Controls.Add(Me.TxtIn)
        Me.Panel1.Controls.Add(Me.lblLate)
        Me.Panel1.Controls.Add(Me.txtPS1)
        Me.Panel1.Controls.Add(Me.ComboC45)
        Me.Panel1.Controls.Add(Me.Label28)
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.Add(Me.ComboC52)
        Me.Panel1.Controls.Add(Me.Label27)
        Me.Panel1.Controls.Add(Me.DataGridView2)
        Me.Panel1.Controls.Add(Me.TxtC50)
        Me.Panel1.Controls.Add(Me.Label24)
        Me.Panel1.Controls.Add(Me.TxtC51)
        Me.Panel1.Controls.Add(Me.Label25)
        Me.Panel1.Controls.Add(Me.TxtC49)
        Me.Panel1.Controls.Add(Me.Label26)
        Me.Panel1.Controls.Add(Me.TxtC39)
        Me.Panel1.Controls.Add(Me.Label23)
        Me.Panel1.Controls.Add(Me.TxtC38)
        Me.Panel1.Controls.Add(Me.TxtC40)
        Me.Panel1.Controls.Add(Me.Label22)
        Me.Panel1.Controls.Add(Me.TxtC41)
        Me.Panel1.Controls.Add(Me.Label21)
        Me.Panel1.Controls.Add(Me.TxtC37)
        Me.Panel1.Controls.Add(Me.Label17)
        Me.Panel1.Controls.Add(Me.Label13)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.Label12)
        Me.Panel1.Controls.Add(Me.TxtC12)
        Me.Panel1.Controls.Add(Me.TxtC14)
        Me.Panel1.Controls.Add(Me.TxtC02)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.TxtC13)
        Me.Panel1.Controls.Add(Me.TxtC24)
        Me.Panel1.Controls.Add(Me.TxtA01)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.txtPS)
        Me.Panel1.Controls.Add(Me.lbl_B39)
        Me.Panel1.Controls.Add(Me.GroupBox3)
        Me.Panel1.Controls.Add(Me.TxtC04Card)
        Me.Panel1.Controls.Add(Me.TxtC04L1)
        Me.Panel1.Controls.Add(Me.TxtC03)
        Me.Panel1.Controls.Add(Me.Label18)
        Me.Panel1.Controls.Add(Me.Label31)
        Me.Panel1.Controls.Add(Me.txtPhoto)
        Me.Panel1.Controls.Add(Me.TxtC25)
        Me.Panel1.Controls.Add(Me.Label32)
        Me.Panel1.Controls.Add(Me.TxtC04L)
        Me.Panel1.Controls.Add(Me.TxtC26)
        Me.Panel1.Controls.Add(Me.Label33)
        Me.Panel1.Controls.Add(Me.TxtC01)
        Me.Panel1.Controls.Add(Me.ComboC05)
        Me.Panel1.Controls.Add(Me.ComboA02)
        Me.Panel1.Controls.Add(Me.Label34)
        Me.Panel1.Controls.Add(Me.Label35)
        Me.Panel1.Controls.Add(Me.TxtC04)
        Me.Panel1.Controls.Add(Me.Label36)
        Me.Panel1.Controls.Add(Me.TxtC05)
        Me.Panel1.Location = New System.Drawing.Point(1026, 55)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(486, 518)
        Me.Panel1.TabIndex = 931
        Me.Panel1.Visible = false
        'Label33
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Location = New System.Drawing.Point(179, 153)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(80, 22)
        Me.Label33.TabIndex = 360
        Me.Label33.Text = "顧客備註"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC01
        Me.TxtC01.Location = New System.Drawing.Point(230, 10)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(88, 22)
        Me.TxtC01.TabIndex = 318
        'ComboC05
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = true
        Me.ComboC05.Location = New System.Drawing.Point(-61, 129)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, 24)
        Me.ComboC05.TabIndex = 331
        'ComboA02
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.FormattingEnabled = true
        Me.ComboA02.Location = New System.Drawing.Point(306, 374)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 350
        Me.ComboA02.TabStop = false
        Me.ComboA02.Visible = false
        'Label34
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.ForeColor = System.Drawing.Color.White
        Me.Label34.Location = New System.Drawing.Point(-145, 34)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(80, 22)
        Me.Label34.TabIndex = 349
        Me.Label34.Text = "顧客代碼"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label35
        Me.Label35.BackColor = System.Drawing.Color.Transparent
        Me.Label35.ForeColor = System.Drawing.Color.White
        Me.Label35.Location = New System.Drawing.Point(222, 374)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(80, 24)
        Me.Label35.TabIndex = 348
        Me.Label35.Text = "店點代號"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label35.Visible = false
        'TxtC04
        Me.TxtC04.Location = New System.Drawing.Point(-61, 34)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(121, 22)
        Me.TxtC04.TabIndex = 321
        'Label36
        Me.Label36.BackColor = System.Drawing.Color.Transparent
        Me.Label36.ForeColor = System.Drawing.Color.White
        Me.Label36.Location = New System.Drawing.Point(378, 10)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(76, 22)
        Me.Label36.TabIndex = 361
        Me.Label36.Text = "卡片條碼"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC05
        Me.TxtC05.Location = New System.Drawing.Point(-61, 128)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(121, 22)
        Me.TxtC05.TabIndex = 330
        Me.TxtC05.TabStop = false
        'lblFile
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.Black
        Me.lblFile.Location = New System.Drawing.Point(102, 21)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(743, 24)
        Me.lblFile.TabIndex = 365
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'OpenFileDialog1
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        'btnOpen
        Me.btnOpen.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpen.FlatAppearance.BorderSize = 0
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnOpen.ForeColor = System.Drawing.Color.Black
        Me.btnOpen.Location = New System.Drawing.Point(862, ItemColC15)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(116, 43)
        Me.btnOpen.TabIndex = 364
        Me.btnOpen.Text = "選檔案"
        Me.btnOpen.UseVisualStyleBackColor = true
        'btnClose
        Me.btnClose.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(903, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 32)
        Me.btnClose.TabIndex = 926
        Me.btnClose.Text = "關閉"
        Me.btnClose.UseVisualStyleBackColor = true
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.CheckBox4)
        Me.GroupBox1.Controls.Add(Me.List2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3)
        Me.GroupBox1.Controls.Add(Me.ComboC122)
        Me.GroupBox1.Controls.Add(Me.CheckOPEN)
        Me.GroupBox1.Controls.Add(Me.btnIn)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lblErr)
        Me.GroupBox1.Controls.Add(Me.lblRt)
        Me.GroupBox1.Controls.Add(Me.lblCount)
        Me.GroupBox1.Controls.Add(Me.Label40)
        Me.GroupBox1.Controls.Add(Me.Label41)
        Me.GroupBox1.Controls.Add(Me.lblFile)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.btnOpen)
        Me.GroupBox1.Controls.Add(Me.btnAgain)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 39)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(990, 221)
        Me.GroupBox1.TabIndex = 929
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "第一步【匯入檔案】"
        'lblRt
        Me.lblRt.BackColor = System.Drawing.Color.Transparent
        Me.lblRt.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblRt.ForeColor = System.Drawing.Color.Black
        Me.lblRt.Location = New System.Drawing.Point(120, 93)
        Me.lblRt.Name = "lblRt"
        Me.lblRt.Size = New System.Drawing.Size(73, 18)
        Me.lblRt.TabIndex = 382
        Me.lblRt.Text = "0"
        Me.lblRt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblCount
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(86, 57)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(80, 24)
        Me.lblCount.TabIndex = 379
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label40
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label40.Location = New System.Drawing.Point(179, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 18)
        Me.Label40.TabIndex = 378
        Me.Label40.Text = "筆"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label41
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Location = New System.Drawing.Point(18, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 18)
        Me.Label41.TabIndex = 376
        Me.Label41.Text = "已檢查"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnAgain
        Me.btnAgain.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnAgain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgain.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAgain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnAgain.ForeColor = System.Drawing.Color.White
        Me.btnAgain.Location = New System.Drawing.Point(862, 68)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(116, 43)
        Me.btnAgain.TabIndex = 370
        Me.btnAgain.Text = "重新匯入"
        Me.btnAgain.UseVisualStyleBackColor = true
        'lkStyle1
        Me.lkStyle1.BackColor = System.Drawing.Color.Transparent
        Me.lkStyle1.LinkColor = System.Drawing.Color.DarkRed
        Me.lkStyle1.Location = New System.Drawing.Point(41, 13)
        Me.lkStyle1.Name = "lkStyle1"
        Me.lkStyle1.Size = New System.Drawing.Size(112, ItemColC16)
        Me.lkStyle1.TabIndex = 928
        Me.lkStyle1.TabStop = true
        Me.lkStyle1.Text = "取得匯入格式"
        Me.lkStyle1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'LinkLabel2
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(691, 16)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(192, ItemColC15)
        Me.LinkLabel2.TabIndex = 927
        Me.LinkLabel2.TabStop = true
        Me.LinkLabel2.Text = "如何使用訂單資料匯入?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(848, 361)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Label5.TabIndex = 374
        Me.Label5.Text = " 總報價單金額 "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(848, 301)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Label4.TabIndex = 373
        Me.Label4.Text = " 總商品數 "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Labelorder
        Me.Labelorder.BackColor = System.Drawing.Color.Transparent
        Me.Labelorder.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Labelorder.ForeColor = System.Drawing.Color.Black
        Me.Labelorder.Location = New System.Drawing.Point(848, 268)
        Me.Labelorder.Name = "Labelorder"
        Me.Labelorder.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Labelorder.TabIndex = 375
        Me.Labelorder.Text = "0"
        Me.Labelorder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(848, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Label2.TabIndex = 372
        Me.Label2.Text = "報價單筆數 "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btnAdd
        Me.btnAdd.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(847, 413)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(131, 42)
        Me.btnAdd.TabIndex = 371
        Me.btnAdd.Text = "匯入報價單"
        Me.btnAdd.UseVisualStyleBackColor = true
        'gvS
        Me.gvS.AllowUserToAddRows = false
        Me.gvS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DLs})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvS.DefaultCellStyle = DataGridViewCellStyle1
        Me.gvS.Location = New System.Drawing.Point(9, 353)
        Me.gvS.Name = "gvS"
        Me.gvS.ReadOnly = true
        Me.gvS.RowTemplate.Height = 24
        Me.gvS.Size = New System.Drawing.Size(825, 102)
        Me.gvS.TabIndex = 2
        'DLs
        Me.DLs.DataPropertyName = "DLs"
        Me.DLs.HeaderText = "刪"
        Me.DLs.Name = "DLs"
        Me.DLs.ReadOnly = true
        Me.DLs.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DLs.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DLs.Width = 30
        'gvOrder
        Me.gvOrder.AllowUserToAddRows = false
        Me.gvOrder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvOrder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DL})
        Me.gvOrder.Location = New System.Drawing.Point(9, 21)
        Me.gvOrder.Name = "gvOrder"
        Me.gvOrder.ReadOnly = true
        Me.gvOrder.RowTemplate.Height = 24
        Me.gvOrder.Size = New System.Drawing.Size(975, 212)
        Me.gvOrder.TabIndex = 0
        'DL
        Me.DL.DataPropertyName = "DL"
        Me.DL.HeaderText = "刪"
        Me.DL.Name = "DL"
        Me.DL.ReadOnly = true
        Me.DL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DL.Width = 30
        'ComboC63
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.FormattingEnabled = true
        Me.ComboC63.Location = New System.Drawing.Point(471, 9)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(214, 24)
        Me.ComboC63.TabIndex = 932
        'DLp
        Me.DLp.DataPropertyName = "DLp"
        Me.DLp.HeaderText = "刪"
        Me.DLp.Name = "DLp"
        Me.DLp.ReadOnly = true
        Me.DLp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DLp.Width = 30
        'gvP
        Me.gvP.AllowUserToAddRows = false
        Me.gvP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DLp})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvP.DefaultCellStyle = DataGridViewCellStyle2
        Me.gvP.Location = New System.Drawing.Point(9, 235)
        Me.gvP.Name = "gvP"
        Me.gvP.ReadOnly = true
        Me.gvP.RowTemplate.Height = 24
        Me.gvP.Size = New System.Drawing.Size(825, 115)
        Me.gvP.TabIndex = 1
        'Labelpro
        Me.Labelpro.BackColor = System.Drawing.Color.Transparent
        Me.Labelpro.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Labelpro.ForeColor = System.Drawing.Color.Black
        Me.Labelpro.Location = New System.Drawing.Point(848, 331)
        Me.Labelpro.Name = "Labelpro"
        Me.Labelpro.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Labelpro.TabIndex = 376
        Me.Labelpro.Text = "0"
        Me.Labelpro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Labelmoney
        Me.Labelmoney.BackColor = System.Drawing.Color.Transparent
        Me.Labelmoney.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Labelmoney.ForeColor = System.Drawing.Color.Black
        Me.Labelmoney.Location = New System.Drawing.Point(848, 391)
        Me.Labelmoney.Name = "Labelmoney"
        Me.Labelmoney.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Labelmoney.TabIndex = 377
        Me.Labelmoney.Text = "0"
        Me.Labelmoney.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'TL1
        Me.TL1.AutoSize = true
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(327, 101)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(17, 18)
        Me.TL1.TabIndex = 374
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = false
        'LinkLabOption
        Me.LinkLabOption.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabOption.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabOption.Location = New System.Drawing.Point(292, 13)
        Me.LinkLabOption.Name = "LinkLabOption"
        Me.LinkLabOption.Size = New System.Drawing.Size(89, ItemColC15)
        Me.LinkLabOption.TabIndex = 949
        Me.LinkLabOption.TabStop = true
        Me.LinkLabOption.Text = "自訂格式"
        Me.LinkLabOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabOption.Visible = false
        'TL2
        Me.TL2.AutoSize = true
        Me.TL2.BackColor = System.Drawing.Color.DarkGray
        Me.TL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL2.Font = New System.Drawing.Font("Arial", 12!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.TL2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL2.Location = New System.Drawing.Point(231, 0)
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(ItemColC15, ItemColC16)
        Me.TL2.TabIndex = 380
        Me.TL2.Text = "0"
        Me.TL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL2.Visible = false
        'GroupBox2
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.PanLoad)
        Me.GroupBox2.Controls.Add(Me.TL2)
        Me.GroupBox2.Controls.Add(Me.TL1)
        Me.GroupBox2.Controls.Add(Me.Labelmoney)
        Me.GroupBox2.Controls.Add(Me.Labelpro)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Labelorder)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Controls.Add(Me.gvS)
        Me.GroupBox2.Controls.Add(Me.gvP)
        Me.GroupBox2.Controls.Add(Me.gvOrder)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 269)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(990, 461)
        Me.GroupBox2.TabIndex = 930
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "第二步【資料預覽】"
        'PanLoad
        Me.PanLoad.Controls.Add(Me.LabLoad)
        Me.PanLoad.Controls.Add(Me.ProgressBar1)
        Me.PanLoad.Location = New System.Drawing.Point(330, 120)
        Me.PanLoad.Name = "PanLoad"
        Me.PanLoad.Size = New System.Drawing.Size(310, 66)
        Me.PanLoad.TabIndex = 625
        Me.PanLoad.Visible = false
        'LabLoad
        Me.LabLoad.AutoSize = true
        Me.LabLoad.BackColor = System.Drawing.Color.Transparent
        Me.LabLoad.Location = New System.Drawing.Point(114, 24)
        Me.LabLoad.Name = "LabLoad"
        Me.LabLoad.Size = New System.Drawing.Size(82, 16)
        Me.LabLoad.TabIndex = 451
        Me.LabLoad.Text = "99999/99999"
        Me.LabLoad.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'ProgressBar1
        Me.ProgressBar1.Location = New System.Drawing.Point(6, 8)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(300, 50)
        Me.ProgressBar1.TabIndex = 449
        'frmQuotationInput
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.panExcel)
        Me.Controls.Add(Me.lkStyle2)
        Me.Controls.Add(Me.rbStyle2)
        Me.Controls.Add(Me.txtC70)
        Me.Controls.Add(Me.txtC42)
        Me.Controls.Add(Me.LabelC46)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.TxtC60)
        Me.Controls.Add(Me.LabC59)
        Me.Controls.Add(Me.Label38)
        Me.Controls.Add(Me.txtC73)
        Me.Controls.Add(Me.txtC72)
        Me.Controls.Add(Me.TxtC62)
        Me.Controls.Add(Me.TxtC59)
        Me.Controls.Add(Me.LabC63)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lkStyle1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.ComboC63)
        Me.Controls.Add(Me.LinkLabOption)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.rbStyle1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmQuotationInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "報價單資料匯入"
        Me.panExcel.ResumeLayout(false)
        Me.GroupBox5.ResumeLayout(false)
        CType(Me.DataGridView1,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.DataGridView2,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox3.ResumeLayout(false)
        Me.GroupBox3.PerformLayout
        Me.Panel1.ResumeLayout(false)
        Me.Panel1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        CType(Me.gvS,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gvOrder,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.gvP,System.ComponentModel.ISupportInitialize).EndInit
        Me.GroupBox2.ResumeLayout(false)
        Me.GroupBox2.PerformLayout
        Me.PanLoad.ResumeLayout(false)
        Me.PanLoad.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

    End Sub
End Class
