Partial Class frmCustOrderDelete
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改，請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtC59 = New System.Windows.Forms.TextBox()
        Me.lblC59 = New System.Windows.Forms.Label()
        Me.LabelC60 = New System.Windows.Forms.Label()
        Me.Link_零用金 = New System.Windows.Forms.LinkLabel()
        Me.TxtC60 = New System.Windows.Forms.TextBox()
        Me.TxtC62 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtC72 = New System.Windows.Forms.TextBox()
        Me.LabC59 = New System.Windows.Forms.Label()
        Me.txtC73 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.linkC59 = New System.Windows.Forms.LinkLabel()
        Me.linkC60 = New System.Windows.Forms.LinkLabel()
        Me.Linksummons = New System.Windows.Forms.LinkLabel()
        Me.TxtC77 = New System.Windows.Forms.TextBox()
        Me.LabC77 = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.linkC33 = New System.Windows.Forms.LinkLabel()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.LinkLabelBP = New System.Windows.Forms.LinkLabel()
        Me.TL = New System.Windows.Forms.LinkLabel()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.txtPS1 = New System.Windows.Forms.TextBox()
        Me.ComboC45 = New System.Windows.Forms.ComboBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ComboC52 = New System.Windows.Forms.ComboBox()
        Me.TxtC50 = New System.Windows.Forms.TextBox()
        Me.TxtC51 = New System.Windows.Forms.TextBox()
        Me.TxtC49 = New System.Windows.Forms.TextBox()
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.TxtC39 = New System.Windows.Forms.TextBox()
        Me.TxtC38 = New System.Windows.Forms.TextBox()
        Me.TxtC40 = New System.Windows.Forms.TextBox()
        Me.TxtC41 = New System.Windows.Forms.TextBox()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.PanelC108 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label20X = New System.Windows.Forms.Label()
        Me.rbCash3 = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Link_請款單 = New System.Windows.Forms.LinkLabel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        Me.cmdODEn = New System.Windows.Forms.Button()
        Me.TimerFIX = New System.Windows.Forms.Timer(Me.components)
        Me.rbCash = New System.Windows.Forms.RadioButton()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.cmdOD = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.TxtC90 = New System.Windows.Forms.TextBox()
        Me.LKC70 = New System.Windows.Forms.LinkLabel()
        Me.LKC03 = New System.Windows.Forms.LinkLabel()
        Me.LinkOterPay = New System.Windows.Forms.LinkLabel()
        Me.txtC70 = New System.Windows.Forms.TextBox()
        Me.lblC70 = New System.Windows.Forms.Label()
        Me.rbCash2 = New System.Windows.Forms.RadioButton()
        Me.lblC69 = New System.Windows.Forms.LinkLabel()
        Me.Labelmsg3 = New System.Windows.Forms.Label()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.Comboinv = New System.Windows.Forms.ComboBox()
        Me.ckinv = New System.Windows.Forms.CheckBox()
        Me.LabelTODAY = New System.Windows.Forms.Label()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.lkMail = New System.Windows.Forms.LinkLabel()
        Me.ckMail = New System.Windows.Forms.CheckBox()
        Me.linkC170 = New System.Windows.Forms.LinkLabel()
        Me.ckC170 = New System.Windows.Forms.CheckBox()
        Me.LabelOUTNAME = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtOutD = New System.Windows.Forms.TextBox()
        Me.PanelCA2 = New System.Windows.Forms.Panel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.rbsu6 = New System.Windows.Forms.RadioButton()
        Me.rbsu5 = New System.Windows.Forms.RadioButton()
        Me.rbsu4 = New System.Windows.Forms.RadioButton()
        Me.rbsu2 = New System.Windows.Forms.RadioButton()
        Me.rbsu3 = New System.Windows.Forms.RadioButton()
        Me.rbsu1 = New System.Windows.Forms.RadioButton()
        Me.PanelCA = New System.Windows.Forms.Panel()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lKC705C = New System.Windows.Forms.LinkLabel()
        Me.txtC42 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.lblC68 = New System.Windows.Forms.Label()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.Ccopy = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.CReport = New System.Windows.Forms.ToolStripButton()
        Me.cmdDeptInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdprocut = New System.Windows.Forms.ToolStripButton()
        Me.cmdsercut = New System.Windows.Forms.ToolStripButton()
        Me.cmdItem = New System.Windows.Forms.ToolStripButton()
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton()
        Me.txtPS = New System.Windows.Forms.TextBox()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabelPAYC90 = New System.Windows.Forms.LinkLabel()
        Me.LabC90 = New System.Windows.Forms.Label()
        Me.LinkLabC90 = New System.Windows.Forms.LinkLabel()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LabelC37 = New System.Windows.Forms.Label()
        Me.LabelC46 = New System.Windows.Forms.Label()
        Me.txtC46 = New System.Windows.Forms.TextBox()
        Me.LabC37 = New System.Windows.Forms.LinkLabel()
        Me.txtC46P = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Txttax3 = New System.Windows.Forms.TextBox()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.Txttax2 = New System.Windows.Forms.TextBox()
        Me.Txttax1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.LinkTax3 = New System.Windows.Forms.LinkLabel()
        Me.Labeltax3 = New System.Windows.Forms.Label()
        Me.LinkTax2 = New System.Windows.Forms.LinkLabel()
        Me.Labeltax2 = New System.Windows.Forms.Label()
        Me.LinkLabel46 = New System.Windows.Forms.LinkLabel()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.LabelC05 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.lblC33 = New System.Windows.Forms.Label()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.linkP = New System.Windows.Forms.LinkLabel()
        Me.TxtC04Card = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.panC705 = New System.Windows.Forms.Panel()
        Me.txtC68 = New System.Windows.Forms.TextBox()
        Me.linkC45 = New System.Windows.Forms.LinkLabel()
        Me.txtC69 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelC108.SuspendLayout()
        Me.panOut1.SuspendLayout()
        Me.panOut.SuspendLayout()
        Me.PanelCA2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.PanelCA.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panC705.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC59
        '
        Me.TxtC59.Location = New System.Drawing.Point(116, 3)
        Me.TxtC59.Name = "TxtC59"
        Me.TxtC59.Size = New System.Drawing.Size(94, 22)
        Me.TxtC59.TabIndex = 395
        '
        'lblC59
        '
        Me.lblC59.BackColor = System.Drawing.Color.Transparent
        Me.lblC59.ForeColor = System.Drawing.Color.White
        Me.lblC59.Location = New System.Drawing.Point(ItemColC19, 5)
        Me.lblC59.Name = "lblC59"
        Me.lblC59.Size = New System.Drawing.Size(80, 22)
        Me.lblC59.TabIndex = 396
        Me.lblC59.Text = "物流商"
        Me.lblC59.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC60
        '
        Me.LabelC60.BackColor = System.Drawing.Color.Transparent
        Me.LabelC60.ForeColor = System.Drawing.Color.Black
        Me.LabelC60.Location = New System.Drawing.Point(449, 3)
        Me.LabelC60.Name = "LabelC60"
        Me.LabelC60.Size = New System.Drawing.Size(77, 22)
        Me.LabelC60.TabIndex = 462
        Me.LabelC60.Text = "物流單號"
        Me.LabelC60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Link_零用金
        '
        Me.Link_零用金.BackColor = System.Drawing.Color.Transparent
        Me.Link_零用金.ForeColor = System.Drawing.Color.Black
        Me.Link_零用金.LinkColor = System.Drawing.Color.Navy
        Me.Link_零用金.Location = New System.Drawing.Point(921, 223)
        Me.Link_零用金.Name = "Link_零用金"
        Me.Link_零用金.Size = New System.Drawing.Size(157, ItemColC17List)
        Me.Link_零用金.TabIndex = 1025
        Me.Link_零用金.TabStop = True
        Me.Link_零用金.Text = "支出現金"
        Me.Link_零用金.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC60
        '
        Me.TxtC60.Location = New System.Drawing.Point(527, 3)
        Me.TxtC60.Name = "TxtC60"
        Me.TxtC60.Size = New System.Drawing.Size(141, 22)
        Me.TxtC60.TabIndex = 397
        '
        'TxtC62
        '
        Me.TxtC62.Location = New System.Drawing.Point(211, 3)
        Me.TxtC62.Name = "TxtC62"
        Me.TxtC62.Size = New System.Drawing.Size(62, 22)
        Me.TxtC62.TabIndex = 399
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'txtC72
        '
        Me.txtC72.BackColor = System.Drawing.SystemColors.Window
        Me.txtC72.Location = New System.Drawing.Point(273, ItemColDefAmt)
        Me.txtC72.Multiline = True
        Me.txtC72.Name = "txtC72"
        Me.txtC72.ReadOnly = True
        Me.txtC72.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC72.Size = New System.Drawing.Size(206, ItemColunPur)
        Me.txtC72.TabIndex = 460
        '
        'LabC59
        '
        Me.LabC59.BackColor = System.Drawing.Color.Transparent
        Me.LabC59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC59.ForeColor = System.Drawing.Color.Navy
        Me.LabC59.Location = New System.Drawing.Point(55, ItemColPur)
        Me.LabC59.Name = "LabC59"
        Me.LabC59.Size = New System.Drawing.Size(219, ItemColC17)
        Me.LabC59.TabIndex = 400
        Me.LabC59.Text = "xxxx,貨到收款"
        Me.LabC59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC73
        '
        Me.txtC73.BackColor = System.Drawing.SystemColors.Window
        Me.txtC73.Location = New System.Drawing.Point(480, ItemColPur)
        Me.txtC73.Multiline = True
        Me.txtC73.Name = "txtC73"
        Me.txtC73.ReadOnly = True
        Me.txtC73.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC73.Size = New System.Drawing.Size(188, ItemColDisCode)
        Me.txtC73.TabIndex = 461
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(197, 51)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(77, 22)
        Me.Label31.TabIndex = 459
        Me.Label31.Text = "物流備註"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'linkC59
        '
        Me.linkC59.BackColor = System.Drawing.Color.Transparent
        Me.linkC59.LinkColor = System.Drawing.Color.Navy
        Me.linkC59.Location = New System.Drawing.Point(ItemColC19, 5)
        Me.linkC59.Name = "linkC59"
        Me.linkC59.Size = New System.Drawing.Size(80, 22)
        Me.linkC59.TabIndex = 458
        Me.linkC59.TabStop = True
        Me.linkC59.Text = "物流商"
        Me.linkC59.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'linkC60
        '
        Me.linkC60.BackColor = System.Drawing.Color.Transparent
        Me.linkC60.LinkColor = System.Drawing.Color.Navy
        Me.linkC60.Location = New System.Drawing.Point(449, 3)
        Me.linkC60.Name = "linkC60"
        Me.linkC60.Size = New System.Drawing.Size(77, 22)
        Me.linkC60.TabIndex = 404
        Me.linkC60.TabStop = True
        Me.linkC60.Text = "物流單號"
        Me.linkC60.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Linksummons
        '
        Me.Linksummons.BackColor = System.Drawing.Color.Transparent
        Me.Linksummons.ForeColor = System.Drawing.Color.Black
        Me.Linksummons.LinkColor = System.Drawing.Color.Navy
        Me.Linksummons.Location = New System.Drawing.Point(500, 63)
        Me.Linksummons.Name = "Linksummons"
        Me.Linksummons.Size = New System.Drawing.Size(ItemColC17, 21)
        Me.Linksummons.TabIndex = 1020
        Me.Linksummons.TabStop = True
        Me.Linksummons.Text = "傳"
        Me.Linksummons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC77
        '
        Me.TxtC77.ForeColor = System.Drawing.Color.Black
        Me.TxtC77.Location = New System.Drawing.Point(703, 374)
        Me.TxtC77.Name = "TxtC77"
        Me.TxtC77.Size = New System.Drawing.Size(54, 22)
        Me.TxtC77.TabIndex = 1001
        Me.TxtC77.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC77.Visible = False
        '
        'LabC77
        '
        Me.LabC77.BackColor = System.Drawing.Color.Transparent
        Me.LabC77.ForeColor = System.Drawing.Color.Black
        Me.LabC77.Location = New System.Drawing.Point(577, 374)
        Me.LabC77.Name = "LabC77"
        Me.LabC77.Size = New System.Drawing.Size(129, 22)
        Me.LabC77.TabIndex = 1002
        Me.LabC77.Text = "支付給物流商"
        Me.LabC77.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC77.Visible = False
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.Color.Black
        Me.TL1.Location = New System.Drawing.Point(309, 360)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(ColA03, ColFlag)
        Me.TL1.TabIndex = 989
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'linkC33
        '
        Me.linkC33.BackColor = System.Drawing.Color.Transparent
        Me.linkC33.ForeColor = System.Drawing.Color.Black
        Me.linkC33.LinkColor = System.Drawing.Color.Navy
        Me.linkC33.Location = New System.Drawing.Point(933, 170)
        Me.linkC33.Name = "linkC33"
        Me.linkC33.Size = New System.Drawing.Size(46, 22)
        Me.linkC33.TabIndex = 998
        Me.linkC33.TabStop = True
        Me.linkC33.Text = "查看"
        Me.linkC33.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkC33.Visible = False
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(762, 114)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(76, ItemColC17)
        Me.LabC63.TabIndex = 994
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.ForeColor = System.Drawing.Color.Black
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(846, 114)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(141, ItemColC17)
        Me.ComboC63.TabIndex = 993
        '
        'LinkLabelBP
        '
        Me.LinkLabelBP.AutoSize = True
        Me.LinkLabelBP.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelBP.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelBP.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelBP.Location = New System.Drawing.Point(208, 65)
        Me.LinkLabelBP.Name = "LinkLabelBP"
        Me.LinkLabelBP.Size = New System.Drawing.Size(22, 16)
        Me.LinkLabelBP.TabIndex = 992
        Me.LinkLabelBP.TabStop = True
        Me.LinkLabelBP.Text = "TT"
        '
        'TL
        '
        Me.TL.AutoSize = True
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.LinkColor = System.Drawing.Color.Navy
        Me.TL.Location = New System.Drawing.Point(208, 65)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(ItemColunOrd, 16)
        Me.TL.TabIndex = 990
        Me.TL.TabStop = True
        Me.TL.Text = "查看"
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TxtIn.ForeColor = System.Drawing.Color.Black
        Me.TxtIn.Location = New System.Drawing.Point(81, 310)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(267, ItemColC25)
        Me.TxtIn.TabIndex = 988
        '
        'lblLate
        '
        Me.lblLate.AutoSize = True
        Me.lblLate.BackColor = System.Drawing.Color.Transparent
        Me.lblLate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLate.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLate.Location = New System.Drawing.Point(326, 92)
        Me.lblLate.Name = "lblLate"
        Me.lblLate.Size = New System.Drawing.Size(0, 16)
        Me.lblLate.TabIndex = 987
        Me.lblLate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLate.Visible = False
        '
        'txtPS1
        '
        Me.txtPS1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS1.ForeColor = System.Drawing.Color.Black
        Me.txtPS1.Location = New System.Drawing.Point(684, 226)
        Me.txtPS1.Multiline = True
        Me.txtPS1.Name = "txtPS1"
        Me.txtPS1.ReadOnly = True
        Me.txtPS1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS1.Size = New System.Drawing.Size(159, 50)
        Me.txtPS1.TabIndex = 950
        '
        'ComboC45
        '
        Me.ComboC45.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC45.ForeColor = System.Drawing.Color.Black
        Me.ComboC45.FormattingEnabled = True
        Me.ComboC45.Location = New System.Drawing.Point(846, 170)
        Me.ComboC45.Name = "ComboC45"
        Me.ComboC45.Size = New System.Drawing.Size(82, ItemColC17)
        Me.ComboC45.TabIndex = 986
        Me.ComboC45.TabStop = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(-4, 353)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = ItemColC17
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(383, 99)
        Me.DataGridView1.TabIndex = 951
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
        'ComboC52
        '
        Me.ComboC52.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC52.ForeColor = System.Drawing.Color.Black
        Me.ComboC52.FormattingEnabled = True
        Me.ComboC52.Location = New System.Drawing.Point(846, 140)
        Me.ComboC52.Name = "ComboC52"
        Me.ComboC52.Size = New System.Drawing.Size(141, ItemColC17)
        Me.ComboC52.TabIndex = 984
        '
        'TxtC50
        '
        Me.TxtC50.ForeColor = System.Drawing.Color.Black
        Me.TxtC50.Location = New System.Drawing.Point(358, 116)
        Me.TxtC50.Name = "TxtC50"
        Me.TxtC50.Size = New System.Drawing.Size(141, 22)
        Me.TxtC50.TabIndex = 939
        '
        'TxtC51
        '
        Me.TxtC51.ForeColor = System.Drawing.Color.Black
        Me.TxtC51.Location = New System.Drawing.Point(621, 116)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(121, 22)
        Me.TxtC51.TabIndex = 940
        '
        'TxtC49
        '
        Me.TxtC49.ForeColor = System.Drawing.Color.Black
        Me.TxtC49.Location = New System.Drawing.Point(81, 116)
        Me.TxtC49.Name = "TxtC49"
        Me.TxtC49.Size = New System.Drawing.Size(121, 22)
        Me.TxtC49.TabIndex = 938
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.Location = New System.Drawing.Point(94, ItemColC22)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(122, 18)
        Me.LabelMSG.TabIndex = 419
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'TxtC39
        '
        Me.TxtC39.ForeColor = System.Drawing.Color.Black
        Me.TxtC39.Location = New System.Drawing.Point(127, 170)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(372, 22)
        Me.TxtC39.TabIndex = 945
        '
        'TxtC38
        '
        Me.TxtC38.ForeColor = System.Drawing.Color.Black
        Me.TxtC38.Location = New System.Drawing.Point(81, 170)
        Me.TxtC38.Name = "TxtC38"
        Me.TxtC38.Size = New System.Drawing.Size(ItemColDisCode, 22)
        Me.TxtC38.TabIndex = 944
        '
        'TxtC40
        '
        Me.TxtC40.ForeColor = System.Drawing.Color.Black
        Me.TxtC40.Location = New System.Drawing.Point(358, 143)
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.Size = New System.Drawing.Size(141, 22)
        Me.TxtC40.TabIndex = 942
        '
        'TxtC41
        '
        Me.TxtC41.ForeColor = System.Drawing.Color.Black
        Me.TxtC41.Location = New System.Drawing.Point(621, 143)
        Me.TxtC41.Name = "TxtC41"
        Me.TxtC41.Size = New System.Drawing.Size(121, 22)
        Me.TxtC41.TabIndex = 943
        '
        'TxtC37
        '
        Me.TxtC37.ForeColor = System.Drawing.Color.Black
        Me.TxtC37.Location = New System.Drawing.Point(81, 143)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(121, 22)
        Me.TxtC37.TabIndex = 941
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(369, 367)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 22)
        Me.Label13.TabIndex = 962
        Me.Label13.Text = "回數券抵扣"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(369, 517)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 22)
        Me.Label12.TabIndex = 960
        Me.Label12.Text = "支付刷卡"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'TxtC12
        '
        Me.TxtC12.ForeColor = System.Drawing.Color.Black
        Me.TxtC12.Location = New System.Drawing.Point(448, 517)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(76, 22)
        Me.TxtC12.TabIndex = 961
        Me.TxtC12.TabStop = False
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC12.Visible = False
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(448, 367)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(76, 22)
        Me.TxtC14.TabIndex = 963
        Me.TxtC14.TabStop = False
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC14.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(369, 542)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 22)
        Me.Label11.TabIndex = 958
        Me.Label11.Text = "支付現金"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'TxtC13
        '
        Me.TxtC13.ForeColor = System.Drawing.Color.Black
        Me.TxtC13.Location = New System.Drawing.Point(448, 542)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(76, 22)
        Me.TxtC13.TabIndex = 959
        Me.TxtC13.TabStop = False
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC13.Visible = False
        '
        'TxtC04L1
        '
        Me.TxtC04L1.AutoSize = True
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(208, 92)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(ItemColunOrd, 16)
        Me.TxtC04L1.TabIndex = 972
        Me.TxtC04L1.TabStop = True
        Me.TxtC04L1.Text = "查看"
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(81, 230)
        Me.TxtC03.Multiline = True
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03.Size = New System.Drawing.Size(267, 74)
        Me.TxtC03.TabIndex = 948
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(369, 392)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 22)
        Me.Label8.TabIndex = 954
        Me.Label8.Text = "儲值抵扣"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(189, 480)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 973
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(448, 392)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(76, 22)
        Me.TxtC25.TabIndex = 955
        Me.TxtC25.TabStop = False
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC25.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(138, 402)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 22)
        Me.Label14.TabIndex = 956
        Me.Label14.Text = "儲值存入"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'TxtC26
        '
        Me.TxtC26.ForeColor = System.Drawing.Color.Black
        Me.TxtC26.Location = New System.Drawing.Point(217, 401)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(76, 22)
        Me.TxtC26.TabIndex = 957
        Me.TxtC26.TabStop = False
        Me.TxtC26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC26.Visible = False
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(358, 62)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(88, 22)
        Me.TxtC01.TabIndex = 935
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.ForeColor = System.Drawing.Color.Black
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(82, 200)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, ItemColC17)
        Me.ComboC05.TabIndex = 947
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(448, 448)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, ItemColC17)
        Me.ComboA02.TabIndex = 966
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(364, 448)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, ItemColC17)
        Me.Label1.TabIndex = 964
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'TxtC04
        '
        Me.TxtC04.ForeColor = System.Drawing.Color.Black
        Me.TxtC04.Location = New System.Drawing.Point(81, 89)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(121, 22)
        Me.TxtC04.TabIndex = 937
        '
        'PanelC108
        '
        Me.PanelC108.BackColor = System.Drawing.Color.Transparent
        Me.PanelC108.Controls.Add(Me.txtC72)
        Me.PanelC108.Controls.Add(Me.LabC59)
        Me.PanelC108.Controls.Add(Me.txtC73)
        Me.PanelC108.Controls.Add(Me.TxtC60)
        Me.PanelC108.Controls.Add(Me.Label31)
        Me.PanelC108.Controls.Add(Me.TxtC59)
        Me.PanelC108.Controls.Add(Me.TxtC62)
        Me.PanelC108.Controls.Add(Me.linkC59)
        Me.PanelC108.Controls.Add(Me.lblC59)
        Me.PanelC108.Controls.Add(Me.linkC60)
        Me.PanelC108.Controls.Add(Me.LabelC60)
        Me.PanelC108.ForeColor = System.Drawing.Color.Black
        Me.PanelC108.Location = New System.Drawing.Point(319, 277)
        Me.PanelC108.Name = "PanelC108"
        Me.PanelC108.Size = New System.Drawing.Size(688, 91)
        Me.PanelC108.TabIndex = 996
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(764, 168)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(76, ItemColC17)
        Me.Label28.TabIndex = 985
        Me.Label28.Text = "訂單狀態"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(762, 138)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, ItemColC17)
        Me.Label27.TabIndex = 983
        Me.Label27.Text = "出貨優先"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(214, 116)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(134, ItemColC17)
        Me.Label24.TabIndex = 982
        Me.Label24.Text = "訂購人行動電話"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(508, 116)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(104, ItemColC17)
        Me.Label25.TabIndex = 981
        Me.Label25.Text = "訂購人電話"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(-3, 116)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, ItemColC17)
        Me.Label26.TabIndex = 980
        Me.Label26.Text = "訂購人"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(-3, 170)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 22)
        Me.Label23.TabIndex = 979
        Me.Label23.Text = "收件地址"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(15, 127)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(53, 16)
        Me.Label30.TabIndex = 565
        Me.Label30.Text = "Label30"
        Me.Label30.Visible = False
        '
        'Label20X
        '
        Me.Label20X.AutoSize = True
        Me.Label20X.BackColor = System.Drawing.Color.Transparent
        Me.Label20X.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20X.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20X.ForeColor = System.Drawing.Color.Black
        Me.Label20X.Location = New System.Drawing.Point(327, 345)
        Me.Label20X.Name = "Label20X"
        Me.Label20X.Size = New System.Drawing.Size(353, ItemColC23)
        Me.Label20X.TabIndex = 1023
        Me.Label20X.Text = "資料批刪中，請稍後．．．"
        Me.Label20X.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20X.Visible = False
        '
        'rbCash3
        '
        Me.rbCash3.BackColor = System.Drawing.Color.Transparent
        Me.rbCash3.Location = New System.Drawing.Point(91, 68)
        Me.rbCash3.Name = "rbCash3"
        Me.rbCash3.Size = New System.Drawing.Size(134, ColFlag)
        Me.rbCash3.TabIndex = 353
        Me.rbCash3.Text = "儲值抵扣"
        Me.rbCash3.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(15, 71)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(53, 16)
        Me.Label20.TabIndex = 564
        Me.Label20.Text = "Label20"
        Me.Label20.Visible = False
        '
        'Link_請款單
        '
        Me.Link_請款單.BackColor = System.Drawing.Color.Transparent
        Me.Link_請款單.ForeColor = System.Drawing.Color.Black
        Me.Link_請款單.LinkColor = System.Drawing.Color.Navy
        Me.Link_請款單.Location = New System.Drawing.Point(847, 250)
        Me.Link_請款單.Name = "Link_請款單"
        Me.Link_請款單.Size = New System.Drawing.Size(157, ItemColC17List)
        Me.Link_請款單.TabIndex = 1024
        Me.Link_請款單.TabStop = True
        Me.Link_請款單.Text = "支出應付款"
        Me.Link_請款單.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(15, 16)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(106, 48)
        Me.Button2.TabIndex = 563
        Me.Button2.Text = "Excel匯入"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'cmdODEn
        '
        Me.cmdODEn.BackColor = System.Drawing.Color.Transparent
        Me.cmdODEn.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.cmdODEn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdODEn.FlatAppearance.BorderSize = 0
        Me.cmdODEn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdODEn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdODEn.ForeColor = System.Drawing.Color.Black
        Me.cmdODEn.Location = New System.Drawing.Point(15, 127)
        Me.cmdODEn.Name = "cmdODEn"
        Me.cmdODEn.Size = New System.Drawing.Size(106, 48)
        Me.cmdODEn.TabIndex = 562
        Me.cmdODEn.Text = "國外報價單匯入"
        Me.cmdODEn.UseVisualStyleBackColor = False
        '
        'TimerFIX
        '
        Me.TimerFIX.Interval = 200
        '
        'rbCash
        '
        Me.rbCash.BackColor = System.Drawing.Color.Transparent
        Me.rbCash.Checked = True
        Me.rbCash.Location = New System.Drawing.Point(91, 14)
        Me.rbCash.Name = "rbCash"
        Me.rbCash.Size = New System.Drawing.Size(134, ColFlag)
        Me.rbCash.TabIndex = 351
        Me.rbCash.TabStop = True
        Me.rbCash.Text = "現金"
        Me.rbCash.UseVisualStyleBackColor = False
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.Label30)
        Me.panOut1.Controls.Add(Me.Label20)
        Me.panOut1.Controls.Add(Me.Button2)
        Me.panOut1.Controls.Add(Me.cmdODEn)
        Me.panOut1.Controls.Add(Me.cmdOD)
        Me.panOut1.Controls.Add(Me.Button4)
        Me.panOut1.Location = New System.Drawing.Point(359, 280)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(180, 194)
        Me.panOut1.TabIndex = 1022
        Me.panOut1.Visible = False
        '
        'cmdOD
        '
        Me.cmdOD.BackColor = System.Drawing.Color.Transparent
        Me.cmdOD.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.cmdOD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOD.FlatAppearance.BorderSize = 0
        Me.cmdOD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdOD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOD.ForeColor = System.Drawing.Color.Black
        Me.cmdOD.Location = New System.Drawing.Point(15, 71)
        Me.cmdOD.Name = "cmdOD"
        Me.cmdOD.Size = New System.Drawing.Size(106, 48)
        Me.cmdOD.TabIndex = 561
        Me.cmdOD.Text = "報價單匯入"
        Me.cmdOD.UseVisualStyleBackColor = False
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
        Me.Button4.Location = New System.Drawing.Point(127, 3)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(ItemColDisCode, ItemColC19)
        Me.Button4.TabIndex = 559
        Me.Button4.Text = "X"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'TxtC90
        '
        Me.TxtC90.Location = New System.Drawing.Point(434, 586)
        Me.TxtC90.Name = "TxtC90"
        Me.TxtC90.Size = New System.Drawing.Size(95, 22)
        Me.TxtC90.TabIndex = 1021
        Me.TxtC90.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC90.Visible = False
        '
        'LKC70
        '
        Me.LKC70.BackColor = System.Drawing.Color.Transparent
        Me.LKC70.ForeColor = System.Drawing.Color.Black
        Me.LKC70.LinkColor = System.Drawing.Color.Navy
        Me.LKC70.Location = New System.Drawing.Point(519, 174)
        Me.LKC70.Name = "LKC70"
        Me.LKC70.Size = New System.Drawing.Size(93, 21)
        Me.LKC70.TabIndex = 1018
        Me.LKC70.TabStop = True
        Me.LKC70.Text = "預計出貨日"
        Me.LKC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC03
        '
        Me.LKC03.BackColor = System.Drawing.Color.Transparent
        Me.LKC03.ForeColor = System.Drawing.Color.Black
        Me.LKC03.LinkColor = System.Drawing.Color.Navy
        Me.LKC03.Location = New System.Drawing.Point(3, 231)
        Me.LKC03.Name = "LKC03"
        Me.LKC03.Size = New System.Drawing.Size(74, 21)
        Me.LKC03.TabIndex = 1017
        Me.LKC03.TabStop = True
        Me.LKC03.Text = "訂單備註"
        Me.LKC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkOterPay
        '
        Me.LinkOterPay.BackColor = System.Drawing.Color.Transparent
        Me.LinkOterPay.ForeColor = System.Drawing.Color.Black
        Me.LinkOterPay.LinkColor = System.Drawing.Color.Navy
        Me.LinkOterPay.Location = New System.Drawing.Point(849, 223)
        Me.LinkOterPay.Name = "LinkOterPay"
        Me.LinkOterPay.Size = New System.Drawing.Size(157, ItemColC17List)
        Me.LinkOterPay.TabIndex = 1016
        Me.LinkOterPay.TabStop = True
        Me.LinkOterPay.Text = "其他支出"
        Me.LinkOterPay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC70
        '
        Me.txtC70.ForeColor = System.Drawing.Color.Black
        Me.txtC70.Location = New System.Drawing.Point(621, 170)
        Me.txtC70.Name = "txtC70"
        Me.txtC70.Size = New System.Drawing.Size(121, 22)
        Me.txtC70.TabIndex = 1014
        '
        'lblC70
        '
        Me.lblC70.BackColor = System.Drawing.Color.Transparent
        Me.lblC70.ForeColor = System.Drawing.Color.Black
        Me.lblC70.Location = New System.Drawing.Point(507, 170)
        Me.lblC70.Name = "lblC70"
        Me.lblC70.Size = New System.Drawing.Size(105, 22)
        Me.lblC70.TabIndex = 1015
        Me.lblC70.Text = "預計出貨日"
        Me.lblC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'rbCash2
        '
        Me.rbCash2.BackColor = System.Drawing.Color.Transparent
        Me.rbCash2.Location = New System.Drawing.Point(91, ItemColunOrd)
        Me.rbCash2.Name = "rbCash2"
        Me.rbCash2.Size = New System.Drawing.Size(134, ColFlag)
        Me.rbCash2.TabIndex = 352
        Me.rbCash2.Text = "信用卡"
        Me.rbCash2.UseVisualStyleBackColor = False
        '
        'lblC69
        '
        Me.lblC69.BackColor = System.Drawing.Color.Transparent
        Me.lblC69.ForeColor = System.Drawing.Color.Black
        Me.lblC69.LinkColor = System.Drawing.Color.Navy
        Me.lblC69.Location = New System.Drawing.Point(741, 197)
        Me.lblC69.Name = "lblC69"
        Me.lblC69.Size = New System.Drawing.Size(99, 22)
        Me.lblC69.TabIndex = 1013
        Me.lblC69.TabStop = True
        Me.lblC69.Text = "預計到貨日"
        Me.lblC69.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblC69.Visible = False
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.ForeColor = System.Drawing.Color.Black
        Me.Labelmsg3.Location = New System.Drawing.Point(223, 58)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(189, ColA03)
        Me.Labelmsg3.TabIndex = 1011
        Me.Labelmsg3.Text = "請按【查詢】或【新增】"
        Me.Labelmsg3.Visible = False
        '
        'panOut
        '
        Me.panOut.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.Comboinv)
        Me.panOut.Controls.Add(Me.ckinv)
        Me.panOut.Controls.Add(Me.LabelTODAY)
        Me.panOut.Controls.Add(Me.btnOut2)
        Me.panOut.Controls.Add(Me.lkMail)
        Me.panOut.Controls.Add(Me.ckMail)
        Me.panOut.Controls.Add(Me.linkC170)
        Me.panOut.Controls.Add(Me.ckC170)
        Me.panOut.Controls.Add(Me.LabelOUTNAME)
        Me.panOut.Controls.Add(Me.Button1)
        Me.panOut.Controls.Add(Me.Label2)
        Me.panOut.Controls.Add(Me.txtOutD)
        Me.panOut.Controls.Add(Me.PanelCA2)
        Me.panOut.Controls.Add(Me.PanelCA)
        Me.panOut.ForeColor = System.Drawing.Color.Black
        Me.panOut.Location = New System.Drawing.Point(12, 459)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(314, 261)
        Me.panOut.TabIndex = 1008
        Me.panOut.Visible = False
        '
        'Comboinv
        '
        Me.Comboinv.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboinv.FormattingEnabled = True
        Me.Comboinv.Location = New System.Drawing.Point(95, 230)
        Me.Comboinv.Name = "Comboinv"
        Me.Comboinv.Size = New System.Drawing.Size(205, ItemColC17)
        Me.Comboinv.TabIndex = 561
        Me.Comboinv.TabStop = False
        '
        'ckinv
        '
        Me.ckinv.BackColor = System.Drawing.Color.Transparent
        Me.ckinv.Font = New System.Drawing.Font("新細明體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckinv.ForeColor = System.Drawing.Color.Black
        Me.ckinv.Location = New System.Drawing.Point(8, 230)
        Me.ckinv.Name = "ckinv"
        Me.ckinv.Size = New System.Drawing.Size(102, 22)
        Me.ckinv.TabIndex = 558
        Me.ckinv.Text = "開立發票"
        Me.ckinv.UseVisualStyleBackColor = False
        '
        'LabelTODAY
        '
        Me.LabelTODAY.BackColor = System.Drawing.Color.Transparent
        Me.LabelTODAY.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTODAY.ForeColor = System.Drawing.Color.Navy
        Me.LabelTODAY.Location = New System.Drawing.Point(179, 13)
        Me.LabelTODAY.Name = "LabelTODAY"
        Me.LabelTODAY.Size = New System.Drawing.Size(78, ItemColC17)
        Me.LabelTODAY.TabIndex = 557
        Me.LabelTODAY.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnOut2
        '
        Me.btnOut2.BackColor = System.Drawing.Color.Transparent
        Me.btnOut2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.btnOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut2.FlatAppearance.BorderSize = 0
        Me.btnOut2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut2.ForeColor = System.Drawing.Color.Black
        Me.btnOut2.Location = New System.Drawing.Point(222, 189)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(78, ItemColfree)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "出貨"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'lkMail
        '
        Me.lkMail.BackColor = System.Drawing.Color.Transparent
        Me.lkMail.LinkColor = System.Drawing.Color.DarkBlue
        Me.lkMail.Location = New System.Drawing.Point(128, 202)
        Me.lkMail.Name = "lkMail"
        Me.lkMail.Size = New System.Drawing.Size(85, ColFlag)
        Me.lkMail.TabIndex = 556
        Me.lkMail.TabStop = True
        Me.lkMail.Text = "E-Mail通知"
        '
        'ckMail
        '
        Me.ckMail.BackColor = System.Drawing.Color.Transparent
        Me.ckMail.ForeColor = System.Drawing.Color.Black
        Me.ckMail.Location = New System.Drawing.Point(111, 201)
        Me.ckMail.Name = "ckMail"
        Me.ckMail.Size = New System.Drawing.Size(102, ColFlag)
        Me.ckMail.TabIndex = 555
        Me.ckMail.UseVisualStyleBackColor = False
        '
        'linkC170
        '
        Me.linkC170.BackColor = System.Drawing.Color.Transparent
        Me.linkC170.LinkColor = System.Drawing.Color.DarkBlue
        Me.linkC170.Location = New System.Drawing.Point(ItemColC17List, 202)
        Me.linkC170.Name = "linkC170"
        Me.linkC170.Size = New System.Drawing.Size(85, ColFlag)
        Me.linkC170.TabIndex = 554
        Me.linkC170.TabStop = True
        Me.linkC170.Text = "簡訊通知"
        '
        'ckC170
        '
        Me.ckC170.BackColor = System.Drawing.Color.Transparent
        Me.ckC170.ForeColor = System.Drawing.Color.Black
        Me.ckC170.Location = New System.Drawing.Point(8, 201)
        Me.ckC170.Name = "ckC170"
        Me.ckC170.Size = New System.Drawing.Size(102, ColFlag)
        Me.ckC170.TabIndex = 553
        Me.ckC170.UseVisualStyleBackColor = False
        Me.ckC170.Visible = False
        '
        'LabelOUTNAME
        '
        Me.LabelOUTNAME.BackColor = System.Drawing.Color.Transparent
        Me.LabelOUTNAME.ForeColor = System.Drawing.Color.Navy
        Me.LabelOUTNAME.Location = New System.Drawing.Point(3, 166)
        Me.LabelOUTNAME.Name = "LabelOUTNAME"
        Me.LabelOUTNAME.Size = New System.Drawing.Size(287, ItemColC17)
        Me.LabelOUTNAME.TabIndex = 552
        Me.LabelOUTNAME.Text = "據點"
        Me.LabelOUTNAME.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(278, 2)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(ItemColC20, ItemColC25)
        Me.Button1.TabIndex = 354
        Me.Button1.Text = "X"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(72, ItemColC17)
        Me.Label2.TabIndex = 212
        Me.Label2.Text = "出貨日期"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOutD
        '
        Me.txtOutD.Location = New System.Drawing.Point(82, 13)
        Me.txtOutD.Name = "txtOutD"
        Me.txtOutD.Size = New System.Drawing.Size(94, 22)
        Me.txtOutD.TabIndex = 350
        '
        'PanelCA2
        '
        Me.PanelCA2.BackColor = System.Drawing.Color.Transparent
        Me.PanelCA2.Controls.Add(Me.GroupBox3)
        Me.PanelCA2.Location = New System.Drawing.Point(6, ItemColunPur)
        Me.PanelCA2.Name = "PanelCA2"
        Me.PanelCA2.Size = New System.Drawing.Size(294, 117)
        Me.PanelCA2.TabIndex = 356
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.rbsu6)
        Me.GroupBox3.Controls.Add(Me.rbsu5)
        Me.GroupBox3.Controls.Add(Me.rbsu4)
        Me.GroupBox3.Controls.Add(Me.rbsu2)
        Me.GroupBox3.Controls.Add(Me.rbsu3)
        Me.GroupBox3.Controls.Add(Me.rbsu1)
        Me.GroupBox3.Location = New System.Drawing.Point(11, 4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(273, 106)
        Me.GroupBox3.TabIndex = 356
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "收款方式"
        '
        'rbsu6
        '
        Me.rbsu6.BackColor = System.Drawing.Color.Transparent
        Me.rbsu6.Location = New System.Drawing.Point(165, 72)
        Me.rbsu6.Name = "rbsu6"
        Me.rbsu6.Size = New System.Drawing.Size(103, ColFlag)
        Me.rbsu6.TabIndex = 356
        Me.rbsu6.Text = "多種支付"
        Me.rbsu6.UseVisualStyleBackColor = False
        '
        'rbsu5
        '
        Me.rbsu5.BackColor = System.Drawing.Color.Transparent
        Me.rbsu5.Checked = True
        Me.rbsu5.Location = New System.Drawing.Point(10, 21)
        Me.rbsu5.Name = "rbsu5"
        Me.rbsu5.Size = New System.Drawing.Size(149, ColFlag)
        Me.rbsu5.TabIndex = 355
        Me.rbsu5.TabStop = True
        Me.rbsu5.Text = "原訂單收款方式"
        Me.rbsu5.UseVisualStyleBackColor = False
        '
        'rbsu4
        '
        Me.rbsu4.BackColor = System.Drawing.Color.Transparent
        Me.rbsu4.Location = New System.Drawing.Point(165, 46)
        Me.rbsu4.Name = "rbsu4"
        Me.rbsu4.Size = New System.Drawing.Size(103, ColFlag)
        Me.rbsu4.TabIndex = 354
        Me.rbsu4.Text = "信用卡"
        Me.rbsu4.UseVisualStyleBackColor = False
        '
        'rbsu2
        '
        Me.rbsu2.BackColor = System.Drawing.Color.Transparent
        Me.rbsu2.Location = New System.Drawing.Point(9, 47)
        Me.rbsu2.Name = "rbsu2"
        Me.rbsu2.Size = New System.Drawing.Size(134, ColFlag)
        Me.rbsu2.TabIndex = 352
        Me.rbsu2.Text = "現金付清"
        Me.rbsu2.UseVisualStyleBackColor = False
        '
        'rbsu3
        '
        Me.rbsu3.BackColor = System.Drawing.Color.Transparent
        Me.rbsu3.Location = New System.Drawing.Point(165, ColA03)
        Me.rbsu3.Name = "rbsu3"
        Me.rbsu3.Size = New System.Drawing.Size(103, ColFlag)
        Me.rbsu3.TabIndex = 353
        Me.rbsu3.Text = "儲值抵扣"
        Me.rbsu3.UseVisualStyleBackColor = False
        '
        'rbsu1
        '
        Me.rbsu1.BackColor = System.Drawing.Color.Transparent
        Me.rbsu1.Location = New System.Drawing.Point(9, 72)
        Me.rbsu1.Name = "rbsu1"
        Me.rbsu1.Size = New System.Drawing.Size(134, ColFlag)
        Me.rbsu1.TabIndex = 351
        Me.rbsu1.Text = "應收帳款"
        Me.rbsu1.UseVisualStyleBackColor = False
        '
        'PanelCA
        '
        Me.PanelCA.BackColor = System.Drawing.Color.Transparent
        Me.PanelCA.Controls.Add(Me.GroupBox2)
        Me.PanelCA.Location = New System.Drawing.Point(9, 42)
        Me.PanelCA.Name = "PanelCA"
        Me.PanelCA.Size = New System.Drawing.Size(276, 122)
        Me.PanelCA.TabIndex = 355
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.rbCash2)
        Me.GroupBox2.Controls.Add(Me.rbCash3)
        Me.GroupBox2.Controls.Add(Me.rbCash)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(273, 103)
        Me.GroupBox2.TabIndex = 354
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "收款方式"
        '
        'lKC705C
        '
        Me.lKC705C.BackColor = System.Drawing.Color.Transparent
        Me.lKC705C.LinkColor = System.Drawing.Color.Navy
        Me.lKC705C.Location = New System.Drawing.Point(8, 8)
        Me.lKC705C.Name = "lKC705C"
        Me.lKC705C.Size = New System.Drawing.Size(84, 22)
        Me.lKC705C.TabIndex = 448
        Me.lKC705C.TabStop = True
        Me.lKC705C.Text = "卡片條碼"
        Me.lKC705C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtC42
        '
        Me.txtC42.ForeColor = System.Drawing.Color.Black
        Me.txtC42.Location = New System.Drawing.Point(358, 198)
        Me.txtC42.Name = "txtC42"
        Me.txtC42.Size = New System.Drawing.Size(384, 22)
        Me.txtC42.TabIndex = 1010
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(253, 197)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(94, ItemColC17)
        Me.Label15.TabIndex = 1009
        Me.Label15.Text = "收件人email"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC68
        '
        Me.lblC68.BackColor = System.Drawing.Color.Transparent
        Me.lblC68.ForeColor = System.Drawing.Color.Black
        Me.lblC68.Location = New System.Drawing.Point(507, 170)
        Me.lblC68.Name = "lblC68"
        Me.lblC68.Size = New System.Drawing.Size(105, 22)
        Me.lblC68.TabIndex = 1005
        Me.lblC68.Text = "實際出貨日"
        Me.lblC68.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(441, 362)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, ColA03)
        Me.lblimg.TabIndex = 1003
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(ItemColunOrd, 308)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(42, ItemColDisDelID)
        Me.CheckBox2.TabIndex = 991
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2Image, Me.C01})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(-4, 483)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = ItemColC17
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(433, 77)
        Me.DataGridView2.TabIndex = 952
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G2Image"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C01.DefaultCellStyle = DataGridViewCellStyle1
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = Global.DorroVia.My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = Global.DorroVia.My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(ItemColC21, ItemColC21)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.Cquest, Me.Ccopy, Me.cmdPrn, Me.CReport, Me.cmdDeptInput, Me.cmdInput, Me.cmdHelp, Me.cmdClose, Me.cmdprocut, Me.cmdsercut, Me.cmdItem, Me.cmdPAdd})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 971
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = Global.DorroVia.My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(53, 59)
        Me.ToolStripLabel1.Text = "EZTOOL"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'cmdFirst
        '
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.Color.White
        Me.cmdFirst.Image = Global.DorroVia.My.Resources.Resources.resultset_first
        Me.cmdFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(51, 59)
        Me.cmdFirst.Text = "第一筆"
        Me.cmdFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = Global.DorroVia.My.Resources.Resources.resultset_next
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(51, 59)
        Me.cmdNext.Text = "下一筆"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdLast
        '
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.Color.White
        Me.cmdLast.Image = Global.DorroVia.My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(64, 59)
        Me.cmdLast.Text = "最後一筆"
        Me.cmdLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = Global.DorroVia.My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = Global.DorroVia.My.Resources.Resources.report_edit
        Me.cmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdEdit.Text = "編輯"
        Me.cmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Image = Global.DorroVia.My.Resources.Resources.report_go
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = Global.DorroVia.My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdUpdate.ToolTipText = "更新後訂購人會自動加入顧客資料"
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = Global.DorroVia.My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Ccopy
        '
        Me.Ccopy.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ccopy.ForeColor = System.Drawing.Color.White
        Me.Ccopy.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.Ccopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Ccopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Ccopy.Name = "Ccopy"
        Me.Ccopy.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.Ccopy.Text = "歷史"
        Me.Ccopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Ccopy.ToolTipText = "歷史代入"
        '
        'cmdPrn
        '
        Me.cmdPrn.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrn.ForeColor = System.Drawing.Color.White
        Me.cmdPrn.Image = Global.DorroVia.My.Resources.Resources.print
        Me.cmdPrn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn.Name = "cmdPrn"
        Me.cmdPrn.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdPrn.Text = "列印"
        Me.cmdPrn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrn.ToolTipText = "訂單列印"
        '
        'CReport
        '
        Me.CReport.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CReport.ForeColor = System.Drawing.Color.White
        Me.CReport.Image = Global.DorroVia.My.Resources.Resources.Documents
        Me.CReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CReport.Name = "CReport"
        Me.CReport.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.CReport.Text = "報表"
        Me.CReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CReport.ToolTipText = "訂單相關報表"
        Me.CReport.Visible = False
        '
        'cmdDeptInput
        '
        Me.cmdDeptInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDeptInput.ForeColor = System.Drawing.Color.White
        Me.cmdDeptInput.Image = Global.DorroVia.My.Resources.Resources.DataOut
        Me.cmdDeptInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDeptInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDeptInput.Name = "cmdDeptInput"
        Me.cmdDeptInput.Size = New System.Drawing.Size(64, 59)
        Me.cmdDeptInput.Text = "網購匯入"
        Me.cmdDeptInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDeptInput.ToolTipText = "將網購平台訂單資料整批匯入"
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = Global.DorroVia.My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(83, 59)
        Me.cmdInput.Text = "報價、Excel"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將訂單資料整批匯入"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = Global.DorroVia.My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdHelp.Text = "教學"
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = Global.DorroVia.My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(ItemColunOrd, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdprocut
        '
        Me.cmdprocut.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdprocut.ForeColor = System.Drawing.Color.White
        Me.cmdprocut.Image = Global.DorroVia.My.Resources.Resources._7_27
        Me.cmdprocut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdprocut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdprocut.Name = "cmdprocut"
        Me.cmdprocut.Size = New System.Drawing.Size(64, 59)
        Me.cmdprocut.Text = "商品折扣"
        Me.cmdprocut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdprocut.ToolTipText = "整批將商品設定折扣、員工價"
        '
        'cmdsercut
        '
        Me.cmdsercut.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdsercut.ForeColor = System.Drawing.Color.White
        Me.cmdsercut.Image = Global.DorroVia.My.Resources.Resources._7_27
        Me.cmdsercut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdsercut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdsercut.Name = "cmdsercut"
        Me.cmdsercut.Size = New System.Drawing.Size(64, 59)
        Me.cmdsercut.Text = "服務折扣"
        Me.cmdsercut.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdsercut.ToolTipText = "整批將服務設定折扣"
        '
        'cmdItem
        '
        Me.cmdItem.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdItem.ForeColor = System.Drawing.Color.White
        Me.cmdItem.Image = Global.DorroVia.My.Resources.Resources._7_27
        Me.cmdItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdItem.Name = "cmdItem"
        Me.cmdItem.Size = New System.Drawing.Size(64, 57)
        Me.cmdItem.Text = "配對折扣"
        Me.cmdItem.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdItem.ToolTipText = "配對折扣"
        '
        'cmdPAdd
        '
        Me.cmdPAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPAdd.ForeColor = System.Drawing.Color.White
        Me.cmdPAdd.Image = Global.DorroVia.My.Resources.Resources.Shopping_bag1
        Me.cmdPAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPAdd.Name = "cmdPAdd"
        Me.cmdPAdd.Size = New System.Drawing.Size(64, 57)
        Me.cmdPAdd.Text = "商品新增"
        Me.cmdPAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'txtPS
        '
        Me.txtPS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS.ForeColor = System.Drawing.Color.Black
        Me.txtPS.Location = New System.Drawing.Point(435, 226)
        Me.txtPS.Multiline = True
        Me.txtPS.Name = "txtPS"
        Me.txtPS.ReadOnly = True
        Me.txtPS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS.Size = New System.Drawing.Size(245, 50)
        Me.txtPS.TabIndex = 949
        '
        'TxtC24
        '
        Me.TxtC24.ForeColor = System.Drawing.Color.Black
        Me.TxtC24.Location = New System.Drawing.Point(448, 420)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(121, 22)
        Me.TxtC24.TabIndex = 969
        Me.TxtC24.TabStop = False
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC24.Visible = False
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(447, 62)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(47, 22)
        Me.TxtC02.TabIndex = 936
        Me.TxtC02.TabStop = False
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 5000
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(81, 62)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 934
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.ForeColor = System.Drawing.Color.Black
        Me.lbl_B39.Location = New System.Drawing.Point(244, 373)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, ItemColFlag)
        Me.lbl_B39.TabIndex = 974
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LabelPAYC90)
        Me.GroupBox1.Controls.Add(Me.LabC90)
        Me.GroupBox1.Controls.Add(Me.LinkLabC90)
        Me.GroupBox1.Controls.Add(Me.Label37)
        Me.GroupBox1.Controls.Add(Me.LabEditEND)
        Me.GroupBox1.Controls.Add(Me.LabelC37)
        Me.GroupBox1.Controls.Add(Me.LabelC46)
        Me.GroupBox1.Controls.Add(Me.txtC46)
        Me.GroupBox1.Controls.Add(Me.LabC37)
        Me.GroupBox1.Controls.Add(Me.txtC46P)
        Me.GroupBox1.Controls.Add(Me.Label29)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Txttax3)
        Me.GroupBox1.Controls.Add(Me.TxtC36)
        Me.GroupBox1.Controls.Add(Me.Label16)
        Me.GroupBox1.Controls.Add(Me.TxtC35)
        Me.GroupBox1.Controls.Add(Me.Txttax2)
        Me.GroupBox1.Controls.Add(Me.Txttax1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtC15)
        Me.GroupBox1.Controls.Add(Me.Labeltax1)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtC10)
        Me.GroupBox1.Controls.Add(Me.TxtC11)
        Me.GroupBox1.Controls.Add(Me.LinkTax3)
        Me.GroupBox1.Controls.Add(Me.Labeltax3)
        Me.GroupBox1.Controls.Add(Me.LinkTax2)
        Me.GroupBox1.Controls.Add(Me.Labeltax2)
        Me.GroupBox1.Controls.Add(Me.LinkLabel46)
        Me.GroupBox1.Controls.Add(Me.Label46)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(794, 353)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 375)
        Me.GroupBox1.TabIndex = 953
        Me.GroupBox1.TabStop = False
        '
        'LabelPAYC90
        '
        Me.LabelPAYC90.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAYC90.ForeColor = System.Drawing.Color.Black
        Me.LabelPAYC90.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAYC90.Location = New System.Drawing.Point(9, 189)
        Me.LabelPAYC90.Name = "LabelPAYC90"
        Me.LabelPAYC90.Size = New System.Drawing.Size(200, 21)
        Me.LabelPAYC90.TabIndex = 620
        Me.LabelPAYC90.TabStop = True
        Me.LabelPAYC90.Text = "未收款"
        Me.LabelPAYC90.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabC90
        '
        Me.LabC90.BackColor = System.Drawing.Color.Transparent
        Me.LabC90.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC90.ForeColor = System.Drawing.Color.Black
        Me.LabC90.Location = New System.Drawing.Point(0, 163)
        Me.LabC90.Name = "LabC90"
        Me.LabC90.Size = New System.Drawing.Size(110, 22)
        Me.LabC90.TabIndex = 619
        Me.LabC90.Text = "訂金收款方式"
        Me.LabC90.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabC90
        '
        Me.LinkLabC90.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC90.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabC90.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC90.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC90.Location = New System.Drawing.Point(116, 163)
        Me.LinkLabC90.Name = "LinkLabC90"
        Me.LinkLabC90.Size = New System.Drawing.Size(92, 21)
        Me.LinkLabC90.TabIndex = 618
        Me.LinkLabC90.TabStop = True
        Me.LinkLabC90.Text = "應收帳款"
        Me.LinkLabC90.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label37.ForeColor = System.Drawing.Color.Red
        Me.Label37.Location = New System.Drawing.Point(7, 262)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(68, 22)
        Me.Label37.TabIndex = 570
        Me.Label37.Text = "(含免稅品)"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Visible = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(12, 350)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(200, 22)
        Me.LabEditEND.TabIndex = 463
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC37
        '
        Me.LabelC37.BackColor = System.Drawing.Color.Transparent
        Me.LabelC37.ForeColor = System.Drawing.Color.Black
        Me.LabelC37.Location = New System.Drawing.Point(21, 319)
        Me.LabelC37.Name = "LabelC37"
        Me.LabelC37.Size = New System.Drawing.Size(90, 22)
        Me.LabelC37.TabIndex = 411
        Me.LabelC37.Text = "收款方式"
        Me.LabelC37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC46
        '
        Me.LabelC46.BackColor = System.Drawing.Color.Transparent
        Me.LabelC46.ForeColor = System.Drawing.Color.Gray
        Me.LabelC46.Location = New System.Drawing.Point(103, 375)
        Me.LabelC46.Name = "LabelC46"
        Me.LabelC46.Size = New System.Drawing.Size(99, 22)
        Me.LabelC46.TabIndex = 410
        Me.LabelC46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC46
        '
        Me.txtC46.Location = New System.Drawing.Point(113, 135)
        Me.txtC46.Name = "txtC46"
        Me.txtC46.Size = New System.Drawing.Size(95, 22)
        Me.txtC46.TabIndex = 100
        Me.txtC46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC37
        '
        Me.LabC37.BackColor = System.Drawing.Color.Transparent
        Me.LabC37.ForeColor = System.Drawing.Color.Black
        Me.LabC37.LinkColor = System.Drawing.Color.Navy
        Me.LabC37.Location = New System.Drawing.Point(111, 322)
        Me.LabC37.Name = "LabC37"
        Me.LabC37.Size = New System.Drawing.Size(101, 21)
        Me.LabC37.TabIndex = 409
        Me.LabC37.TabStop = True
        Me.LabC37.Text = "應收帳款"
        Me.LabC37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC46P
        '
        Me.txtC46P.Location = New System.Drawing.Point(113, 217)
        Me.txtC46P.Name = "txtC46P"
        Me.txtC46P.Size = New System.Drawing.Size(95, 22)
        Me.txtC46P.TabIndex = 213
        Me.txtC46P.TabStop = False
        Me.txtC46P.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(21, 217)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(90, 22)
        Me.Label29.TabIndex = 212
        Me.Label29.Text = "尚需支付"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(21, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(90, 22)
        Me.Label19.TabIndex = 208
        Me.Label19.Text = "收取運費"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txttax3
        '
        Me.Txttax3.Location = New System.Drawing.Point(113, 291)
        Me.Txttax3.Name = "Txttax3"
        Me.Txttax3.Size = New System.Drawing.Size(95, 22)
        Me.Txttax3.TabIndex = 205
        Me.Txttax3.TabStop = False
        Me.Txttax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC36
        '
        Me.TxtC36.Location = New System.Drawing.Point(113, 12)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(95, 22)
        Me.TxtC36.TabIndex = 90
        Me.TxtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(21, 87)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(90, 22)
        Me.Label16.TabIndex = 206
        Me.Label16.Text = "- 總額折扣"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC35
        '
        Me.TxtC35.Location = New System.Drawing.Point(113, 86)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(95, 22)
        Me.TxtC35.TabIndex = 95
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax2
        '
        Me.Txttax2.Location = New System.Drawing.Point(113, 267)
        Me.Txttax2.Name = "Txttax2"
        Me.Txttax2.Size = New System.Drawing.Size(95, 22)
        Me.Txttax2.TabIndex = 203
        Me.Txttax2.TabStop = False
        Me.Txttax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax1
        '
        Me.Txttax1.Location = New System.Drawing.Point(113, 243)
        Me.Txttax1.Name = "Txttax1"
        Me.Txttax1.Size = New System.Drawing.Size(95, 22)
        Me.Txttax1.TabIndex = 202
        Me.Txttax1.TabStop = False
        Me.Txttax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(21, 111)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 22)
        Me.Label10.TabIndex = 192
        Me.Label10.Text = "=總計"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC15
        '
        Me.TxtC15.Location = New System.Drawing.Point(113, 111)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(95, 22)
        Me.TxtC15.TabIndex = 193
        Me.TxtC15.TabStop = False
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labeltax1
        '
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.ForeColor = System.Drawing.Color.Black
        Me.Labeltax1.Location = New System.Drawing.Point(21, 243)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(90, 22)
        Me.Labeltax1.TabIndex = 200
        Me.Labeltax1.Text = "未稅額"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(21, ItemColC25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 22)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "+服務小計"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(21, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 22)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "+商品小計"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.Location = New System.Drawing.Point(113, 61)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(95, 22)
        Me.TxtC10.TabIndex = 189
        Me.TxtC10.TabStop = False
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC11
        '
        Me.TxtC11.Location = New System.Drawing.Point(113, ItemColC25)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(95, 22)
        Me.TxtC11.TabIndex = 191
        Me.TxtC11.TabStop = False
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LinkTax3
        '
        Me.LinkTax3.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax3.ForeColor = System.Drawing.Color.Black
        Me.LinkTax3.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax3.Location = New System.Drawing.Point(1, 291)
        Me.LinkTax3.Name = "LinkTax3"
        Me.LinkTax3.Size = New System.Drawing.Size(111, 22)
        Me.LinkTax3.TabIndex = 571
        Me.LinkTax3.TabStop = True
        Me.LinkTax3.Text = "含稅總計"
        Me.LinkTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax3
        '
        Me.Labeltax3.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax3.ForeColor = System.Drawing.Color.Black
        Me.Labeltax3.Location = New System.Drawing.Point(22, 291)
        Me.Labeltax3.Name = "Labeltax3"
        Me.Labeltax3.Size = New System.Drawing.Size(90, 22)
        Me.Labeltax3.TabIndex = 204
        Me.Labeltax3.Text = "含稅總計"
        Me.Labeltax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkTax2
        '
        Me.LinkTax2.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax2.ForeColor = System.Drawing.Color.Black
        Me.LinkTax2.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax2.Location = New System.Drawing.Point(ItemColFlag, 266)
        Me.LinkTax2.Name = "LinkTax2"
        Me.LinkTax2.Size = New System.Drawing.Size(89, 22)
        Me.LinkTax2.TabIndex = 415
        Me.LinkTax2.TabStop = True
        Me.LinkTax2.Text = "稅額"
        Me.LinkTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax2
        '
        Me.Labeltax2.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax2.ForeColor = System.Drawing.Color.Black
        Me.Labeltax2.Location = New System.Drawing.Point(22, 266)
        Me.Labeltax2.Name = "Labeltax2"
        Me.Labeltax2.Size = New System.Drawing.Size(90, 22)
        Me.Labeltax2.TabIndex = 201
        Me.Labeltax2.Text = "稅額"
        Me.Labeltax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel46
        '
        Me.LinkLabel46.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel46.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel46.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel46.Location = New System.Drawing.Point(62, 137)
        Me.LinkLabel46.Name = "LinkLabel46"
        Me.LinkLabel46.Size = New System.Drawing.Size(47, 22)
        Me.LinkLabel46.TabIndex = 462
        Me.LinkLabel46.TabStop = True
        Me.LinkLabel46.Text = "訂金"
        Me.LinkLabel46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.Transparent
        Me.Label46.ForeColor = System.Drawing.Color.Black
        Me.Label46.Location = New System.Drawing.Point(59, 136)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(50, 22)
        Me.Label46.TabIndex = 210
        Me.Label46.Text = "訂金"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(82, 200)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(121, 22)
        Me.TxtC05.TabIndex = 946
        Me.TxtC05.TabStop = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(-2, 230)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 22)
        Me.Label6.TabIndex = 970
        Me.Label6.Text = "訂單備註"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(-3, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 22)
        Me.Label4.TabIndex = 968
        Me.Label4.Text = "訂單單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(304, 62)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(ItemColDisDelID, 22)
        Me.Label3.TabIndex = 967
        Me.Label3.Text = "日期"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'PrintDocument3
        '
        Me.PrintDocument3.DocumentName = "列印帳單"
        '
        'PrintDocument2
        '
        Me.PrintDocument2.DocumentName = "列印帳單"
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(-2, 202)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(80, 22)
        Me.LabelC05.TabIndex = 1012
        Me.LabelC05.Text = "打單人員"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(-8, 306)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(ItemColDedPoint, ItemColDedPoint)
        Me.LinkLabel3.TabIndex = 1019
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "常用商品"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(208, 92)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(105, 16)
        Me.TxtC04L.TabIndex = 997
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "儲值：1234567"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblC33
        '
        Me.lblC33.AutoSize = True
        Me.lblC33.BackColor = System.Drawing.Color.Transparent
        Me.lblC33.ForeColor = System.Drawing.Color.Black
        Me.lblC33.Location = New System.Drawing.Point(944, 175)
        Me.lblC33.Name = "lblC33"
        Me.lblC33.Size = New System.Drawing.Size(72, 16)
        Me.lblC33.TabIndex = 999
        Me.lblC33.Text = "銷售單號"
        Me.lblC33.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'linkP
        '
        Me.linkP.BackColor = System.Drawing.Color.Transparent
        Me.linkP.ForeColor = System.Drawing.Color.Black
        Me.linkP.LinkColor = System.Drawing.Color.Navy
        Me.linkP.Location = New System.Drawing.Point(-2, 202)
        Me.linkP.Name = "linkP"
        Me.linkP.Size = New System.Drawing.Size(80, 22)
        Me.linkP.TabIndex = 995
        Me.linkP.TabStop = True
        Me.linkP.Text = "打單人員"
        Me.linkP.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC04Card
        '
        Me.TxtC04Card.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04Card.Location = New System.Drawing.Point(93, 2)
        Me.TxtC04Card.Name = "TxtC04Card"
        Me.TxtC04Card.Size = New System.Drawing.Size(204, ItemColC19)
        Me.TxtC04Card.TabIndex = ColFlag
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(214, 143)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(134, ItemColC17)
        Me.Label22.TabIndex = 978
        Me.Label22.Text = "收件人行動電話"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(508, 143)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(104, ItemColC17)
        Me.Label21.TabIndex = 977
        Me.Label21.Text = "收件人電話"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(-3, 143)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, ItemColC17)
        Me.Label17.TabIndex = 976
        Me.Label17.Text = "收件人"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(356, 227)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(77, 22)
        Me.Label18.TabIndex = 975
        Me.Label18.Text = "顧客備註"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(-3, 89)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 22)
        Me.Label9.TabIndex = 965
        Me.Label9.Text = "顧客"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panC705
        '
        Me.panC705.BackColor = System.Drawing.Color.Transparent
        Me.panC705.Controls.Add(Me.LabelMSG)
        Me.panC705.Controls.Add(Me.lKC705C)
        Me.panC705.Controls.Add(Me.TxtC04Card)
        Me.panC705.ForeColor = System.Drawing.Color.Black
        Me.panC705.Location = New System.Drawing.Point(676, 58)
        Me.panC705.Name = "panC705"
        Me.panC705.Size = New System.Drawing.Size(307, 50)
        Me.panC705.TabIndex = 1000
        '
        'txtC68
        '
        Me.txtC68.ForeColor = System.Drawing.Color.Black
        Me.txtC68.Location = New System.Drawing.Point(621, 170)
        Me.txtC68.Name = "txtC68"
        Me.txtC68.Size = New System.Drawing.Size(121, 22)
        Me.txtC68.TabIndex = 1004
        '
        'linkC45
        '
        Me.linkC45.BackColor = System.Drawing.Color.Transparent
        Me.linkC45.ForeColor = System.Drawing.Color.Black
        Me.linkC45.LinkColor = System.Drawing.Color.Navy
        Me.linkC45.Location = New System.Drawing.Point(843, 198)
        Me.linkC45.Name = "linkC45"
        Me.linkC45.Size = New System.Drawing.Size(82, 22)
        Me.linkC45.TabIndex = 1007
        Me.linkC45.TabStop = True
        Me.linkC45.Text = "直接出貨"
        Me.linkC45.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.linkC45.Visible = False
        '
        'txtC69
        '
        Me.txtC69.ForeColor = System.Drawing.Color.Black
        Me.txtC69.Location = New System.Drawing.Point(846, 198)
        Me.txtC69.Name = "txtC69"
        Me.txtC69.Size = New System.Drawing.Size(138, 22)
        Me.txtC69.TabIndex = 1006
        '
        'frmCustOrderDelete
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.Link_零用金)
        Me.Controls.Add(Me.Linksummons)
        Me.Controls.Add(Me.TxtC77)
        Me.Controls.Add(Me.LabC77)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.linkC33)
        Me.Controls.Add(Me.LabC63)
        Me.Controls.Add(Me.ComboC63)
        Me.Controls.Add(Me.LinkLabelBP)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.lblLate)
        Me.Controls.Add(Me.txtPS1)
        Me.Controls.Add(Me.ComboC45)
        Me.Controls.Add(Me.ComboC52)
        Me.Controls.Add(Me.TxtC50)
        Me.Controls.Add(Me.TxtC51)
        Me.Controls.Add(Me.TxtC49)
        Me.Controls.Add(Me.TxtC39)
        Me.Controls.Add(Me.TxtC38)
        Me.Controls.Add(Me.TxtC40)
        Me.Controls.Add(Me.TxtC41)
        Me.Controls.Add(Me.TxtC37)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC13)
        Me.Controls.Add(Me.TxtC04L1)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label20X)
        Me.Controls.Add(Me.Link_請款單)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.TxtC90)
        Me.Controls.Add(Me.LKC70)
        Me.Controls.Add(Me.LKC03)
        Me.Controls.Add(Me.LinkOterPay)
        Me.Controls.Add(Me.txtC70)
        Me.Controls.Add(Me.lblC70)
        Me.Controls.Add(Me.lblC69)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.txtC42)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.lblC68)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtPS)
        Me.Controls.Add(Me.TxtC24)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.lblC33)
        Me.Controls.Add(Me.linkP)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.panC705)
        Me.Controls.Add(Me.txtC68)
        Me.Controls.Add(Me.linkC45)
        Me.Controls.Add(Me.txtC69)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtC25)
        Me.Controls.Add(Me.PanelC108)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtC26)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCustOrderDelete"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "訂單刪除紀錄"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelC108.ResumeLayout(False)
        Me.PanelC108.PerformLayout()
        Me.panOut1.ResumeLayout(False)
        Me.panOut1.PerformLayout()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.PanelCA2.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.PanelCA.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panC705.ResumeLayout(False)
        Me.panC705.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
