Partial Class frmDailySale
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle69 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle70 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDailySale))
        Me.lblC26 = New System.Windows.Forms.Label()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.LabC36_1 = New System.Windows.Forms.LinkLabel()
        Me.LabC36 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.LabC37 = New System.Windows.Forms.LinkLabel()
        Me.Txttax3 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.Txttax2 = New System.Windows.Forms.TextBox()
        Me.Txttax1 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.LabC25 = New System.Windows.Forms.Label()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.LinkC26 = New System.Windows.Forms.LinkLabel()
        Me.LabelC46 = New System.Windows.Forms.Label()
        Me.LabC13_00000 = New System.Windows.Forms.LinkLabel()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.LabelPAY1 = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxPAY1 = New System.Windows.Forms.CheckBox()
        Me.LinkTax2 = New System.Windows.Forms.LinkLabel()
        Me.Labeltax2 = New System.Windows.Forms.Label()
        Me.LinkTax3 = New System.Windows.Forms.LinkLabel()
        Me.Labeltax3 = New System.Windows.Forms.Label()
        Me.LinkLabC35 = New System.Windows.Forms.LinkLabel()
        Me.LabC35 = New System.Windows.Forms.Label()
        Me.LabC12 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC47 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.TxtC04L2 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.MaskedTextBox()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.Ccopy = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton()
        Me.cmdInvoice = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.cmdprocut = New System.Windows.Forms.ToolStripButton()
        Me.cmdsercut = New System.Windows.Forms.ToolStripButton()
        Me.cmdItem = New System.Windows.Forms.ToolStripButton()
        Me.cmdPAdd = New System.Windows.Forms.ToolStripButton()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.TL = New System.Windows.Forms.LinkLabel()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.TxtIn = New System.Windows.Forms.TextBox()
        Me.PrintDocument2 = New System.Drawing.Printing.PrintDocument()
        Me.PrintDocument3 = New System.Drawing.Printing.PrintDocument()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtPS = New System.Windows.Forms.TextBox()
        Me.lblLate = New System.Windows.Forms.Label()
        Me.ToolTip2 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtC33 = New System.Windows.Forms.TextBox()
        Me.txtPS1 = New System.Windows.Forms.TextBox()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC39 = New System.Windows.Forms.TextBox()
        Me.TxtC40 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC42 = New System.Windows.Forms.TextBox()
        Me.LabC39 = New System.Windows.Forms.Label()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.panC705 = New System.Windows.Forms.Panel()
        Me.lKC705C = New System.Windows.Forms.LinkLabel()
        Me.TxtC04Card = New System.Windows.Forms.TextBox()
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.lblC47 = New System.Windows.Forms.Label()
        Me.lblC48 = New System.Windows.Forms.Label()
        Me.txtC48 = New System.Windows.Forms.TextBox()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.lblC49 = New System.Windows.Forms.Label()
        Me.txtC49 = New System.Windows.Forms.TextBox()
        Me.Label_sale_add = New System.Windows.Forms.Label()
        Me.TimerMSG2 = New System.Windows.Forms.Timer(Me.components)
        Me.Labelmsg3 = New System.Windows.Forms.Label()
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMSG4 = New System.Windows.Forms.Label()
        Me.TimerMSG4 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtC51 = New System.Windows.Forms.TextBox()
        Me.LabC51 = New System.Windows.Forms.Label()
        Me.LabelC05 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabC53 = New System.Windows.Forms.Label()
        Me.TxtC53 = New System.Windows.Forms.TextBox()
        Me.LinkLabC53 = New System.Windows.Forms.LinkLabel()
        Me.lblinput = New System.Windows.Forms.Label()
        Me.Timerlcd = New System.Windows.Forms.Timer(Me.components)
        Me.TimerTICK = New System.Windows.Forms.Timer(Me.components)
        Me.LabelTICK = New System.Windows.Forms.Label()
        Me.LabEditEND = New System.Windows.Forms.Label()
        Me.LinkOterPay = New System.Windows.Forms.LinkLabel()
        Me.LKS = New System.Windows.Forms.LinkLabel()
        Me.TimerFIX = New System.Windows.Forms.Timer(Me.components)
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Comboc54 = New System.Windows.Forms.ComboBox()
        Me.LabC54 = New System.Windows.Forms.Label()
        Me.LabC62 = New System.Windows.Forms.Label()
        Me.TxtC62 = New System.Windows.Forms.TextBox()
        Me.LKC03 = New System.Windows.Forms.LinkLabel()
        Me.txtC55 = New System.Windows.Forms.TextBox()
        Me.LabC55 = New System.Windows.Forms.Label()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.txtC63 = New System.Windows.Forms.TextBox()
        Me.LinkLabTpoint = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.GroupBoxT = New System.Windows.Forms.GroupBox()
        Me.TxtC44 = New System.Windows.Forms.TextBox()
        Me.LabelCCmsg = New System.Windows.Forms.Label()
        Me.panKey = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.btnClosePan = New System.Windows.Forms.Button()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabeldoor = New System.Windows.Forms.LinkLabel()
        Me.TimerCCARD = New System.Windows.Forms.Timer(Me.components)
        Me.Linksummons = New System.Windows.Forms.LinkLabel()
        Me.Link_零用金 = New System.Windows.Forms.LinkLabel()
        Me.Link_請款單 = New System.Windows.Forms.LinkLabel()
        Me.Paneldoor = New System.Windows.Forms.Panel()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.btnCloseLN = New System.Windows.Forms.Button()
        Me.LinkLabC70 = New System.Windows.Forms.LinkLabel()
        Me.txtC70 = New System.Windows.Forms.TextBox()
        Me.Link_Activity = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.panC705.SuspendLayout()
        Me.GroupBoxT.SuspendLayout()
        Me.panKey.SuspendLayout()
        Me.Paneldoor.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblC26
        '
        Me.lblC26.BackColor = System.Drawing.Color.Transparent
        Me.lblC26.ForeColor = System.Drawing.Color.Black
        Me.lblC26.Location = New System.Drawing.Point(6, 20)
        Me.lblC26.Name = "lblC26"
        Me.lblC26.Size = New System.Drawing.Size(99, 22)
        Me.lblC26.TabIndex = 186
        Me.lblC26.Text = "儲值存入"
        Me.lblC26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC05
        '
        Me.TxtC05.Location = New System.Drawing.Point(90, 116)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(121, 22)
        Me.TxtC05.TabIndex = ItemColOrd
        Me.TxtC05.TabStop = False
        '
        'TxtC26
        '
        Me.TxtC26.ForeColor = System.Drawing.Color.Black
        Me.TxtC26.Location = New System.Drawing.Point(113, 19)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(95, 22)
        Me.TxtC26.TabIndex = 75
        Me.TxtC26.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.LabC36_1)
        Me.GroupBox1.Controls.Add(Me.LabC36)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.Controls.Add(Me.LabC37)
        Me.GroupBox1.Controls.Add(Me.Txttax3)
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.TxtC36)
        Me.GroupBox1.Controls.Add(Me.TxtC14)
        Me.GroupBox1.Controls.Add(Me.TxtC35)
        Me.GroupBox1.Controls.Add(Me.Txttax2)
        Me.GroupBox1.Controls.Add(Me.Txttax1)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.TxtC15)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.TxtC11)
        Me.GroupBox1.Controls.Add(Me.Labeltax1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtC10)
        Me.GroupBox1.Controls.Add(Me.TxtC26)
        Me.GroupBox1.Controls.Add(Me.LabC25)
        Me.GroupBox1.Controls.Add(Me.TxtC25)
        Me.GroupBox1.Controls.Add(Me.LabC13)
        Me.GroupBox1.Controls.Add(Me.LinkC26)
        Me.GroupBox1.Controls.Add(Me.lblC26)
        Me.GroupBox1.Controls.Add(Me.LabelC46)
        Me.GroupBox1.Controls.Add(Me.LabC13_00000)
        Me.GroupBox1.Controls.Add(Me.TxtC37)
        Me.GroupBox1.Controls.Add(Me.TxtC13)
        Me.GroupBox1.Controls.Add(Me.LabelPAY1)
        Me.GroupBox1.Controls.Add(Me.CheckBoxPAY1)
        Me.GroupBox1.Controls.Add(Me.LinkTax2)
        Me.GroupBox1.Controls.Add(Me.Labeltax2)
        Me.GroupBox1.Controls.Add(Me.LinkTax3)
        Me.GroupBox1.Controls.Add(Me.Labeltax3)
        Me.GroupBox1.Controls.Add(Me.LinkLabC35)
        Me.GroupBox1.Controls.Add(Me.LabC35)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(794, 284)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 432)
        Me.GroupBox1.TabIndex = 70
        Me.GroupBox1.TabStop = False
        '
        'LabC36_1
        '
        Me.LabC36_1.BackColor = System.Drawing.Color.Transparent
        Me.LabC36_1.ForeColor = System.Drawing.Color.Black
        Me.LabC36_1.LinkColor = System.Drawing.Color.Navy
        Me.LabC36_1.Location = New System.Drawing.Point(-7, 409)
        Me.LabC36_1.Name = "LabC36_1"
        Me.LabC36_1.Size = New System.Drawing.Size(112, 22)
        Me.LabC36_1.TabIndex = 569
        Me.LabC36_1.TabStop = True
        Me.LabC36_1.Text = "運費扣稅"
        Me.LabC36_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC36
        '
        Me.LabC36.BackColor = System.Drawing.Color.Transparent
        Me.LabC36.ForeColor = System.Drawing.Color.Black
        Me.LabC36.Location = New System.Drawing.Point(ItemColINV, ItemColDisCode)
        Me.LabC36.Name = "LabC36"
        Me.LabC36.Size = New System.Drawing.Size(77, 22)
        Me.LabC36.TabIndex = 208
        Me.LabC36.Text = "收取運費"
        Me.LabC36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Red
        Me.Label14.Location = New System.Drawing.Point(-14, 357)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 22)
        Me.Label14.TabIndex = 568
        Me.Label14.Text = "(含免稅品)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label14.Visible = False
        '
        'LabC37
        '
        Me.LabC37.BackColor = System.Drawing.Color.Transparent
        Me.LabC37.ForeColor = System.Drawing.Color.Black
        Me.LabC37.LinkColor = System.Drawing.Color.Navy
        Me.LabC37.Location = New System.Drawing.Point(6, 280)
        Me.LabC37.Name = "LabC37"
        Me.LabC37.Size = New System.Drawing.Size(100, 21)
        Me.LabC37.TabIndex = 407
        Me.LabC37.TabStop = True
        Me.LabC37.Text = "應收帳款"
        Me.LabC37.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Txttax3
        '
        Me.Txttax3.ForeColor = System.Drawing.Color.Black
        Me.Txttax3.Location = New System.Drawing.Point(113, 386)
        Me.Txttax3.Name = "Txttax3"
        Me.Txttax3.Size = New System.Drawing.Size(95, 22)
        Me.Txttax3.TabIndex = 205
        Me.Txttax3.TabStop = False
        Me.Txttax3.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 199)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(99, 22)
        Me.Label13.TabIndex = 198
        Me.Label13.Text = "回數券抵扣"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC36
        '
        Me.TxtC36.ForeColor = System.Drawing.Color.Black
        Me.TxtC36.Location = New System.Drawing.Point(113, ItemColDisCode)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(95, 22)
        Me.TxtC36.TabIndex = 80
        Me.TxtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(113, 199)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(95, 22)
        Me.TxtC14.TabIndex = 90
        Me.TxtC14.TabStop = False
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC35
        '
        Me.TxtC35.ForeColor = System.Drawing.Color.Black
        Me.TxtC35.Location = New System.Drawing.Point(113, 125)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(95, 22)
        Me.TxtC35.TabIndex = 85
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax2
        '
        Me.Txttax2.ForeColor = System.Drawing.Color.Black
        Me.Txttax2.Location = New System.Drawing.Point(113, 357)
        Me.Txttax2.Name = "Txttax2"
        Me.Txttax2.Size = New System.Drawing.Size(95, 22)
        Me.Txttax2.TabIndex = 203
        Me.Txttax2.TabStop = False
        Me.Txttax2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Txttax1
        '
        Me.Txttax1.ForeColor = System.Drawing.Color.Black
        Me.Txttax1.Location = New System.Drawing.Point(113, 328)
        Me.Txttax1.Name = "Txttax1"
        Me.Txttax1.Size = New System.Drawing.Size(95, 22)
        Me.Txttax1.TabIndex = 202
        Me.Txttax1.TabStop = False
        Me.Txttax1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(6, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(99, 22)
        Me.Label10.TabIndex = 192
        Me.Label10.Text = "=總計"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC15
        '
        Me.TxtC15.ForeColor = System.Drawing.Color.Black
        Me.TxtC15.Location = New System.Drawing.Point(113, 151)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(95, 22)
        Me.TxtC15.TabIndex = 193
        Me.TxtC15.TabStop = False
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 22)
        Me.Label5.TabIndex = 190
        Me.Label5.Text = "+服務小計"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC11
        '
        Me.TxtC11.ForeColor = System.Drawing.Color.Black
        Me.TxtC11.Location = New System.Drawing.Point(113, 71)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(95, 22)
        Me.TxtC11.TabIndex = 191
        Me.TxtC11.TabStop = False
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Labeltax1
        '
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.ForeColor = System.Drawing.Color.Black
        Me.Labeltax1.Location = New System.Drawing.Point(ItemColunINV, 328)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(65, 22)
        Me.Labeltax1.TabIndex = 200
        Me.Labeltax1.Text = "未稅額"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 98)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(99, 22)
        Me.Label7.TabIndex = 188
        Me.Label7.Text = "+商品小計"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.ForeColor = System.Drawing.Color.Black
        Me.TxtC10.Location = New System.Drawing.Point(113, 98)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(95, 22)
        Me.TxtC10.TabIndex = 189
        Me.TxtC10.TabStop = False
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC25
        '
        Me.LabC25.BackColor = System.Drawing.Color.Transparent
        Me.LabC25.ForeColor = System.Drawing.Color.Black
        Me.LabC25.Location = New System.Drawing.Point(6, 223)
        Me.LabC25.Name = "LabC25"
        Me.LabC25.Size = New System.Drawing.Size(99, 22)
        Me.LabC25.TabIndex = 176
        Me.LabC25.Text = "儲值抵扣"
        Me.LabC25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(113, 223)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(95, 22)
        Me.TxtC25.TabIndex = 95
        Me.TxtC25.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(25, 278)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(80, 22)
        Me.LabC13.TabIndex = 194
        Me.LabC13.Text = "支付現金"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkC26
        '
        Me.LinkC26.BackColor = System.Drawing.Color.Transparent
        Me.LinkC26.ForeColor = System.Drawing.Color.Black
        Me.LinkC26.LinkColor = System.Drawing.Color.Navy
        Me.LinkC26.Location = New System.Drawing.Point(6, 20)
        Me.LinkC26.Name = "LinkC26"
        Me.LinkC26.Size = New System.Drawing.Size(99, 22)
        Me.LinkC26.TabIndex = 418
        Me.LinkC26.TabStop = True
        Me.LinkC26.Text = "儲值存入"
        Me.LinkC26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC46
        '
        Me.LabelC46.BackColor = System.Drawing.Color.Transparent
        Me.LabelC46.ForeColor = System.Drawing.Color.Gray
        Me.LabelC46.Location = New System.Drawing.Point(109, 412)
        Me.LabelC46.Name = "LabelC46"
        Me.LabelC46.Size = New System.Drawing.Size(99, 22)
        Me.LabelC46.TabIndex = 408
        Me.LabelC46.Text = "LabelC46"
        Me.LabelC46.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC13_00000
        '
        Me.LabC13_00000.BackColor = System.Drawing.Color.Transparent
        Me.LabC13_00000.ForeColor = System.Drawing.Color.Black
        Me.LabC13_00000.LinkColor = System.Drawing.Color.Navy
        Me.LabC13_00000.Location = New System.Drawing.Point(6, 305)
        Me.LabC13_00000.Name = "LabC13_00000"
        Me.LabC13_00000.Size = New System.Drawing.Size(206, 21)
        Me.LabC13_00000.TabIndex = 419
        Me.LabC13_00000.TabStop = True
        Me.LabC13_00000.Text = "多種支付各款項"
        Me.LabC13_00000.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC37
        '
        Me.TxtC37.ForeColor = System.Drawing.Color.Black
        Me.TxtC37.Location = New System.Drawing.Point(113, 278)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(95, 22)
        Me.TxtC37.TabIndex = 387
        Me.TxtC37.TabStop = False
        Me.TxtC37.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC13
        '
        Me.TxtC13.ForeColor = System.Drawing.Color.Black
        Me.TxtC13.Location = New System.Drawing.Point(113, 278)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(95, 22)
        Me.TxtC13.TabIndex = 105
        Me.TxtC13.TabStop = False
        Me.TxtC13.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabelPAY1
        '
        Me.LabelPAY1.BackColor = System.Drawing.Color.Transparent
        Me.LabelPAY1.ForeColor = System.Drawing.Color.Black
        Me.LabelPAY1.LinkColor = System.Drawing.Color.Navy
        Me.LabelPAY1.Location = New System.Drawing.Point(8, 253)
        Me.LabelPAY1.Name = "LabelPAY1"
        Me.LabelPAY1.Size = New System.Drawing.Size(200, 21)
        Me.LabelPAY1.TabIndex = 406
        Me.LabelPAY1.TabStop = True
        Me.LabelPAY1.Text = "未收款"
        Me.LabelPAY1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CheckBoxPAY1
        '
        Me.CheckBoxPAY1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPAY1.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPAY1.Location = New System.Drawing.Point(101, 252)
        Me.CheckBoxPAY1.Name = "CheckBoxPAY1"
        Me.CheckBoxPAY1.Size = New System.Drawing.Size(114, 20)
        Me.CheckBoxPAY1.TabIndex = 389
        Me.CheckBoxPAY1.Text = "已收到款項"
        Me.CheckBoxPAY1.UseVisualStyleBackColor = False
        '
        'LinkTax2
        '
        Me.LinkTax2.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax2.ForeColor = System.Drawing.Color.Black
        Me.LinkTax2.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax2.Location = New System.Drawing.Point(6, 356)
        Me.LinkTax2.Name = "LinkTax2"
        Me.LinkTax2.Size = New System.Drawing.Size(99, 22)
        Me.LinkTax2.TabIndex = 415
        Me.LinkTax2.TabStop = True
        Me.LinkTax2.Text = "稅額"
        Me.LinkTax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax2
        '
        Me.Labeltax2.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax2.ForeColor = System.Drawing.Color.Black
        Me.Labeltax2.Location = New System.Drawing.Point(6, 356)
        Me.Labeltax2.Name = "Labeltax2"
        Me.Labeltax2.Size = New System.Drawing.Size(99, 22)
        Me.Labeltax2.TabIndex = 201
        Me.Labeltax2.Text = "稅額"
        Me.Labeltax2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkTax3
        '
        Me.LinkTax3.BackColor = System.Drawing.Color.Transparent
        Me.LinkTax3.ForeColor = System.Drawing.Color.Black
        Me.LinkTax3.LinkColor = System.Drawing.Color.Navy
        Me.LinkTax3.Location = New System.Drawing.Point(-6, 384)
        Me.LinkTax3.Name = "LinkTax3"
        Me.LinkTax3.Size = New System.Drawing.Size(112, 22)
        Me.LinkTax3.TabIndex = 570
        Me.LinkTax3.TabStop = True
        Me.LinkTax3.Text = "合稅總計"
        Me.LinkTax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labeltax3
        '
        Me.Labeltax3.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax3.ForeColor = System.Drawing.Color.Black
        Me.Labeltax3.Location = New System.Drawing.Point(7, 384)
        Me.Labeltax3.Name = "Labeltax3"
        Me.Labeltax3.Size = New System.Drawing.Size(99, 22)
        Me.Labeltax3.TabIndex = 204
        Me.Labeltax3.Text = "含稅總計"
        Me.Labeltax3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabC35
        '
        Me.LinkLabC35.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC35.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC35.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC35.Location = New System.Drawing.Point(17, 128)
        Me.LinkLabC35.Name = "LinkLabC35"
        Me.LinkLabC35.Size = New System.Drawing.Size(91, 21)
        Me.LinkLabC35.TabIndex = 571
        Me.LinkLabC35.TabStop = True
        Me.LinkLabC35.Text = "- 總額折扣"
        Me.LinkLabC35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabC35
        '
        Me.LabC35.BackColor = System.Drawing.Color.Transparent
        Me.LabC35.ForeColor = System.Drawing.Color.Black
        Me.LabC35.Location = New System.Drawing.Point(6, 125)
        Me.LabC35.Name = "LabC35"
        Me.LabC35.Size = New System.Drawing.Size(99, 22)
        Me.LabC35.TabIndex = 206
        Me.LabC35.Text = "- 總額折扣"
        Me.LabC35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC12
        '
        Me.LabC12.BackColor = System.Drawing.Color.Transparent
        Me.LabC12.ForeColor = System.Drawing.Color.Black
        Me.LabC12.Location = New System.Drawing.Point(412, 558)
        Me.LabC12.Name = "LabC12"
        Me.LabC12.Size = New System.Drawing.Size(99, 22)
        Me.LabC12.TabIndex = 196
        Me.LabC12.Text = "信用卡結帳"
        Me.LabC12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC12.Visible = False
        '
        'TxtC12
        '
        Me.TxtC12.ForeColor = System.Drawing.Color.Black
        Me.TxtC12.Location = New System.Drawing.Point(517, 558)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(99, 22)
        Me.TxtC12.TabIndex = 100
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC12.Visible = False
        '
        'TxtC47
        '
        Me.TxtC47.Location = New System.Drawing.Point(916, 260)
        Me.TxtC47.Name = "TxtC47"
        Me.TxtC47.Size = New System.Drawing.Size(94, 22)
        Me.TxtC47.TabIndex = 416
        Me.TxtC47.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(877, 129)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(109, 93)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 200
        Me.PictureBox1.TabStop = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D, Me.G2Image, Me.C01})
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle68.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle68.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle68.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle68.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle68.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle68.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle68
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(0, 469)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 77)
        Me.DataGridView2.TabIndex = 60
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
        DataGridViewCellStyle69.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.C01.DefaultCellStyle = DataGridViewCellStyle69
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 140)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 22)
        Me.Label6.TabIndex = 216
        Me.Label6.Text = "交易備註"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 22)
        Me.Label4.TabIndex = 213
        Me.Label4.Text = "銷售單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(465, 67)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(ItemColLoca, 22)
        Me.TxtC02.TabIndex = 15
        Me.TxtC02.TabStop = False
        '
        'TxtC04L2
        '
        Me.TxtC04L2.AutoSize = True
        Me.TxtC04L2.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04L2.ForeColor = System.Drawing.Color.Navy
        Me.TxtC04L2.Location = New System.Drawing.Point(218, 119)
        Me.TxtC04L2.Name = "TxtC04L2"
        Me.TxtC04L2.Size = New System.Drawing.Size(310, 16)
        Me.TxtC04L2.TabIndex = 236
        Me.TxtC04L2.Text = "會員 RG0001 2011/12/01 貴賓 TG0001 2011/12/02"
        Me.TxtC04L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button4
        '
        Me.Button4.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(7, 20)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(58, ItemColC19)
        Me.Button4.TabIndex = 235
        Me.Button4.Text = "販售"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(71, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(58, ItemColC19)
        Me.Button3.TabIndex = 234
        Me.Button3.Text = "抵扣"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TxtC24
        '
        Me.TxtC24.ForeColor = System.Drawing.Color.Black
        Me.TxtC24.Location = New System.Drawing.Point(517, 587)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(121, 22)
        Me.TxtC24.TabIndex = 215
        Me.TxtC24.TabStop = False
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC24.Visible = False
        '
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(90, 67)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(320, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(ItemColDisCode, 22)
        Me.Label3.TabIndex = 211
        Me.Label3.Text = "日期"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01
        '
        Me.TxtC01.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC01.Location = New System.Drawing.Point(375, 67)
        Me.TxtC01.Mask = "0000/00/00"
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(88, 22)
        Me.TxtC01.TabIndex = 10
        Me.TxtC01.ValidatingType = GetType(Date)
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(90, 115)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(121, 24)
        Me.ComboC05.TabIndex = ItemColPur
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(475, 416)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 206
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 91)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 22)
        Me.Label9.TabIndex = 204
        Me.Label9.Text = "顧客"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(391, 416)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 24)
        Me.Label1.TabIndex = 203
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(90, 91)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(121, 22)
        Me.TxtC04.TabIndex = 25
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D})
        DataGridViewCellStyle70.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle70.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle70.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle70.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle70.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle70.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle70.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle70
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(0, 284)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(249, 178)
        Me.DataGridView1.TabIndex = 55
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
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(ItemColC19, ItemColC19)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.Ccopy, Me.cmdPrint, Me.cmdInvoice, Me.cmdInput, Me.cmdHelp, Me.cmdClose, Me.cmdprocut, Me.cmdsercut, Me.cmdItem, Me.cmdPAdd})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1021, 62)
        Me.ToolStrip1.TabIndex = 238
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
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
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.Color.White
        Me.cmdFirst.Image = My.Resources.Resources.resultset_first
        Me.cmdFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(51, 59)
        Me.cmdFirst.Text = "第一筆"
        Me.cmdFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(51, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = My.Resources.Resources.resultset_next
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
        Me.cmdLast.Image = My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(64, 59)
        Me.cmdLast.Text = "最後一筆"
        Me.cmdLast.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripButton1.ForeColor = System.Drawing.Color.White
        Me.ToolStripButton1.Image = My.Resources.Resources._7_27
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Margin = New System.Windows.Forms.Padding(0)
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(ItemColunINV, 62)
        Me.ToolStripButton1.Text = "出貨"
        Me.ToolStripButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolStripButton1.ToolTipText = "將訂單確認交易成立入帳。(內含拆單、併單、整批印單功能)"
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdAdd.ToolTipText = "直接銷售"
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = My.Resources.Resources.report_edit
        Me.cmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdEdit.Text = "編輯"
        Me.cmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Image = My.Resources.Resources.report_go
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.BackColor = System.Drawing.Color.Transparent
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Ccopy
        '
        Me.Ccopy.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ccopy.ForeColor = System.Drawing.Color.White
        Me.Ccopy.Image = My.Resources.Resources.report_magnify
        Me.Ccopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Ccopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Ccopy.Name = "Ccopy"
        Me.Ccopy.Size = New System.Drawing.Size(64, 59)
        Me.Ccopy.Text = "歷史代入"
        Me.Ccopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Ccopy.ToolTipText = "歷史代入"
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.White
        Me.cmdPrint.Image = My.Resources.Resources.print
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdPrint.Text = "列印"
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.ToolTipText = "列印銷售單"
        '
        'cmdInvoice
        '
        Me.cmdInvoice.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInvoice.ForeColor = System.Drawing.Color.White
        Me.cmdInvoice.Image = My.Resources.Resources.Documents
        Me.cmdInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInvoice.Name = "cmdInvoice"
        Me.cmdInvoice.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdInvoice.Text = "發票"
        Me.cmdInvoice.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInvoice.ToolTipText = "開立三聯發票"
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdInput.Text = "匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將銷單資料整批匯入"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdHelp.Text = "教學"
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(ItemColunINV, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdprocut
        '
        Me.cmdprocut.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdprocut.ForeColor = System.Drawing.Color.White
        Me.cmdprocut.Image = My.Resources.Resources._7_27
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
        Me.cmdsercut.Image = My.Resources.Resources._7_27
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
        Me.cmdItem.Image = My.Resources.Resources._7_27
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
        Me.cmdPAdd.Image = My.Resources.Resources.Shopping_bag1
        Me.cmdPAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPAdd.Name = "cmdPAdd"
        Me.cmdPAdd.Size = New System.Drawing.Size(64, 57)
        Me.cmdPAdd.Text = "商品新增"
        Me.cmdPAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(90, 140)
        Me.TxtC03.Multiline = True
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03.Size = New System.Drawing.Size(230, 66)
        Me.TxtC03.TabIndex = ItemColC22
        '
        'TxtC04L1
        '
        Me.TxtC04L1.AutoSize = True
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(218, 94)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(ItemColunINV, 16)
        Me.TxtC04L1.TabIndex = 240
        Me.TxtC04L1.TabStop = True
        Me.TxtC04L1.Text = "查看"
        Me.TxtC04L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TL
        '
        Me.TL.AutoSize = True
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.LinkColor = System.Drawing.Color.Navy
        Me.TL.Location = New System.Drawing.Point(227, 70)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(ItemColunINV, 16)
        Me.TL.TabIndex = 242
        Me.TL.TabStop = True
        Me.TL.Text = "查看"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtPhoto
        '
        Me.txtPhoto.Location = New System.Drawing.Point(192, 446)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 243
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'TxtIn
        '
        Me.TxtIn.Font = New System.Drawing.Font("新細明體", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TxtIn.Location = New System.Drawing.Point(90, 240)
        Me.TxtIn.Name = "TxtIn"
        Me.TxtIn.Size = New System.Drawing.Size(274, ItemColC23)
        Me.TxtIn.TabIndex = 50
        '
        'PrintDocument2
        '
        Me.PrintDocument2.DocumentName = "列印帳單"
        '
        'PrintDocument3
        '
        Me.PrintDocument3.DocumentName = "列印帳單"
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(343, 300)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 253
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(322, 141)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(90, 25)
        Me.Label18.TabIndex = 254
        Me.Label18.Text = "顧客備註"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtPS
        '
        Me.txtPS.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS.Location = New System.Drawing.Point(415, 141)
        Me.txtPS.Multiline = True
        Me.txtPS.Name = "txtPS"
        Me.txtPS.ReadOnly = True
        Me.txtPS.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS.Size = New System.Drawing.Size(265, 66)
        Me.txtPS.TabIndex = ItemColunINV
        '
        'lblLate
        '
        Me.lblLate.AutoSize = True
        Me.lblLate.BackColor = System.Drawing.Color.Transparent
        Me.lblLate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLate.ForeColor = System.Drawing.Color.DarkRed
        Me.lblLate.Location = New System.Drawing.Point(345, 94)
        Me.lblLate.Name = "lblLate"
        Me.lblLate.Size = New System.Drawing.Size(0, 16)
        Me.lblLate.TabIndex = 257
        Me.lblLate.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblLate.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label20.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(340, 329)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(353, ItemColC21)
        Me.Label20.TabIndex = 205
        Me.Label20.Text = "資料校正中，請稍後．．．"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label20.Visible = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(167, 610)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(76, 22)
        Me.Label21.TabIndex = 258
        Me.Label21.Text = "訂單編號"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC33
        '
        Me.txtC33.ForeColor = System.Drawing.Color.Black
        Me.txtC33.Location = New System.Drawing.Point(244, 611)
        Me.txtC33.Name = "txtC33"
        Me.txtC33.Size = New System.Drawing.Size(172, 22)
        Me.txtC33.TabIndex = 259
        Me.txtC33.TabStop = False
        '
        'txtPS1
        '
        Me.txtPS1.BackColor = System.Drawing.SystemColors.Window
        Me.txtPS1.Location = New System.Drawing.Point(686, 140)
        Me.txtPS1.Multiline = True
        Me.txtPS1.Name = "txtPS1"
        Me.txtPS1.ReadOnly = True
        Me.txtPS1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtPS1.Size = New System.Drawing.Size(185, 66)
        Me.txtPS1.TabIndex = ItemColDisDelID
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(387, 286)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(19, 20)
        Me.TL1.TabIndex = 340
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(ItemColDisCode, 237)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(ItemColDisDelID, ItemColDisCode)
        Me.CheckBox2.TabIndex = 386
        Me.CheckBox2.Tag = "A"
        Me.CheckBox2.Text = "條碼"
        Me.CheckBox2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(14, 480)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 22)
        Me.Label11.TabIndex = 388
        Me.Label11.Text = "物流商"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'TxtC39
        '
        Me.TxtC39.Location = New System.Drawing.Point(97, 480)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(54, 22)
        Me.TxtC39.TabIndex = 387
        Me.TxtC39.Text = "123456"
        Me.TxtC39.Visible = False
        '
        'TxtC40
        '
        Me.TxtC40.ForeColor = System.Drawing.Color.Black
        Me.TxtC40.Location = New System.Drawing.Point(244, 587)
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.Size = New System.Drawing.Size(115, 22)
        Me.TxtC40.TabIndex = 389
        Me.TxtC40.Text = "123456789012"
        Me.TxtC40.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(158, 587)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 22)
        Me.Label12.TabIndex = 390
        Me.Label12.Text = "物流單號"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label12.Visible = False
        '
        'TxtC42
        '
        Me.TxtC42.Location = New System.Drawing.Point(152, 480)
        Me.TxtC42.Name = "TxtC42"
        Me.TxtC42.Size = New System.Drawing.Size(ItemColLoca, 22)
        Me.TxtC42.TabIndex = 391
        Me.TxtC42.Visible = False
        '
        'LabC39
        '
        Me.LabC39.BackColor = System.Drawing.Color.Transparent
        Me.LabC39.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC39.ForeColor = System.Drawing.Color.Navy
        Me.LabC39.Location = New System.Drawing.Point(255, 502)
        Me.LabC39.Name = "LabC39"
        Me.LabC39.Size = New System.Drawing.Size(135, 16)
        Me.LabC39.TabIndex = 392
        Me.LabC39.Text = "xxxx,貨到收款"
        Me.LabC39.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabC39.Visible = False
        '
        'ComboC43
        '
        Me.ComboC43.BackColor = System.Drawing.SystemColors.Window
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(863, 97)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(139, 24)
        Me.ComboC43.TabIndex = 393
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(815, 97)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(ItemColDisDelID, 24)
        Me.LabC43.TabIndex = 394
        Me.LabC43.Text = "據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(0, 116)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(80, 22)
        Me.LinkLabel1.TabIndex = 404
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "打單人員"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 5000
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(218, 94)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(105, 16)
        Me.TxtC04L.TabIndex = 409
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "儲值：1234567"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panC705
        '
        Me.panC705.BackColor = System.Drawing.Color.Transparent
        Me.panC705.Controls.Add(Me.lKC705C)
        Me.panC705.Controls.Add(Me.TxtC04Card)
        Me.panC705.Location = New System.Drawing.Point(686, 59)
        Me.panC705.Name = "panC705"
        Me.panC705.Size = New System.Drawing.Size(325, ItemColDisType)
        Me.panC705.TabIndex = 417
        '
        'lKC705C
        '
        Me.lKC705C.BackColor = System.Drawing.Color.Transparent
        Me.lKC705C.LinkColor = System.Drawing.Color.Navy
        Me.lKC705C.Location = New System.Drawing.Point(8, 9)
        Me.lKC705C.Name = "lKC705C"
        Me.lKC705C.Size = New System.Drawing.Size(89, 22)
        Me.lKC705C.TabIndex = 448
        Me.lKC705C.TabStop = True
        Me.lKC705C.Text = "卡片條碼"
        Me.lKC705C.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC04Card
        '
        Me.TxtC04Card.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC04Card.Location = New System.Drawing.Point(98, 4)
        Me.TxtC04Card.Name = "TxtC04Card"
        Me.TxtC04Card.Size = New System.Drawing.Size(218, ItemColPur)
        Me.TxtC04Card.TabIndex = 20
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.Location = New System.Drawing.Point(785, 94)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(122, 18)
        Me.LabelMSG.TabIndex = 418
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 5000
        '
        'lblC47
        '
        Me.lblC47.BackColor = System.Drawing.Color.Transparent
        Me.lblC47.ForeColor = System.Drawing.Color.Black
        Me.lblC47.Location = New System.Drawing.Point(839, 260)
        Me.lblC47.Name = "lblC47"
        Me.lblC47.Size = New System.Drawing.Size(76, 22)
        Me.lblC47.TabIndex = 419
        Me.lblC47.Text = "儲值回饋"
        Me.lblC47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC48
        '
        Me.lblC48.BackColor = System.Drawing.Color.Transparent
        Me.lblC48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC48.ForeColor = System.Drawing.Color.Black
        Me.lblC48.Location = New System.Drawing.Point(533, 67)
        Me.lblC48.Name = "lblC48"
        Me.lblC48.Size = New System.Drawing.Size(85, 22)
        Me.lblC48.TabIndex = 421
        Me.lblC48.Text = "消費人數"
        Me.lblC48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC48
        '
        Me.txtC48.Location = New System.Drawing.Point(623, 67)
        Me.txtC48.Name = "txtC48"
        Me.txtC48.Size = New System.Drawing.Size(57, 22)
        Me.txtC48.TabIndex = 420
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblimg.Location = New System.Drawing.Point(449, 314)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 452
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'lblC49
        '
        Me.lblC49.BackColor = System.Drawing.Color.Transparent
        Me.lblC49.ForeColor = System.Drawing.Color.Black
        Me.lblC49.Location = New System.Drawing.Point(839, 235)
        Me.lblC49.Name = "lblC49"
        Me.lblC49.Size = New System.Drawing.Size(76, 22)
        Me.lblC49.TabIndex = 454
        Me.lblC49.Text = "消費回饋"
        Me.lblC49.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC49
        '
        Me.txtC49.Location = New System.Drawing.Point(916, 235)
        Me.txtC49.Name = "txtC49"
        Me.txtC49.Size = New System.Drawing.Size(95, 22)
        Me.txtC49.TabIndex = 453
        Me.txtC49.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_sale_add
        '
        Me.Label_sale_add.AutoSize = True
        Me.Label_sale_add.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label_sale_add.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label_sale_add.Location = New System.Drawing.Point(858, 213)
        Me.Label_sale_add.Name = "Label_sale_add"
        Me.Label_sale_add.Size = New System.Drawing.Size(14, 18)
        Me.Label_sale_add.TabIndex = 455
        Me.Label_sale_add.Text = " "
        Me.Label_sale_add.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label_sale_add.Visible = False
        '
        'TimerMSG2
        '
        Me.TimerMSG2.Interval = 5000
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.Location = New System.Drawing.Point(227, 60)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(189, 19)
        Me.Labelmsg3.TabIndex = 456
        Me.Labelmsg3.Text = "請按【查詢】或【新增】"
        Me.Labelmsg3.Visible = False
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'LabelMSG4
        '
        Me.LabelMSG4.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.LabelMSG4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG4.Location = New System.Drawing.Point(469, 60)
        Me.LabelMSG4.Name = "LabelMSG4"
        Me.LabelMSG4.Size = New System.Drawing.Size(252, 19)
        Me.LabelMSG4.TabIndex = 457
        Me.LabelMSG4.Text = "有訂單未出貨，請按【訂單出貨】"
        Me.LabelMSG4.Visible = False
        '
        'TimerMSG4
        '
        Me.TimerMSG4.Interval = 4000
        '
        'TxtC51
        '
        Me.TxtC51.ForeColor = System.Drawing.Color.Black
        Me.TxtC51.Location = New System.Drawing.Point(517, 611)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(95, 22)
        Me.TxtC51.TabIndex = 458
        Me.TxtC51.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC51.Visible = False
        '
        'LabC51
        '
        Me.LabC51.BackColor = System.Drawing.Color.Transparent
        Me.LabC51.ForeColor = System.Drawing.Color.Black
        Me.LabC51.Location = New System.Drawing.Point(412, 611)
        Me.LabC51.Name = "LabC51"
        Me.LabC51.Size = New System.Drawing.Size(99, 22)
        Me.LabC51.TabIndex = 459
        Me.LabC51.Text = "支付運費"
        Me.LabC51.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC51.Visible = False
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(0, 116)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(80, 22)
        Me.LabelC05.TabIndex = 460
        Me.LabelC05.Text = "打單人員"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(989, 155)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 68)
        Me.Label2.TabIndex = 461
        Me.Label2.Text = "交易圖片"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'LabC53
        '
        Me.LabC53.BackColor = System.Drawing.Color.Transparent
        Me.LabC53.ForeColor = System.Drawing.Color.Black
        Me.LabC53.Location = New System.Drawing.Point(4, 206)
        Me.LabC53.Name = "LabC53"
        Me.LabC53.Size = New System.Drawing.Size(76, 22)
        Me.LabC53.TabIndex = 462
        Me.LabC53.Text = "折價券號"
        Me.LabC53.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC53
        '
        Me.TxtC53.Location = New System.Drawing.Point(90, 209)
        Me.TxtC53.Name = "TxtC53"
        Me.TxtC53.Size = New System.Drawing.Size(141, 22)
        Me.TxtC53.TabIndex = 463
        Me.TxtC53.TabStop = False
        '
        'LinkLabC53
        '
        Me.LinkLabC53.AutoSize = True
        Me.LinkLabC53.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC53.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC53.Location = New System.Drawing.Point(232, 212)
        Me.LinkLabC53.Name = "LinkLabC53"
        Me.LinkLabC53.Size = New System.Drawing.Size(88, 16)
        Me.LinkLabC53.TabIndex = 464
        Me.LinkLabC53.TabStop = True
        Me.LinkLabC53.Text = "清除折價券"
        Me.LinkLabC53.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabC53.Visible = False
        '
        'lblinput
        '
        Me.lblinput.AutoSize = True
        Me.lblinput.BackColor = System.Drawing.Color.Transparent
        Me.lblinput.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblinput.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblinput.ForeColor = System.Drawing.Color.Black
        Me.lblinput.Location = New System.Drawing.Point(339, 293)
        Me.lblinput.Name = "lblinput"
        Me.lblinput.Size = New System.Drawing.Size(157, ItemColC21)
        Me.lblinput.TabIndex = 465
        Me.lblinput.Text = "資料匯入中"
        Me.lblinput.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblinput.Visible = False
        '
        'Timerlcd
        '
        Me.Timerlcd.Interval = 15000
        '
        'TimerTICK
        '
        Me.TimerTICK.Interval = 4500
        '
        'LabelTICK
        '
        Me.LabelTICK.AutoSize = True
        Me.LabelTICK.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelTICK.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelTICK.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTICK.ForeColor = System.Drawing.Color.Red
        Me.LabelTICK.Location = New System.Drawing.Point(325, 211)
        Me.LabelTICK.Name = "LabelTICK"
        Me.LabelTICK.Size = New System.Drawing.Size(61, 18)
        Me.LabelTICK.TabIndex = 466
        Me.LabelTICK.Text = "折價券"
        Me.LabelTICK.Visible = False
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(800, 715)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(202, 22)
        Me.LabEditEND.TabIndex = 565
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkOterPay
        '
        Me.LinkOterPay.BackColor = System.Drawing.Color.Transparent
        Me.LinkOterPay.ForeColor = System.Drawing.Color.Black
        Me.LinkOterPay.LinkColor = System.Drawing.Color.Navy
        Me.LinkOterPay.Location = New System.Drawing.Point(702, 210)
        Me.LinkOterPay.Name = "LinkOterPay"
        Me.LinkOterPay.Size = New System.Drawing.Size(150, 22)
        Me.LinkOterPay.TabIndex = 566
        Me.LinkOterPay.TabStop = True
        Me.LinkOterPay.Text = "其他支出"
        Me.LinkOterPay.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKS
        '
        Me.LKS.BackColor = System.Drawing.Color.Transparent
        Me.LKS.LinkColor = System.Drawing.Color.Navy
        Me.LKS.Location = New System.Drawing.Point(4, 164)
        Me.LKS.Name = "LKS"
        Me.LKS.Size = New System.Drawing.Size(74, 21)
        Me.LKS.TabIndex = 567
        Me.LKS.TabStop = True
        Me.LKS.Text = "原始訂單"
        Me.LKS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TimerFIX
        '
        Me.TimerFIX.Interval = 200
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(218, 70)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(56, 16)
        Me.LinkLabel2.TabIndex = 568
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "有銷退"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabel2.Visible = False
        '
        'Comboc54
        '
        Me.Comboc54.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboc54.FormattingEnabled = True
        Me.Comboc54.Location = New System.Drawing.Point(1092, 332)
        Me.Comboc54.Name = "Comboc54"
        Me.Comboc54.Size = New System.Drawing.Size(129, 24)
        Me.Comboc54.TabIndex = 569
        '
        'LabC54
        '
        Me.LabC54.BackColor = System.Drawing.Color.Transparent
        Me.LabC54.ForeColor = System.Drawing.Color.Black
        Me.LabC54.Location = New System.Drawing.Point(1047, 332)
        Me.LabC54.Name = "LabC54"
        Me.LabC54.Size = New System.Drawing.Size(ItemColDisType, 22)
        Me.LabC54.TabIndex = 570
        Me.LabC54.Text = "售後"
        Me.LabC54.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC62
        '
        Me.LabC62.BackColor = System.Drawing.Color.Transparent
        Me.LabC62.ForeColor = System.Drawing.Color.Black
        Me.LabC62.Location = New System.Drawing.Point(1260, 332)
        Me.LabC62.Name = "LabC62"
        Me.LabC62.Size = New System.Drawing.Size(ItemColINV, 22)
        Me.LabC62.TabIndex = 572
        Me.LabC62.Text = "天"
        Me.LabC62.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC62.Visible = False
        '
        'TxtC62
        '
        Me.TxtC62.Location = New System.Drawing.Point(1224, 332)
        Me.TxtC62.Name = "TxtC62"
        Me.TxtC62.Size = New System.Drawing.Size(ItemColunINV, 22)
        Me.TxtC62.TabIndex = 573
        Me.TxtC62.Visible = False
        '
        'LKC03
        '
        Me.LKC03.BackColor = System.Drawing.Color.Transparent
        Me.LKC03.ForeColor = System.Drawing.Color.Black
        Me.LKC03.LinkColor = System.Drawing.Color.Navy
        Me.LKC03.Location = New System.Drawing.Point(4, 143)
        Me.LKC03.Name = "LKC03"
        Me.LKC03.Size = New System.Drawing.Size(74, 21)
        Me.LKC03.TabIndex = 577
        Me.LKC03.TabStop = True
        Me.LKC03.Text = "交易備註"
        Me.LKC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC55
        '
        Me.txtC55.Location = New System.Drawing.Point(738, 235)
        Me.txtC55.Name = "txtC55"
        Me.txtC55.Size = New System.Drawing.Size(95, 22)
        Me.txtC55.TabIndex = 578
        Me.txtC55.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC55.Visible = False
        '
        'LabC55
        '
        Me.LabC55.BackColor = System.Drawing.Color.Transparent
        Me.LabC55.ForeColor = System.Drawing.Color.Black
        Me.LabC55.Location = New System.Drawing.Point(634, 235)
        Me.LabC55.Name = "LabC55"
        Me.LabC55.Size = New System.Drawing.Size(99, 22)
        Me.LabC55.TabIndex = 579
        Me.LabC55.Text = "獲得積點"
        Me.LabC55.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabC55.Visible = False
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(634, 260)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(99, 22)
        Me.LabC63.TabIndex = 581
        Me.LabC63.Text = "抵扣積點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC63
        '
        Me.txtC63.Location = New System.Drawing.Point(693, 314)
        Me.txtC63.Name = "txtC63"
        Me.txtC63.Size = New System.Drawing.Size(95, 22)
        Me.txtC63.TabIndex = 580
        Me.txtC63.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtC63.Visible = False
        '
        'LinkLabTpoint
        '
        Me.LinkLabTpoint.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabTpoint.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabTpoint.Location = New System.Drawing.Point(322, 170)
        Me.LinkLabTpoint.Name = "LinkLabTpoint"
        Me.LinkLabTpoint.Size = New System.Drawing.Size(91, ItemColC23)
        Me.LinkLabTpoint.TabIndex = 582
        Me.LinkLabTpoint.TabStop = True
        Me.LinkLabTpoint.Text = "積點18000"
        Me.LinkLabTpoint.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabTpoint.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(-3, 235)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(ItemColDisCode, 50)
        Me.LinkLabel3.TabIndex = 583
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "常用商品"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBoxT
        '
        Me.GroupBoxT.Controls.Add(Me.Button4)
        Me.GroupBoxT.Controls.Add(Me.Button3)
        Me.GroupBoxT.Location = New System.Drawing.Point(370, 220)
        Me.GroupBoxT.Name = "GroupBoxT"
        Me.GroupBoxT.Size = New System.Drawing.Size(141, 58)
        Me.GroupBoxT.TabIndex = 584
        Me.GroupBoxT.TabStop = False
        Me.GroupBoxT.Text = "回數 / 提貨券"
        '
        'TxtC44
        '
        Me.TxtC44.Location = New System.Drawing.Point(377, 286)
        Me.TxtC44.Name = "TxtC44"
        Me.TxtC44.Size = New System.Drawing.Size(94, 22)
        Me.TxtC44.TabIndex = 585
        Me.TxtC44.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC44.Visible = False
        '
        'LabelCCmsg
        '
        Me.LabelCCmsg.BackColor = System.Drawing.Color.Transparent
        Me.LabelCCmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCCmsg.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCCmsg.ForeColor = System.Drawing.Color.Black
        Me.LabelCCmsg.Location = New System.Drawing.Point(427, 300)
        Me.LabelCCmsg.Name = "LabelCCmsg"
        Me.LabelCCmsg.Size = New System.Drawing.Size(224, 102)
        Me.LabelCCmsg.TabIndex = 586
        Me.LabelCCmsg.Text = "刷卡訊息"
        Me.LabelCCmsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LabelCCmsg.Visible = False
        '
        'panKey
        '
        Me.panKey.BackColor = System.Drawing.Color.Transparent
        Me.panKey.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.panKey.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panKey.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panKey.Controls.Add(Me.TextBox2)
        Me.panKey.Controls.Add(Me.LinkLabel5)
        Me.panKey.Controls.Add(Me.btnClosePan)
        Me.panKey.Controls.Add(Me.TextBox1)
        Me.panKey.Controls.Add(Me.LinkLabel4)
        Me.panKey.Controls.Add(Me.LinkLabeldoor)
        Me.panKey.Location = New System.Drawing.Point(351, 392)
        Me.panKey.Name = "panKey"
        Me.panKey.Size = New System.Drawing.Size(437, 318)
        Me.panKey.TabIndex = 587
        Me.panKey.Visible = False
        '
        'TextBox2
        '
        Me.TextBox2.ForeColor = System.Drawing.Color.Black
        Me.TextBox2.Location = New System.Drawing.Point(238, 275)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(88, 22)
        Me.TextBox2.TabIndex = 413
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(163, 276)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(75, 21)
        Me.LinkLabel5.TabIndex = 412
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "結帳列印"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        Me.btnClosePan.Location = New System.Drawing.Point(332, 266)
        Me.btnClosePan.Name = "btnClosePan"
        Me.btnClosePan.Size = New System.Drawing.Size(88, ItemColC23)
        Me.btnClosePan.TabIndex = 114
        Me.btnClosePan.Text = "關閉"
        Me.btnClosePan.UseVisualStyleBackColor = False
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("新細明體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(14, 10)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(406, 250)
        Me.TextBox1.TabIndex = 0
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel4.Location = New System.Drawing.Point(11, 276)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(124, 21)
        Me.LinkLabel4.TabIndex = 408
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "取消信用卡交易"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabeldoor
        '
        Me.LinkLabeldoor.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabeldoor.ForeColor = System.Drawing.Color.Black
        Me.LinkLabeldoor.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabeldoor.Location = New System.Drawing.Point(11, 276)
        Me.LinkLabeldoor.Name = "LinkLabeldoor"
        Me.LinkLabeldoor.Size = New System.Drawing.Size(141, 21)
        Me.LinkLabeldoor.TabIndex = 414
        Me.LinkLabeldoor.TabStop = True
        Me.LinkLabeldoor.Text = "取消多元支付交易"
        Me.LinkLabeldoor.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerCCARD
        '
        Me.TimerCCARD.Interval = 1000
        '
        'Linksummons
        '
        Me.Linksummons.AutoSize = True
        Me.Linksummons.BackColor = System.Drawing.Color.Transparent
        Me.Linksummons.ForeColor = System.Drawing.Color.Black
        Me.Linksummons.LinkColor = System.Drawing.Color.Navy
        Me.Linksummons.Location = New System.Drawing.Point(514, 71)
        Me.Linksummons.Name = "Linksummons"
        Me.Linksummons.Size = New System.Drawing.Size(24, 16)
        Me.Linksummons.TabIndex = 926
        Me.Linksummons.TabStop = True
        Me.Linksummons.Text = "傳"
        Me.Linksummons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Link_零用金
        '
        Me.Link_零用金.BackColor = System.Drawing.Color.Transparent
        Me.Link_零用金.ForeColor = System.Drawing.Color.Black
        Me.Link_零用金.LinkColor = System.Drawing.Color.Navy
        Me.Link_零用金.Location = New System.Drawing.Point(780, 210)
        Me.Link_零用金.Name = "Link_零用金"
        Me.Link_零用金.Size = New System.Drawing.Size(157, 25)
        Me.Link_零用金.TabIndex = 935
        Me.Link_零用金.TabStop = True
        Me.Link_零用金.Text = "支出現金"
        Me.Link_零用金.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Link_請款單
        '
        Me.Link_請款單.BackColor = System.Drawing.Color.Transparent
        Me.Link_請款單.ForeColor = System.Drawing.Color.Black
        Me.Link_請款單.LinkColor = System.Drawing.Color.Navy
        Me.Link_請款單.Location = New System.Drawing.Point(567, 210)
        Me.Link_請款單.Name = "Link_請款單"
        Me.Link_請款單.Size = New System.Drawing.Size(135, 22)
        Me.Link_請款單.TabIndex = 934
        Me.Link_請款單.TabStop = True
        Me.Link_請款單.Text = "支出應付款"
        Me.Link_請款單.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Paneldoor
        '
        Me.Paneldoor.BackColor = System.Drawing.Color.Transparent
        Me.Paneldoor.BackgroundImage = CType(resources.GetObject("Paneldoor.BackgroundImage"), System.Drawing.Image)
        Me.Paneldoor.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Paneldoor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Paneldoor.Controls.Add(Me.Button1)
        Me.Paneldoor.Controls.Add(Me.Button2)
        Me.Paneldoor.Controls.Add(Me.Button5)
        Me.Paneldoor.Controls.Add(Me.Button6)
        Me.Paneldoor.Controls.Add(Me.btnCloseLN)
        Me.Paneldoor.Location = New System.Drawing.Point(74, 502)
        Me.Paneldoor.Name = "Paneldoor"
        Me.Paneldoor.Size = New System.Drawing.Size(388, 308)
        Me.Paneldoor.TabIndex = 936
        Me.Paneldoor.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = CType(resources.GetObject("Button1.BackgroundImage"), System.Drawing.Image)
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(205, 220)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(162, 69)
        Me.Button1.TabIndex = 584
        Me.Button1.Text = "iPass"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = CType(resources.GetObject("Button2.BackgroundImage"), System.Drawing.Image)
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
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = CType(resources.GetObject("Button5.BackgroundImage"), System.Drawing.Image)
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(206, 49)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(162, 69)
        Me.Button5.TabIndex = 582
        Me.Button5.Text = "悠遊卡"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = CType(resources.GetObject("Button6.BackgroundImage"), System.Drawing.Image)
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(23, 49)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(161, 184)
        Me.Button6.TabIndex = 581
        Me.Button6.Text = "QR code 支付"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'btnCloseLN
        '
        Me.btnCloseLN.BackColor = System.Drawing.Color.Transparent
        Me.btnCloseLN.BackgroundImage = CType(resources.GetObject("btnCloseLN.BackgroundImage"), System.Drawing.Image)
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
        'LinkLabC70
        '
        Me.LinkLabC70.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC70.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC70.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC70.Location = New System.Drawing.Point(634, 260)
        Me.LinkLabC70.Name = "LinkLabC70"
        Me.LinkLabC70.Size = New System.Drawing.Size(99, 22)
        Me.LinkLabC70.TabIndex = 937
        Me.LinkLabC70.TabStop = True
        Me.LinkLabC70.Text = "抵扣積點"
        Me.LinkLabC70.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC70
        '
        Me.txtC70.Location = New System.Drawing.Point(738, 260)
        Me.txtC70.Name = "txtC70"
        Me.txtC70.Size = New System.Drawing.Size(95, 22)
        Me.txtC70.TabIndex = 938
        Me.txtC70.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Link_Activity
        '
        Me.Link_Activity.BackColor = System.Drawing.Color.Transparent
        Me.Link_Activity.ForeColor = System.Drawing.Color.Black
        Me.Link_Activity.LinkColor = System.Drawing.Color.Navy
        Me.Link_Activity.Location = New System.Drawing.Point(513, 254)
        Me.Link_Activity.Name = "Link_Activity"
        Me.Link_Activity.Size = New System.Drawing.Size(99, 22)
        Me.Link_Activity.TabIndex = 939
        Me.Link_Activity.TabStop = True
        Me.Link_Activity.Text = "多元折扣"
        Me.Link_Activity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDailySale
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1021, 735)
        Me.Controls.Add(Me.Link_Activity)
        Me.Controls.Add(Me.Paneldoor)
        Me.Controls.Add(Me.panKey)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LabelCCmsg)
        Me.Controls.Add(Me.Link_零用金)
        Me.Controls.Add(Me.Link_請款單)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.LinkLabTpoint)
        Me.Controls.Add(Me.LabC55)
        Me.Controls.Add(Me.txtC55)
        Me.Controls.Add(Me.LKC03)
        Me.Controls.Add(Me.TxtC62)
        Me.Controls.Add(Me.LabC62)
        Me.Controls.Add(Me.LabC54)
        Me.Controls.Add(Me.Comboc54)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LKS)
        Me.Controls.Add(Me.LinkOterPay)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.LabelTICK)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblinput)
        Me.Controls.Add(Me.LinkLabC53)
        Me.Controls.Add(Me.LabC53)
        Me.Controls.Add(Me.TxtC53)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.LabC51)
        Me.Controls.Add(Me.TxtC51)
        Me.Controls.Add(Me.LabelMSG4)
        Me.Controls.Add(Me.Label_sale_add)
        Me.Controls.Add(Me.lblC49)
        Me.Controls.Add(Me.txtC49)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.lblC48)
        Me.Controls.Add(Me.txtC48)
        Me.Controls.Add(Me.lblC47)
        Me.Controls.Add(Me.TxtC47)
        Me.Controls.Add(Me.LabelMSG)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ComboC43)
        Me.Controls.Add(Me.LabC43)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.txtPS1)
        Me.Controls.Add(Me.txtPS)
        Me.Controls.Add(Me.lblLate)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.TxtIn)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.TxtC04L1)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.TxtC04L2)
        Me.Controls.Add(Me.TxtC24)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.LabC39)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtC40)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC39)
        Me.Controls.Add(Me.TxtC42)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.txtC33)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.panC705)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LabC12)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.GroupBoxT)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.TxtC44)
        Me.Controls.Add(Me.Linksummons)
        Me.Controls.Add(Me.txtC63)
        Me.Controls.Add(Me.LinkLabC70)
        Me.Controls.Add(Me.txtC70)
        Me.Controls.Add(Me.LabC63)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDailySale"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "營業收入"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.panC705.ResumeLayout(False)
        Me.panC705.PerformLayout()
        Me.GroupBoxT.ResumeLayout(False)
        Me.panKey.ResumeLayout(False)
        Me.panKey.PerformLayout()
        Me.Paneldoor.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
