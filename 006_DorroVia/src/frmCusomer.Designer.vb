Partial Class frmCusomer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtC23TL = New System.Windows.Forms.Label()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.cmdShowCard = New System.Windows.Forms.Button()
        Me.DataGridView6 = New System.Windows.Forms.DataGridView()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.TxtC39 = New System.Windows.Forms.TextBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.TxtC38 = New System.Windows.Forms.TextBox()
        Me.TxtC37 = New System.Windows.Forms.TextBox()
        Me.TxtC36 = New System.Windows.Forms.TextBox()
        Me.TxtC17 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtC01L = New System.Windows.Forms.Label()
        Me.DataGridView4 = New System.Windows.Forms.DataGridView()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.LabelMSG4 = New System.Windows.Forms.Label()
        Me.Labeladdnew = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.TxtC20 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.TxtC35 = New System.Windows.Forms.TextBox()
        Me.lblC35 = New System.Windows.Forms.Label()
        Me.TxtC33 = New System.Windows.Forms.TextBox()
        Me.ComboC24 = New System.Windows.Forms.ComboBox()
        Me.TxtC22 = New System.Windows.Forms.TextBox()
        Me.TxtC27 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtC19 = New System.Windows.Forms.TextBox()
        Me.TxtC041 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtC23 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC06 = New System.Windows.Forms.ComboBox()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdOutput = New System.Windows.Forms.ToolStripButton()
        Me.cmdDelAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolImage = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtPhoto = New System.Windows.Forms.TextBox()
        Me.TxtC40 = New System.Windows.Forms.TextBox()
        Me.TxtC41 = New System.Windows.Forms.TextBox()
        Me.TxtC04 = New System.Windows.Forms.MaskedTextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboC42 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtC46 = New System.Windows.Forms.TextBox()
        Me.txtC47 = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtC44 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.txtC43 = New System.Windows.Forms.TextBox()
        Me.lblMsg = New System.Windows.Forms.Label()
        Me.LinkC01L = New System.Windows.Forms.LinkLabel()
        Me.ComboC32 = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.panDate = New System.Windows.Forms.Panel()
        Me.ComboTrack = New System.Windows.Forms.ComboBox()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.btnQry = New System.Windows.Forms.Button()
        Me.TxtDay2 = New System.Windows.Forms.TextBox()
        Me.TxtDay1 = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TL = New System.Windows.Forms.LinkLabel()
        Me.TL1 = New System.Windows.Forms.LinkLabel()
        Me.panC705 = New System.Windows.Forms.Panel()
        Me.lKC705C1 = New System.Windows.Forms.LinkLabel()
        Me.lKC705C2 = New System.Windows.Forms.LinkLabel()
        Me.lKC705c3 = New System.Windows.Forms.LinkLabel()
        Me.LKCost = New System.Windows.Forms.LinkLabel()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.LKT1 = New System.Windows.Forms.LinkLabel()
        Me.LKT2 = New System.Windows.Forms.LinkLabel()
        Me.TxtC54 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtC55 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.txtC52 = New System.Windows.Forms.TextBox()
        Me.txtC53 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LKE1 = New System.Windows.Forms.LinkLabel()
        Me.LKC35 = New System.Windows.Forms.LinkLabel()
        Me.LabelMSG2 = New System.Windows.Forms.Label()
        Me.TimerMSG2 = New System.Windows.Forms.Timer(Me.components)
        Me.LKC42 = New System.Windows.Forms.LinkLabel()
        Me.Labelmsg3 = New System.Windows.Forms.Label()
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelCUSID = New System.Windows.Forms.Label()
        Me.LinkLabelCusid = New System.Windows.Forms.LinkLabel()
        Me.lblC61 = New System.Windows.Forms.Label()
        Me.ComboC61 = New System.Windows.Forms.ComboBox()
        Me.LabelC501 = New System.Windows.Forms.Label()
        Me.LabelC502 = New System.Windows.Forms.Label()
        Me.ComboC50 = New System.Windows.Forms.ComboBox()
        Me.LabelC503 = New System.Windows.Forms.Label()
        Me.TimerMSG4 = New System.Windows.Forms.Timer(Me.components)
        Me.LabMsg = New System.Windows.Forms.Label()
        Me.TxtYear = New System.Windows.Forms.MaskedTextBox()
        Me.DataGridView7 = New System.Windows.Forms.DataGridView()
        Me.G7Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.G7A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C07 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.panOut1 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.LinkLabOrder = New System.Windows.Forms.LinkLabel()
        Me.LinkLabQun = New System.Windows.Forms.LinkLabel()
        Me.LinkLabSale = New System.Windows.Forms.LinkLabel()
        Me.TxtC59 = New System.Windows.Forms.TextBox()
        Me.labC59 = New System.Windows.Forms.Label()
        Me.ComboC57 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.panOut2 = New System.Windows.Forms.Panel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.LinkC01_積點 = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboC64 = New System.Windows.Forms.ComboBox()
        Me.LabC64 = New System.Windows.Forms.Label()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.ComboC65 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panDate.SuspendLayout()
        Me.panC705.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOut1.SuspendLayout()
        Me.panOut2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtC23TL
        '
        Me.TxtC23TL.BackColor = System.Drawing.Color.Transparent
        Me.TxtC23TL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC23TL.ForeColor = System.Drawing.Color.Black
        Me.TxtC23TL.Location = New System.Drawing.Point(624, 549)
        Me.TxtC23TL.Name = "TxtC23TL"
        Me.TxtC23TL.Size = New System.Drawing.Size(124, 16)
        Me.TxtC23TL.TabIndex = 264
        Me.TxtC23TL.Text = "餘額:25960"
        Me.TxtC23TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TxtC23TL.Visible = False
        '
        'RadioButton6
        '
        Me.RadioButton6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton6.BackColor = System.Drawing.Color.White
        Me.RadioButton6.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton6.FlatAppearance.BorderSize = 0
        Me.RadioButton6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Black
        Me.RadioButton6.Location = New System.Drawing.Point(385, 5)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(159, 42)
        Me.RadioButton6.TabIndex = 135
        Me.RadioButton6.Text = "商品銷/退明細"
        Me.RadioButton6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'cmdShowCard
        '
        Me.cmdShowCard.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.cmdShowCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdShowCard.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.cmdShowCard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCard.ForeColor = System.Drawing.Color.Black
        Me.cmdShowCard.Location = New System.Drawing.Point(550, 546)
        Me.cmdShowCard.Name = "cmdShowCard"
        Me.cmdShowCard.Size = New System.Drawing.Size(68, 23)
        Me.cmdShowCard.TabIndex = 263
        Me.cmdShowCard.TabStop = False
        Me.cmdShowCard.Text = "介紹人"
        Me.cmdShowCard.UseVisualStyleBackColor = True
        Me.cmdShowCard.Visible = False
        '
        'DataGridView6
        '
        Me.DataGridView6.AllowUserToAddRows = False
        Me.DataGridView6.AllowUserToDeleteRows = False
        Me.DataGridView6.AllowUserToResizeRows = False
        Me.DataGridView6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView6.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridView6.Location = New System.Drawing.Point(0, 424)
        Me.DataGridView6.MultiSelect = False
        Me.DataGridView6.Name = "DataGridView6"
        Me.DataGridView6.ReadOnly = True
        Me.DataGridView6.RowTemplate.Height = 24
        Me.DataGridView6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView6.Size = New System.Drawing.Size(158, 83)
        Me.DataGridView6.TabIndex = 262
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.AllowUserToResizeRows = False
        Me.DataGridView5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView5.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView5.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView5.Location = New System.Drawing.Point(0, 424)
        Me.DataGridView5.MultiSelect = False
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.RowTemplate.Height = 24
        Me.DataGridView5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView5.Size = New System.Drawing.Size(158, 83)
        Me.DataGridView5.TabIndex = 261
        '
        'TxtC39
        '
        Me.TxtC39.Location = New System.Drawing.Point(514, 23)
        Me.TxtC39.Name = "TxtC39"
        Me.TxtC39.Size = New System.Drawing.Size(71, 22)
        Me.TxtC39.TabIndex = 95
        Me.TxtC39.Text = "2012/01/01"
        '
        'RadioButton5
        '
        Me.RadioButton5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton5.BackColor = System.Drawing.Color.White
        Me.RadioButton5.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton5.FlatAppearance.BorderSize = 0
        Me.RadioButton5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.Black
        Me.RadioButton5.Location = New System.Drawing.Point(715, 5)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(136, 42)
        Me.RadioButton5.TabIndex = 140
        Me.RadioButton5.Text = "回數券餘額"
        Me.RadioButton5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'TxtC38
        '
        Me.TxtC38.Location = New System.Drawing.Point(227, 23)
        Me.TxtC38.Name = "TxtC38"
        Me.TxtC38.Size = New System.Drawing.Size(71, 22)
        Me.TxtC38.TabIndex = 85
        Me.TxtC38.Text = "2012/01/01"
        '
        'TxtC37
        '
        Me.TxtC37.Location = New System.Drawing.Point(387, 23)
        Me.TxtC37.Name = "TxtC37"
        Me.TxtC37.Size = New System.Drawing.Size(121, 22)
        Me.TxtC37.TabIndex = 90
        '
        'TxtC36
        '
        Me.TxtC36.Location = New System.Drawing.Point(101, 23)
        Me.TxtC36.Name = "TxtC36"
        Me.TxtC36.Size = New System.Drawing.Size(121, 22)
        Me.TxtC36.TabIndex = 80
        '
        'TxtC17
        '
        Me.TxtC17.Location = New System.Drawing.Point(317, 67)
        Me.TxtC17.Name = "TxtC17"
        Me.TxtC17.Size = New System.Drawing.Size(121, 22)
        Me.TxtC17.TabIndex = G7來源
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(240, 70)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 20)
        Me.Label19.TabIndex = 255
        Me.Label19.Text = "自行編號"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC01L
        '
        Me.TxtC01L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC01L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtC01L.ForeColor = System.Drawing.Color.Black
        Me.TxtC01L.Location = New System.Drawing.Point(98, 319)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(170, 20)
        Me.TxtC01L.TabIndex = 254
        Me.TxtC01L.Text = "餘額:25960"
        Me.TxtC01L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView4
        '
        Me.DataGridView4.AllowUserToAddRows = False
        Me.DataGridView4.AllowUserToDeleteRows = False
        Me.DataGridView4.AllowUserToResizeRows = False
        Me.DataGridView4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView4.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridView4.Location = New System.Drawing.Point(0, 424)
        Me.DataGridView4.MultiSelect = False
        Me.DataGridView4.Name = "DataGridView4"
        Me.DataGridView4.ReadOnly = True
        Me.DataGridView4.RowTemplate.Height = 24
        Me.DataGridView4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView4.Size = New System.Drawing.Size(158, 83)
        Me.DataGridView4.TabIndex = 253
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridView1.Location = New System.Drawing.Point(0, 424)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(158, 83)
        Me.DataGridView1.TabIndex = 250
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.LabelMSG4)
        Me.Panel2.Controls.Add(Me.Labeladdnew)
        Me.Panel2.Controls.Add(Me.RadioButton3)
        Me.Panel2.Controls.Add(Me.RadioButton2)
        Me.Panel2.Controls.Add(Me.RadioButton6)
        Me.Panel2.Controls.Add(Me.RadioButton5)
        Me.Panel2.Controls.Add(Me.RadioButton4)
        Me.Panel2.Controls.Add(Me.RadioButton1)
        Me.Panel2.Controls.Add(Me.RadioButton7)
        Me.Panel2.Location = New System.Drawing.Point(12, 375)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(990, 50)
        Me.Panel2.TabIndex = 249
        '
        'LabelMSG4
        '
        Me.LabelMSG4.AutoSize = True
        Me.LabelMSG4.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelMSG4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSG4.ForeColor = System.Drawing.Color.Red
        Me.LabelMSG4.Location = New System.Drawing.Point(254, 30)
        Me.LabelMSG4.Name = "LabelMSG4"
        Me.LabelMSG4.Size = New System.Drawing.Size(259, 20)
        Me.LabelMSG4.TabIndex = 924
        Me.LabelMSG4.Text = "僅列3個月內紀錄，下方可重新查詢"
        Me.LabelMSG4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelMSG4.Visible = False
        '
        'Labeladdnew
        '
        Me.Labeladdnew.AutoSize = True
        Me.Labeladdnew.BackColor = System.Drawing.Color.Gainsboro
        Me.Labeladdnew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labeladdnew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeladdnew.ForeColor = System.Drawing.Color.Red
        Me.Labeladdnew.Location = New System.Drawing.Point(200, 16)
        Me.Labeladdnew.Name = "Labeladdnew"
        Me.Labeladdnew.Size = New System.Drawing.Size(74, 20)
        Me.Labeladdnew.TabIndex = 466
        Me.Labeladdnew.Text = "商品代碼"
        Me.Labeladdnew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'RadioButton3
        '
        Me.RadioButton3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton3.BackColor = System.Drawing.Color.White
        Me.RadioButton3.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton3.FlatAppearance.BorderSize = 0
        Me.RadioButton3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Black
        Me.RadioButton3.Location = New System.Drawing.Point(858, 5)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(120, 42)
        Me.RadioButton3.TabIndex = 141
        Me.RadioButton3.Text = "消費習慣"
        Me.RadioButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton2.BackColor = System.Drawing.Color.White
        Me.RadioButton2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton2.FlatAppearance.BorderSize = 0
        Me.RadioButton2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Black
        Me.RadioButton2.Location = New System.Drawing.Point(260, 5)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(120, 42)
        Me.RadioButton2.TabIndex = 125
        Me.RadioButton2.Text = "消費記錄"
        Me.RadioButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton4.BackColor = System.Drawing.Color.White
        Me.RadioButton4.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton4.FlatAppearance.BorderSize = 0
        Me.RadioButton4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Black
        Me.RadioButton4.Location = New System.Drawing.Point(550, 5)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(159, 42)
        Me.RadioButton4.TabIndex = 130
        Me.RadioButton4.Text = "服務紀錄明細"
        Me.RadioButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton1.BackColor = System.Drawing.Color.White
        Me.RadioButton1.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.DarkRed
        Me.RadioButton1.Location = New System.Drawing.Point(3, 5)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(125, 42)
        Me.RadioButton1.TabIndex = 120
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "顧客資料"
        Me.RadioButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'RadioButton7
        '
        Me.RadioButton7.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton7.BackColor = System.Drawing.Color.White
        Me.RadioButton7.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.RadioButton7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton7.FlatAppearance.BorderSize = 0
        Me.RadioButton7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RadioButton7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton7.ForeColor = System.Drawing.Color.Black
        Me.RadioButton7.Location = New System.Drawing.Point(134, 4)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(120, 42)
        Me.RadioButton7.TabIndex = 467
        Me.RadioButton7.Text = "售後追蹤"
        Me.RadioButton7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton7.UseVisualStyleBackColor = False
        '
        'TxtC20
        '
        Me.TxtC20.ForeColor = System.Drawing.Color.Black
        Me.TxtC20.Location = New System.Drawing.Point(101, 264)
        Me.TxtC20.Multiline = True
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC20.Size = New System.Drawing.Size(336, 46)
        Me.TxtC20.TabIndex = 105
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(18, 264)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 20)
        Me.Label21.TabIndex = 247
        Me.Label21.Text = "備註"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC26
        '
        Me.TxtC26.ForeColor = System.Drawing.Color.Black
        Me.TxtC26.Location = New System.Drawing.Point(443, 601)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(121, 22)
        Me.TxtC26.TabIndex = 246
        Me.TxtC26.TabStop = False
        Me.TxtC26.Visible = False
        '
        'TxtC35
        '
        Me.TxtC35.Location = New System.Drawing.Point(744, 191)
        Me.TxtC35.Name = "TxtC35"
        Me.TxtC35.Size = New System.Drawing.Size(91, 22)
        Me.TxtC35.TabIndex = 245
        Me.TxtC35.TabStop = False
        Me.TxtC35.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblC35
        '
        Me.lblC35.BackColor = System.Drawing.Color.Transparent
        Me.lblC35.ForeColor = System.Drawing.Color.Black
        Me.lblC35.Location = New System.Drawing.Point(664, 194)
        Me.lblC35.Name = "lblC35"
        Me.lblC35.Size = New System.Drawing.Size(79, 20)
        Me.lblC35.TabIndex = 244
        Me.lblC35.Text = "累計消費"
        Me.lblC35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC33
        '
        Me.TxtC33.ForeColor = System.Drawing.Color.Black
        Me.TxtC33.Location = New System.Drawing.Point(573, 601)
        Me.TxtC33.Name = "TxtC33"
        Me.TxtC33.Size = New System.Drawing.Size(121, 22)
        Me.TxtC33.TabIndex = 243
        Me.TxtC33.TabStop = False
        Me.TxtC33.Visible = False
        '
        'ComboC24
        '
        Me.ComboC24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC24.FormattingEnabled = True
        Me.ComboC24.Location = New System.Drawing.Point(744, 114)
        Me.ComboC24.Name = "ComboC24"
        Me.ComboC24.Size = New System.Drawing.Size(105, 24)
        Me.ComboC24.TabIndex = 55
        '
        'TxtC22
        '
        Me.TxtC22.Location = New System.Drawing.Point(535, 67)
        Me.TxtC22.Name = "TxtC22"
        Me.TxtC22.Size = New System.Drawing.Size(121, 22)
        Me.TxtC22.TabIndex = 15
        '
        'TxtC27
        '
        Me.TxtC27.ForeColor = System.Drawing.Color.Black
        Me.TxtC27.Location = New System.Drawing.Point(573, 640)
        Me.TxtC27.Name = "TxtC27"
        Me.TxtC27.Size = New System.Drawing.Size(121, 22)
        Me.TxtC27.TabIndex = 238
        Me.TxtC27.TabStop = False
        Me.TxtC27.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(453, 637)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 16)
        Me.Label11.TabIndex = 237
        Me.Label11.Text = "修改日期"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label11.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(664, 118)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 20)
        Me.Label12.TabIndex = 236
        Me.Label12.Text = "服務人員"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC31
        '
        Me.TxtC31.Location = New System.Drawing.Point(101, 215)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(48, 22)
        Me.TxtC31.TabIndex = 70
        '
        'TxtC15
        '
        Me.TxtC15.Location = New System.Drawing.Point(153, 215)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(328, 22)
        Me.TxtC15.TabIndex = 75
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(18, 218)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 20)
        Me.Label10.TabIndex = 232
        Me.Label10.Text = "收件地址"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC14
        '
        Me.TxtC14.Location = New System.Drawing.Point(101, 141)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(338, 22)
        Me.TxtC14.TabIndex = 65
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(18, 144)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 20)
        Me.Label9.TabIndex = 230
        Me.Label9.Text = "電子郵件"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(453, 70)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.TabIndex = 235
        Me.Label13.Text = "身分證號"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC19
        '
        Me.TxtC19.Location = New System.Drawing.Point(535, 141)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(121, 22)
        Me.TxtC19.TabIndex = 50
        '
        'TxtC041
        '
        Me.TxtC041.ForeColor = System.Drawing.Color.Black
        Me.TxtC041.Location = New System.Drawing.Point(574, 698)
        Me.TxtC041.Name = "TxtC041"
        Me.TxtC041.Size = New System.Drawing.Size(121, 22)
        Me.TxtC041.TabIndex = 228
        Me.TxtC041.TabStop = False
        Me.TxtC041.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(453, 94)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 227
        Me.Label4.Text = "生日/年紀"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(101, 340)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01.TabIndex = 100
        Me.TxtC01.Text = "01234567"
        '
        'TxtC23
        '
        Me.TxtC23.ForeColor = System.Drawing.Color.Black
        Me.TxtC23.Location = New System.Drawing.Point(423, 546)
        Me.TxtC23.Name = "TxtC23"
        Me.TxtC23.Size = New System.Drawing.Size(121, 22)
        Me.TxtC23.TabIndex = 226
        Me.TxtC23.TabStop = False
        Me.TxtC23.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(263, 546)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(156, 16)
        Me.Label5.TabIndex = 225
        Me.Label5.Text = "「介紹人」儲值號碼"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label5.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(471, 143)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(62, 20)
        Me.Label7.TabIndex = 224
        Me.Label7.Text = "傳真"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC06
        '
        Me.ComboC06.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC06.FormattingEnabled = True
        Me.ComboC06.Location = New System.Drawing.Point(702, 66)
        Me.ComboC06.Name = "ComboC06"
        Me.ComboC06.Size = New System.Drawing.Size(62, 24)
        Me.ComboC06.TabIndex = 30
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(317, 91)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(121, 22)
        Me.TxtC03.TabIndex = 25
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(239, 94)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 20)
        Me.Label20.TabIndex = 220
        Me.Label20.Text = "英文名稱"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC07
        '
        Me.TxtC07.Location = New System.Drawing.Point(535, 116)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(121, 22)
        Me.TxtC07.TabIndex = 45
        '
        'TxtC09
        '
        Me.TxtC09.Location = New System.Drawing.Point(317, 116)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(121, 22)
        Me.TxtC09.TabIndex = 40
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(248, 119)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(71, 20)
        Me.Label16.TabIndex = 217
        Me.Label16.Text = "手機(二)"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(101, 67)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 5
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(652, 69)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(50, 20)
        Me.Label15.TabIndex = 215
        Me.Label15.Text = "性別"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC08
        '
        Me.TxtC08.Location = New System.Drawing.Point(101, 116)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(121, 22)
        Me.TxtC08.TabIndex = 35
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(22, 119)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 20)
        Me.Label8.TabIndex = 213
        Me.Label8.Text = "手機(一)"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(463, 118)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(70, 20)
        Me.Label6.TabIndex = 212
        Me.Label6.Text = "電話"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(101, 91)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 20
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(18, 94)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 210
        Me.Label2.Text = "顧客名稱"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = Global.DorroVia.My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdInput, Me.cmdOutput, Me.cmdDelAll, Me.ToolImage, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 265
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
        Me.ToolStripLabel1.Text = "DORROVIA"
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
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold)
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = Global.DorroVia.My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(40, 59)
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
        Me.cmdEdit.Size = New System.Drawing.Size(40, 59)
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
        Me.cmdCancel.Size = New System.Drawing.Size(40, 59)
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
        Me.cmdUpdate.Size = New System.Drawing.Size(40, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = Global.DorroVia.My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = Global.DorroVia.My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = Global.DorroVia.My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(40, 59)
        Me.cmdInput.Text = "匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將顧客資料整批匯入"
        '
        'cmdOutput
        '
        Me.cmdOutput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOutput.ForeColor = System.Drawing.Color.White
        Me.cmdOutput.Image = Global.DorroVia.My.Resources.Resources.DataIn
        Me.cmdOutput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOutput.Name = "cmdOutput"
        Me.cmdOutput.Size = New System.Drawing.Size(40, 59)
        Me.cmdOutput.Text = "匯出"
        Me.cmdOutput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdOutput.ToolTipText = "使用EXCEL將顧客資料整批匯出"
        '
        'cmdDelAll
        '
        Me.cmdDelAll.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelAll.ForeColor = System.Drawing.Color.White
        Me.cmdDelAll.Image = Global.DorroVia.My.Resources.Resources._7_27
        Me.cmdDelAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelAll.Name = "cmdDelAll"
        Me.cmdDelAll.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelAll.Text = "功能"
        Me.cmdDelAll.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdDelAll.ToolTipText = "整批刪除、合併顧客資料、發送賀卡"
        '
        'ToolImage
        '
        Me.ToolImage.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolImage.ForeColor = System.Drawing.Color.White
        Me.ToolImage.Image = Global.DorroVia.My.Resources.Resources.Pictures
        Me.ToolImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImage.Name = "ToolImage"
        Me.ToolImage.Size = New System.Drawing.Size(40, 59)
        Me.ToolImage.Text = "同步"
        Me.ToolImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = Global.DorroVia.My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 59)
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
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(896, 68)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(112, 104)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 267
        Me.PictureBox1.TabStop = False
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(290, 670)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 268
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'TxtC40
        '
        Me.TxtC40.ForeColor = System.Drawing.Color.Black
        Me.TxtC40.Location = New System.Drawing.Point(438, 264)
        Me.TxtC40.Multiline = True
        Me.TxtC40.Name = "TxtC40"
        Me.TxtC40.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC40.Size = New System.Drawing.Size(218, 46)
        Me.TxtC40.TabIndex = 110
        '
        'TxtC41
        '
        Me.TxtC41.ForeColor = System.Drawing.Color.Black
        Me.TxtC41.Location = New System.Drawing.Point(653, 264)
        Me.TxtC41.Multiline = True
        Me.TxtC41.Name = "TxtC41"
        Me.TxtC41.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC41.Size = New System.Drawing.Size(182, 46)
        Me.TxtC41.TabIndex = 115
        '
        'TxtC04
        '
        Me.TxtC04.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04.Location = New System.Drawing.Point(535, 91)
        Me.TxtC04.Mask = "0000/00/00"
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(121, 22)
        Me.TxtC04.TabIndex = 60
        Me.TxtC04.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Navy
        Me.Label22.Location = New System.Drawing.Point(224, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 19)
        Me.Label22.TabIndex = 272
        Me.Label22.Text = "有效期限"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Navy
        Me.Label23.Location = New System.Drawing.Point(511, 3)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 19)
        Me.Label23.TabIndex = 273
        Me.Label23.Text = "有效期限"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.Black
        Me.AA03.Location = New System.Drawing.Point(442, 347)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(191, 34)
        Me.AA03.TabIndex = 427
        Me.AA03.Text = "字體裡面定義"
        Me.AA03.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(664, 143)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(80, 20)
        Me.Label25.TabIndex = 428
        Me.Label25.Text = "身份類別"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC42
        '
        Me.ComboC42.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC42.FormattingEnabled = True
        Me.ComboC42.Location = New System.Drawing.Point(744, 139)
        Me.ComboC42.Name = "ComboC42"
        Me.ComboC42.Size = New System.Drawing.Size(105, 24)
        Me.ComboC42.TabIndex = 429
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(18, 243)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 20)
        Me.Label26.TabIndex = 430
        Me.Label26.Text = "聯絡地址"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC46
        '
        Me.txtC46.Location = New System.Drawing.Point(101, 240)
        Me.txtC46.Name = "txtC46"
        Me.txtC46.Size = New System.Drawing.Size(48, 22)
        Me.txtC46.TabIndex = 431
        '
        'txtC47
        '
        Me.txtC47.Location = New System.Drawing.Point(153, 240)
        Me.txtC47.Name = "txtC47"
        Me.txtC47.Size = New System.Drawing.Size(328, 22)
        Me.txtC47.TabIndex = 432
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(176, 194)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(76, 17)
        Me.Label27.TabIndex = 433
        Me.Label27.Text = "發票抬頭"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC44
        '
        Me.txtC44.Location = New System.Drawing.Point(254, 191)
        Me.txtC44.Name = "txtC44"
        Me.txtC44.Size = New System.Drawing.Size(227, 22)
        Me.txtC44.TabIndex = 434
        Me.txtC44.TabStop = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(19, 194)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 20)
        Me.Label28.TabIndex = 435
        Me.Label28.Text = "統一編號"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC43
        '
        Me.txtC43.Location = New System.Drawing.Point(101, 191)
        Me.txtC43.Name = "txtC43"
        Me.txtC43.Size = New System.Drawing.Size(74, 22)
        Me.txtC43.TabIndex = 436
        Me.txtC43.TabStop = False
        '
        'lblMsg
        '
        Me.lblMsg.BackColor = System.Drawing.Color.Transparent
        Me.lblMsg.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsg.ForeColor = System.Drawing.Color.DarkRed
        Me.lblMsg.Location = New System.Drawing.Point(607, 494)
        Me.lblMsg.Name = "lblMsg"
        Me.lblMsg.Size = New System.Drawing.Size(372, 43)
        Me.lblMsg.TabIndex = 438
        Me.lblMsg.Text = "任意列點擊二下，可查看完整記錄"
        Me.lblMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblMsg.Visible = False
        '
        'LinkC01L
        '
        Me.LinkC01L.BackColor = System.Drawing.Color.Transparent
        Me.LinkC01L.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LinkC01L.ForeColor = System.Drawing.Color.Black
        Me.LinkC01L.LinkColor = System.Drawing.Color.Navy
        Me.LinkC01L.Location = New System.Drawing.Point(98, 319)
        Me.LinkC01L.Name = "LinkC01L"
        Me.LinkC01L.Size = New System.Drawing.Size(170, 20)
        Me.LinkC01L.TabIndex = 439
        Me.LinkC01L.TabStop = True
        Me.LinkC01L.Text = "餘額:25960"
        Me.LinkC01L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC32
        '
        Me.ComboC32.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC32.FormattingEnabled = True
        Me.ComboC32.Location = New System.Drawing.Point(822, 66)
        Me.ComboC32.Name = "ComboC32"
        Me.ComboC32.Size = New System.Drawing.Size(62, 24)
        Me.ComboC32.TabIndex = 440
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(777, 69)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(45, 20)
        Me.Label30.TabIndex = 441
        Me.Label30.Text = "狀態"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2Image, Me.A01})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(-2, 424)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 77)
        Me.DataGridView2.TabIndex = 442
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G2Image"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "銷售單號"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        '
        'panDate
        '
        Me.panDate.BackColor = System.Drawing.Color.Transparent
        Me.panDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panDate.Controls.Add(Me.ComboTrack)
        Me.panDate.Controls.Add(Me.txtKW)
        Me.panDate.Controls.Add(Me.btnQry)
        Me.panDate.Controls.Add(Me.TxtDay2)
        Me.panDate.Controls.Add(Me.TxtDay1)
        Me.panDate.Controls.Add(Me.Label31)
        Me.panDate.Controls.Add(Me.Label32)
        Me.panDate.Controls.Add(Me.Label3)
        Me.panDate.ForeColor = System.Drawing.Color.Black
        Me.panDate.Location = New System.Drawing.Point(1, 497)
        Me.panDate.Name = "panDate"
        Me.panDate.Size = New System.Drawing.Size(617, 43)
        Me.panDate.TabIndex = 443
        Me.panDate.Visible = False
        '
        'ComboTrack
        '
        Me.ComboTrack.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboTrack.FormattingEnabled = True
        Me.ComboTrack.Location = New System.Drawing.Point(423, 3)
        Me.ComboTrack.Name = "ComboTrack"
        Me.ComboTrack.Size = New System.Drawing.Size(80, 24)
        Me.ComboTrack.TabIndex = 923
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(341, 4)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(76, 22)
        Me.txtKW.TabIndex = 364
        '
        'btnQry
        '
        Me.btnQry.Location = New System.Drawing.Point(509, 3)
        Me.btnQry.Name = "btnQry"
        Me.btnQry.Size = New System.Drawing.Size(95, 31)
        Me.btnQry.TabIndex = 362
        Me.btnQry.Text = "重新查詢"
        Me.btnQry.UseVisualStyleBackColor = True
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(197, 4)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(79, 22)
        Me.TxtDay2.TabIndex = 360
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(92, 4)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(79, 22)
        Me.TxtDay1.TabIndex = 359
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(-1, 3)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(87, 22)
        Me.Label31.TabIndex = 0
        Me.Label31.Text = "消費日期"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(177, 7)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(20, 19)
        Me.Label32.TabIndex = 361
        Me.Label32.Text = "~"
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(279, 3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(62, 22)
        Me.Label3.TabIndex = 363
        Me.Label3.Text = "關鍵字"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.ForeColor = System.Drawing.Color.Black
        Me.TL.LinkColor = System.Drawing.Color.Navy
        Me.TL.Location = New System.Drawing.Point(146, 45)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(72, 23)
        Me.TL.TabIndex = 444
        Me.TL.TabStop = True
        Me.TL.Text = "新增訂單"
        Me.TL.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TL1
        '
        Me.TL1.BackColor = System.Drawing.Color.Transparent
        Me.TL1.ForeColor = System.Drawing.Color.Black
        Me.TL1.LinkColor = System.Drawing.Color.Navy
        Me.TL1.Location = New System.Drawing.Point(31, 17)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(88, 24)
        Me.TL1.TabIndex = 445
        Me.TL1.TabStop = True
        Me.TL1.Text = "新增報價單"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'panC705
        '
        Me.panC705.BackColor = System.Drawing.Color.Transparent
        Me.panC705.Controls.Add(Me.TxtC37)
        Me.panC705.Controls.Add(Me.TxtC36)
        Me.panC705.Controls.Add(Me.TxtC38)
        Me.panC705.Controls.Add(Me.TxtC39)
        Me.panC705.Controls.Add(Me.Label22)
        Me.panC705.Controls.Add(Me.Label23)
        Me.panC705.Controls.Add(Me.lKC705C1)
        Me.panC705.Controls.Add(Me.lKC705C2)
        Me.panC705.ForeColor = System.Drawing.Color.Black
        Me.panC705.Location = New System.Drawing.Point(225, 315)
        Me.panC705.Name = "panC705"
        Me.panC705.Size = New System.Drawing.Size(598, 48)
        Me.panC705.TabIndex = 446
        '
        'lKC705C1
        '
        Me.lKC705C1.BackColor = System.Drawing.Color.Transparent
        Me.lKC705C1.LinkColor = System.Drawing.Color.Navy
        Me.lKC705C1.Location = New System.Drawing.Point(25, 25)
        Me.lKC705C1.Name = "lKC705C1"
        Me.lKC705C1.Size = New System.Drawing.Size(76, 19)
        Me.lKC705C1.TabIndex = 448
        Me.lKC705C1.TabStop = True
        Me.lKC705C1.Text = "會員卡號"
        Me.lKC705C1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lKC705C2
        '
        Me.lKC705C2.BackColor = System.Drawing.Color.Transparent
        Me.lKC705C2.LinkColor = System.Drawing.Color.Navy
        Me.lKC705C2.Location = New System.Drawing.Point(314, 21)
        Me.lKC705C2.Name = "lKC705C2"
        Me.lKC705C2.Size = New System.Drawing.Size(76, 24)
        Me.lKC705C2.TabIndex = 449
        Me.lKC705C2.TabStop = True
        Me.lKC705C2.Text = "貴賓卡號"
        Me.lKC705C2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lKC705c3
        '
        Me.lKC705c3.BackColor = System.Drawing.Color.Transparent
        Me.lKC705c3.ForeColor = System.Drawing.Color.Black
        Me.lKC705c3.LinkColor = System.Drawing.Color.Navy
        Me.lKC705c3.Location = New System.Drawing.Point(23, 340)
        Me.lKC705c3.Name = "lKC705c3"
        Me.lKC705c3.Size = New System.Drawing.Size(72, 23)
        Me.lKC705c3.TabIndex = 447
        Me.lKC705c3.TabStop = True
        Me.lKC705c3.Text = "儲值號碼"
        Me.lKC705c3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKCost
        '
        Me.LKCost.BackColor = System.Drawing.Color.Transparent
        Me.LKCost.LinkColor = System.Drawing.Color.DarkRed
        Me.LKCost.Location = New System.Drawing.Point(840, 190)
        Me.LKCost.Name = "LKCost"
        Me.LKCost.Size = New System.Drawing.Size(93, 23)
        Me.LKCost.TabIndex = 448
        Me.LKCost.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle22.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle22.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle22
        Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView3.Location = New System.Drawing.Point(1, 424)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(158, 83)
        Me.DataGridView3.TabIndex = 449
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 3000
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSG.ForeColor = System.Drawing.Color.Black
        Me.LabelMSG.Location = New System.Drawing.Point(442, 313)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(190, 31)
        Me.LabelMSG.TabIndex = 457
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'LKT1
        '
        Me.LKT1.BackColor = System.Drawing.Color.Transparent
        Me.LKT1.LinkColor = System.Drawing.Color.Navy
        Me.LKT1.Location = New System.Drawing.Point(226, 115)
        Me.LKT1.Name = "LKT1"
        Me.LKT1.Size = New System.Drawing.Size(21, 23)
        Me.LKT1.TabIndex = 458
        Me.LKT1.TabStop = True
        Me.LKT1.Text = "訊"
        Me.LKT1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKT2
        '
        Me.LKT2.BackColor = System.Drawing.Color.Transparent
        Me.LKT2.LinkColor = System.Drawing.Color.Navy
        Me.LKT2.Location = New System.Drawing.Point(444, 115)
        Me.LKT2.Name = "LKT2"
        Me.LKT2.Size = New System.Drawing.Size(21, 23)
        Me.LKT2.TabIndex = 459
        Me.LKT2.TabStop = True
        Me.LKT2.Text = "訊"
        Me.LKT2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC54
        '
        Me.TxtC54.Location = New System.Drawing.Point(702, 215)
        Me.TxtC54.Name = "TxtC54"
        Me.TxtC54.Size = New System.Drawing.Size(91, 22)
        Me.TxtC54.TabIndex = 463
        Me.TxtC54.TabStop = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(487, 217)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 20)
        Me.Label17.TabIndex = 462
        Me.Label17.Text = "建立人"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC55
        '
        Me.txtC55.Location = New System.Drawing.Point(702, 240)
        Me.txtC55.Name = "txtC55"
        Me.txtC55.Size = New System.Drawing.Size(91, 22)
        Me.txtC55.TabIndex = 461
        Me.txtC55.TabStop = False
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(487, 242)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 20)
        Me.Label18.TabIndex = 460
        Me.Label18.Text = "修改人"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC52
        '
        Me.txtC52.Location = New System.Drawing.Point(550, 215)
        Me.txtC52.Name = "txtC52"
        Me.txtC52.Size = New System.Drawing.Size(146, 22)
        Me.txtC52.TabIndex = 464
        Me.txtC52.Text = "2012/01/01  HH:mm:ss"
        '
        'txtC53
        '
        Me.txtC53.Location = New System.Drawing.Point(550, 240)
        Me.txtC53.Name = "txtC53"
        Me.txtC53.Size = New System.Drawing.Size(146, 22)
        Me.txtC53.TabIndex = 465
        Me.txtC53.Text = "2012/01/01  HH:mm:ss"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3500
        '
        'LKE1
        '
        Me.LKE1.BackColor = System.Drawing.Color.Transparent
        Me.LKE1.LinkColor = System.Drawing.Color.Navy
        Me.LKE1.Location = New System.Drawing.Point(445, 137)
        Me.LKE1.Name = "LKE1"
        Me.LKE1.Size = New System.Drawing.Size(21, 23)
        Me.LKE1.TabIndex = 466
        Me.LKE1.TabStop = True
        Me.LKE1.Text = "E"
        Me.LKE1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKC35
        '
        Me.LKC35.BackColor = System.Drawing.Color.Transparent
        Me.LKC35.ForeColor = System.Drawing.Color.Black
        Me.LKC35.LinkColor = System.Drawing.Color.Navy
        Me.LKC35.Location = New System.Drawing.Point(664, 194)
        Me.LKC35.Name = "LKC35"
        Me.LKC35.Size = New System.Drawing.Size(79, 20)
        Me.LKC35.TabIndex = 467
        Me.LKC35.TabStop = True
        Me.LKC35.Text = "累計消費"
        Me.LKC35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelMSG2
        '
        Me.LabelMSG2.AutoSize = True
        Me.LabelMSG2.BackColor = System.Drawing.Color.Gainsboro
        Me.LabelMSG2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSG2.ForeColor = System.Drawing.Color.Red
        Me.LabelMSG2.Location = New System.Drawing.Point(101, 362)
        Me.LabelMSG2.Name = "LabelMSG2"
        Me.LabelMSG2.Size = New System.Drawing.Size(122, 20)
        Me.LabelMSG2.TabIndex = 468
        Me.LabelMSG2.Text = "請輸入儲值號碼"
        Me.LabelMSG2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabelMSG2.Visible = False
        '
        'TimerMSG2
        '
        Me.TimerMSG2.Interval = 5000
        '
        'LKC42
        '
        Me.LKC42.BackColor = System.Drawing.Color.Transparent
        Me.LKC42.LinkColor = System.Drawing.Color.Navy
        Me.LKC42.Location = New System.Drawing.Point(851, 140)
        Me.LKC42.Name = "LKC42"
        Me.LKC42.Size = New System.Drawing.Size(45, 23)
        Me.LKC42.TabIndex = 469
        Me.LKC42.TabStop = True
        Me.LKC42.Text = "新增"
        Me.LKC42.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.Location = New System.Drawing.Point(225, 63)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(189, 19)
        Me.Labelmsg3.TabIndex = 470
        Me.Labelmsg3.Text = "請按【查詢】或【新增】"
        Me.Labelmsg3.Visible = False
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'LabelCUSID
        '
        Me.LabelCUSID.BackColor = System.Drawing.Color.Transparent
        Me.LabelCUSID.ForeColor = System.Drawing.Color.Black
        Me.LabelCUSID.Location = New System.Drawing.Point(18, 70)
        Me.LabelCUSID.Name = "LabelCUSID"
        Me.LabelCUSID.Size = New System.Drawing.Size(80, 20)
        Me.LabelCUSID.TabIndex = 209
        Me.LabelCUSID.Text = "顧客代碼"
        Me.LabelCUSID.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LinkLabelCusid
        '
        Me.LinkLabelCusid.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelCusid.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelCusid.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelCusid.Location = New System.Drawing.Point(15, 65)
        Me.LinkLabelCusid.Name = "LinkLabelCusid"
        Me.LinkLabelCusid.Size = New System.Drawing.Size(83, 24)
        Me.LinkLabelCusid.TabIndex = 917
        Me.LinkLabelCusid.TabStop = True
        Me.LinkLabelCusid.Text = "顧客代碼"
        Me.LinkLabelCusid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelCusid.Visible = False
        '
        'lblC61
        '
        Me.lblC61.BackColor = System.Drawing.Color.Transparent
        Me.lblC61.ForeColor = System.Drawing.Color.Black
        Me.lblC61.Location = New System.Drawing.Point(486, 192)
        Me.lblC61.Name = "lblC61"
        Me.lblC61.Size = New System.Drawing.Size(62, 20)
        Me.lblC61.TabIndex = 918
        Me.lblC61.Text = "營業稅"
        Me.lblC61.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC61
        '
        Me.ComboC61.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC61.FormattingEnabled = True
        Me.ComboC61.Location = New System.Drawing.Point(550, 190)
        Me.ComboC61.Name = "ComboC61"
        Me.ComboC61.Size = New System.Drawing.Size(106, 24)
        Me.ComboC61.TabIndex = 919
        '
        'LabelC501
        '
        Me.LabelC501.BackColor = System.Drawing.Color.Transparent
        Me.LabelC501.ForeColor = System.Drawing.Color.Black
        Me.LabelC501.Location = New System.Drawing.Point(837, 262)
        Me.LabelC501.Name = "LabelC501"
        Me.LabelC501.Size = New System.Drawing.Size(142, 20)
        Me.LabelC501.TabIndex = 920
        Me.LabelC501.Text = "帳款未收提醒:"
        Me.LabelC501.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelC502
        '
        Me.LabelC502.BackColor = System.Drawing.Color.Transparent
        Me.LabelC502.ForeColor = System.Drawing.Color.Black
        Me.LabelC502.Location = New System.Drawing.Point(837, 287)
        Me.LabelC502.Name = "LabelC502"
        Me.LabelC502.Size = New System.Drawing.Size(58, 20)
        Me.LabelC502.TabIndex = 921
        Me.LabelC502.Text = "交易後"
        Me.LabelC502.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC50
        '
        Me.ComboC50.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC50.FormattingEnabled = True
        Me.ComboC50.Location = New System.Drawing.Point(892, 283)
        Me.ComboC50.Name = "ComboC50"
        Me.ComboC50.Size = New System.Drawing.Size(80, 24)
        Me.ComboC50.TabIndex = 922
        '
        'LabelC503
        '
        Me.LabelC503.BackColor = System.Drawing.Color.Transparent
        Me.LabelC503.ForeColor = System.Drawing.Color.Black
        Me.LabelC503.Location = New System.Drawing.Point(976, 287)
        Me.LabelC503.Name = "LabelC503"
        Me.LabelC503.Size = New System.Drawing.Size(50, 20)
        Me.LabelC503.TabIndex = 923
        Me.LabelC503.Text = "提醒"
        Me.LabelC503.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TimerMSG4
        '
        Me.TimerMSG4.Interval = 5500
        '
        'LabMsg
        '
        Me.LabMsg.BackColor = System.Drawing.Color.Gainsboro
        Me.LabMsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabMsg.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabMsg.ForeColor = System.Drawing.Color.Navy
        Me.LabMsg.Location = New System.Drawing.Point(799, 215)
        Me.LabMsg.Name = "LabMsg"
        Me.LabMsg.Size = New System.Drawing.Size(209, 45)
        Me.LabMsg.TabIndex = 925
        Me.LabMsg.Text = "顧客消費訊息"
        Me.LabMsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtYear
        '
        Me.TxtYear.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtYear.Location = New System.Drawing.Point(657, 91)
        Me.TxtYear.Name = "TxtYear"
        Me.TxtYear.Size = New System.Drawing.Size(37, 22)
        Me.TxtYear.TabIndex = 926
        Me.TxtYear.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'DataGridView7
        '
        Me.DataGridView7.AllowUserToAddRows = False
        Me.DataGridView7.AllowUserToDeleteRows = False
        Me.DataGridView7.AllowUserToResizeRows = False
        Me.DataGridView7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G7Image, Me.G7A01, Me.C01, Me.C12, Me.C02, Me.C02N, Me.C05, Me.C06, Me.C07, Me.C11, Me.SC, Me.A02})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView7.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView7.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView7.Location = New System.Drawing.Point(0, 424)
        Me.DataGridView7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView7.MultiSelect = False
        Me.DataGridView7.Name = "DataGridView7"
        Me.DataGridView7.ReadOnly = True
        Me.DataGridView7.RowTemplate.Height = 24
        Me.DataGridView7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView7.Size = New System.Drawing.Size(962, 77)
        Me.DataGridView7.TabIndex = 927
        Me.DataGridView7.Visible = False
        '
        'G7Image
        '
        Me.G7Image.DataPropertyName = "G7Image"
        Me.G7Image.HeaderText = "G7Image"
        Me.G7Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G7Image.Name = "G7Image"
        Me.G7Image.ReadOnly = True
        '
        'G7A01
        '
        Me.G7A01.DataPropertyName = "G7A01"
        Me.G7A01.HeaderText = "銷售單號"
        Me.G7A01.Name = "G7A01"
        Me.G7A01.ReadOnly = True
        Me.G7A01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G7A01.Width = 78
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "消費日期"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'C12
        '
        Me.C12.DataPropertyName = "C12"
        Me.C12.HeaderText = "消費金額"
        Me.C12.Name = "C12"
        Me.C12.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "銷售項目"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'C02N
        '
        Me.C02N.DataPropertyName = "C02N"
        Me.C02N.HeaderText = "名稱"
        Me.C02N.Name = "C02N"
        Me.C02N.ReadOnly = True
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "應追蹤日"
        Me.C05.Name = "C05"
        Me.C05.ReadOnly = True
        Me.C05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C05.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "已追蹤"
        Me.C06.Name = "C06"
        Me.C06.ReadOnly = True
        '
        'C07
        '
        Me.C07.DataPropertyName = "C07"
        Me.C07.HeaderText = "追蹤備註"
        Me.C07.Name = "C07"
        Me.C07.ReadOnly = True
        '
        'C11
        '
        Me.C11.DataPropertyName = "C11"
        Me.C11.HeaderText = "追蹤日"
        Me.C11.Name = "C11"
        Me.C11.ReadOnly = True
        '
        'SC
        '
        Me.SC.DataPropertyName = "SC"
        Me.SC.HeaderText = "來源"
        Me.SC.Name = "SC"
        Me.SC.ReadOnly = True
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        Me.A02.HeaderText = "序號"
        Me.A02.Name = "A02"
        Me.A02.ReadOnly = True
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.Button3)
        Me.panOut1.Controls.Add(Me.Button1)
        Me.panOut1.Controls.Add(Me.Button2)
        Me.panOut1.Controls.Add(Me.Button4)
        Me.panOut1.Location = New System.Drawing.Point(653, 519)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(289, 165)
        Me.panOut1.TabIndex = 929
        Me.panOut1.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(14, 84)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(104, 52)
        Me.Button3.TabIndex = 561
        Me.Button3.Text = "生日賀卡自動發送"
        Me.Button3.UseVisualStyleBackColor = False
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
        Me.Button1.Location = New System.Drawing.Point(124, 19)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 48)
        Me.Button1.TabIndex = 560
        Me.Button1.Text = "顧客合併"
        Me.Button1.UseVisualStyleBackColor = False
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
        Me.Button2.Location = New System.Drawing.Point(242, 0)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(43, 30)
        Me.Button2.TabIndex = 559
        Me.Button2.Text = "X"
        Me.Button2.UseVisualStyleBackColor = False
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
        Me.Button4.Location = New System.Drawing.Point(12, 19)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(106, 48)
        Me.Button4.TabIndex = 354
        Me.Button4.Text = "整批刪除"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'LinkLabOrder
        '
        Me.LinkLabOrder.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabOrder.ForeColor = System.Drawing.Color.Black
        Me.LinkLabOrder.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabOrder.Location = New System.Drawing.Point(146, 73)
        Me.LinkLabOrder.Name = "LinkLabOrder"
        Me.LinkLabOrder.Size = New System.Drawing.Size(72, 23)
        Me.LinkLabOrder.TabIndex = 930
        Me.LinkLabOrder.TabStop = True
        Me.LinkLabOrder.Text = "所屬訂單"
        Me.LinkLabOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabQun
        '
        Me.LinkLabQun.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabQun.ForeColor = System.Drawing.Color.Black
        Me.LinkLabQun.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabQun.Location = New System.Drawing.Point(31, 49)
        Me.LinkLabQun.Name = "LinkLabQun"
        Me.LinkLabQun.Size = New System.Drawing.Size(88, 23)
        Me.LinkLabQun.TabIndex = 931
        Me.LinkLabQun.TabStop = True
        Me.LinkLabQun.Text = "所屬報價單"
        Me.LinkLabQun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabSale
        '
        Me.LinkLabSale.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabSale.ForeColor = System.Drawing.Color.Black
        Me.LinkLabSale.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabSale.Location = New System.Drawing.Point(146, 18)
        Me.LinkLabSale.Name = "LinkLabSale"
        Me.LinkLabSale.Size = New System.Drawing.Size(72, 23)
        Me.LinkLabSale.TabIndex = 932
        Me.LinkLabSale.TabStop = True
        Me.LinkLabSale.Text = "新增銷單"
        Me.LinkLabSale.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC59
        '
        Me.TxtC59.Location = New System.Drawing.Point(806, 91)
        Me.TxtC59.Name = "TxtC59"
        Me.TxtC59.Size = New System.Drawing.Size(78, 22)
        Me.TxtC59.TabIndex = 933
        Me.TxtC59.Text = "/97DZ4BX"
        '
        'labC59
        '
        Me.labC59.BackColor = System.Drawing.Color.Transparent
        Me.labC59.ForeColor = System.Drawing.Color.Black
        Me.labC59.Location = New System.Drawing.Point(694, 93)
        Me.labC59.Name = "labC59"
        Me.labC59.Size = New System.Drawing.Size(110, 20)
        Me.labC59.TabIndex = 934
        Me.labC59.Text = "手機載具號碼"
        Me.labC59.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC57
        '
        Me.ComboC57.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC57.FormattingEnabled = True
        Me.ComboC57.Location = New System.Drawing.Point(101, 165)
        Me.ComboC57.Name = "ComboC57"
        Me.ComboC57.Size = New System.Drawing.Size(121, 24)
        Me.ComboC57.TabIndex = 936
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(12, 167)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 20)
        Me.Label1.TabIndex = 935
        Me.Label1.Text = "收款方式"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panOut2
        '
        Me.panOut2.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.panOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut2.Controls.Add(Me.LinkLabel1)
        Me.panOut2.Controls.Add(Me.Button7)
        Me.panOut2.Controls.Add(Me.LinkLabSale)
        Me.panOut2.Controls.Add(Me.TL1)
        Me.panOut2.Controls.Add(Me.TL)
        Me.panOut2.Controls.Add(Me.LinkLabOrder)
        Me.panOut2.Controls.Add(Me.LinkLabQun)
        Me.panOut2.Location = New System.Drawing.Point(870, 403)
        Me.panOut2.Name = "panOut2"
        Me.panOut2.Size = New System.Drawing.Size(289, 165)
        Me.panOut2.TabIndex = 930
        Me.panOut2.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(107, 135)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(177, 23)
        Me.LinkLabel1.TabIndex = 933
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "銷售/訂單列印格式設定"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(242, 0)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(43, 30)
        Me.Button7.TabIndex = 559
        Me.Button7.Text = "X"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(870, 338)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(120, 30)
        Me.Button5.TabIndex = 937
        Me.Button5.TabStop = False
        Me.Button5.Text = "單據相關"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'LinkC01_積點
        '
        Me.LinkC01_積點.BackColor = System.Drawing.Color.Transparent
        Me.LinkC01_積點.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LinkC01_積點.ForeColor = System.Drawing.Color.Black
        Me.LinkC01_積點.LinkColor = System.Drawing.Color.Navy
        Me.LinkC01_積點.Location = New System.Drawing.Point(496, 167)
        Me.LinkC01_積點.Name = "LinkC01_積點"
        Me.LinkC01_積點.Size = New System.Drawing.Size(223, 20)
        Me.LinkC01_積點.TabIndex = 938
        Me.LinkC01_積點.TabStop = True
        Me.LinkC01_積點.Text = "積點:25960"
        Me.LinkC01_積點.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.DorroVia.My.Resources.Resources.bg1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.ComboC63)
        Me.Panel1.Controls.Add(Me.LabC63)
        Me.Panel1.Controls.Add(Me.Button6)
        Me.Panel1.Location = New System.Drawing.Point(37, 555)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(289, 165)
        Me.Panel1.TabIndex = 931
        Me.Panel1.Visible = False
        '
        'Button8
        '
        Me.Button8.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(205, 133)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(65, 23)
        Me.Button8.TabIndex = 565
        Me.Button8.TabStop = False
        Me.Button8.Text = "儲存關閉"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboC64)
        Me.GroupBox1.Controls.Add(Me.LabC64)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 64)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(267, 63)
        Me.GroupBox1.TabIndex = 564
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "列印內容"
        '
        'ComboC64
        '
        Me.ComboC64.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC64.FormattingEnabled = True
        Me.ComboC64.Location = New System.Drawing.Point(78, 23)
        Me.ComboC64.Name = "ComboC64"
        Me.ComboC64.Size = New System.Drawing.Size(108, 24)
        Me.ComboC64.TabIndex = 563
        '
        'LabC64
        '
        Me.LabC64.BackColor = System.Drawing.Color.Transparent
        Me.LabC64.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC64.ForeColor = System.Drawing.Color.Black
        Me.LabC64.Location = New System.Drawing.Point(3, 26)
        Me.LabC64.Name = "LabC64"
        Me.LabC64.Size = New System.Drawing.Size(72, 21)
        Me.LabC64.TabIndex = 562
        Me.LabC64.Text = "金額顯示"
        Me.LabC64.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(83, 37)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(190, 24)
        Me.ComboC63.TabIndex = 560
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(3, 38)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(72, 21)
        Me.LabC63.TabIndex = 561
        Me.LabC63.Text = "列印格式"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(242, 0)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(43, 30)
        Me.Button6.TabIndex = 559
        Me.Button6.Text = "X"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'ComboC65
        '
        Me.ComboC65.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC65.FormattingEnabled = True
        Me.ComboC65.Location = New System.Drawing.Point(319, 164)
        Me.ComboC65.Name = "ComboC65"
        Me.ComboC65.Size = New System.Drawing.Size(162, 24)
        Me.ComboC65.TabIndex = 939
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(239, 168)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 20)
        Me.Label14.TabIndex = 940
        Me.Label14.Text = "物流方式"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmCusomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.ComboC65)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LinkC01_積點)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.panOut2)
        Me.Controls.Add(Me.ComboC57)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.LabelMSG)
        Me.Controls.Add(Me.TxtC59)
        Me.Controls.Add(Me.labC59)
        Me.Controls.Add(Me.LabelMSG2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.lKC705c3)
        Me.Controls.Add(Me.TxtYear)
        Me.Controls.Add(Me.LabMsg)
        Me.Controls.Add(Me.LKCost)
        Me.Controls.Add(Me.LabelC503)
        Me.Controls.Add(Me.ComboC50)
        Me.Controls.Add(Me.LabelC502)
        Me.Controls.Add(Me.LabelC501)
        Me.Controls.Add(Me.txtC44)
        Me.Controls.Add(Me.ComboC61)
        Me.Controls.Add(Me.lblC61)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.LKC42)
        Me.Controls.Add(Me.LKC35)
        Me.Controls.Add(Me.LKE1)
        Me.Controls.Add(Me.txtC53)
        Me.Controls.Add(Me.txtC52)
        Me.Controls.Add(Me.txtC47)
        Me.Controls.Add(Me.TxtC54)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtC55)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtC35)
        Me.Controls.Add(Me.lblC35)
        Me.Controls.Add(Me.LKT2)
        Me.Controls.Add(Me.LKT1)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.panDate)
        Me.Controls.Add(Me.TxtC15)
        Me.Controls.Add(Me.ComboC32)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.lblMsg)
        Me.Controls.Add(Me.txtC43)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.txtC46)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.ComboC42)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.TxtC41)
        Me.Controls.Add(Me.TxtC40)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtC23TL)
        Me.Controls.Add(Me.cmdShowCard)
        Me.Controls.Add(Me.TxtC17)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtC20)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtC26)
        Me.Controls.Add(Me.TxtC33)
        Me.Controls.Add(Me.ComboC24)
        Me.Controls.Add(Me.TxtC22)
        Me.Controls.Add(Me.TxtC27)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtC19)
        Me.Controls.Add(Me.TxtC041)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC23)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.TxtC09)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.DataGridView6)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.DataGridView5)
        Me.Controls.Add(Me.panC705)
        Me.Controls.Add(Me.LinkC01L)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.LinkLabelCusid)
        Me.Controls.Add(Me.LabelCUSID)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.DataGridView7)
        Me.Controls.Add(Me.DataGridView4)
        Me.Controls.Add(Me.ComboC06)
        Me.Controls.Add(Me.Label15)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmCusomer"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客資料"
        CType(Me.DataGridView6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panDate.ResumeLayout(False)
        Me.panDate.PerformLayout()
        Me.panC705.ResumeLayout(False)
        Me.panC705.PerformLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOut1.ResumeLayout(False)
        Me.panOut2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
