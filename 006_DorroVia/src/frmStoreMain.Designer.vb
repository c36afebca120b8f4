Partial Class frmStoreMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.LabC1 = New System.Windows.Forms.Label()
        Me.lblPname_A = New System.Windows.Forms.LinkLabel()
        Me.LabC4 = New System.Windows.Forms.Label()
        Me.txtPhoto_A = New System.Windows.Forms.TextBox()
        Me.LKPID_A = New System.Windows.Forms.LinkLabel()
        Me.PicItem_A = New System.Windows.Forms.PictureBox()
        Me.TxtC31 = New System.Windows.Forms.TextBox()
        Me.LabC3 = New System.Windows.Forms.Label()
        Me.LabC5 = New System.Windows.Forms.Label()
        Me.DataRepeater2 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.LabB4_1 = New System.Windows.Forms.Label()
        Me.LabB2_1 = New System.Windows.Forms.Label()
        Me.LabB5_1 = New System.Windows.Forms.Label()
        Me.LabB1_1 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.lblB2_1 = New System.Windows.Forms.Label()
        Me.lblB4_1 = New System.Windows.Forms.Label()
        Me.LabB3_1 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lblB3_1 = New System.Windows.Forms.Label()
        Me.lblB5_1 = New System.Windows.Forms.Label()
        Me.lblB1_1 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.lblB2 = New System.Windows.Forms.Label()
        Me.lblB4 = New System.Windows.Forms.Label()
        Me.LabB4 = New System.Windows.Forms.Label()
        Me.LabB3 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblB3 = New System.Windows.Forms.Label()
        Me.lblB5 = New System.Windows.Forms.Label()
        Me.lblB1 = New System.Windows.Forms.Label()
        Me.LabB2 = New System.Windows.Forms.Label()
        Me.LabB5 = New System.Windows.Forms.Label()
        Me.LabB1 = New System.Windows.Forms.Label()
        Me.lblWHN = New System.Windows.Forms.Label()
        Me.lblWHN_ID = New System.Windows.Forms.Label()
        Me.DataRepeater3 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.lblC3_1 = New System.Windows.Forms.Label()
        Me.lblC2_1 = New System.Windows.Forms.Label()
        Me.lblC1_1 = New System.Windows.Forms.Label()
        Me.lblC5 = New System.Windows.Forms.Label()
        Me.lblC4 = New System.Windows.Forms.Label()
        Me.lblC3 = New System.Windows.Forms.Label()
        Me.lblC2 = New System.Windows.Forms.Label()
        Me.lblC1 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LabC2 = New System.Windows.Forms.Label()
        Me.LKPID = New System.Windows.Forms.LinkLabel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtD2 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.lblOutD = New System.Windows.Forms.Label()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.lblloading = New System.Windows.Forms.Label()
        Me.Label_SHOW = New System.Windows.Forms.Label()
        Me.Label_SHOW_ID = New System.Windows.Forms.Label()
        Me.lkC137 = New System.Windows.Forms.LinkLabel()
        Me.LabA2 = New System.Windows.Forms.Label()
        Me.ComboLym = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lkSort = New System.Windows.Forms.LinkLabel()
        Me.btnQry = New System.Windows.Forms.Button()
        Me.ComboC137 = New System.Windows.Forms.ComboBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.ComboSort = New System.Windows.Forms.ComboBox()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.ComboSaleType = New System.Windows.Forms.ComboBox()
        Me.lblC02 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.LabelTYPE = New System.Windows.Forms.Label()
        Me.Comboymd = New System.Windows.Forms.ComboBox()
        Me.LabWarehouse = New System.Windows.Forms.Label()
        Me.lblA3 = New System.Windows.Forms.Label()
        Me.LabA3 = New System.Windows.Forms.Label()
        Me.TextA01 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.lblA2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.lblA1 = New System.Windows.Forms.Label()
        Me.lblA4 = New System.Windows.Forms.Label()
        Me.txtA01 = New System.Windows.Forms.TextBox()
        Me.lblA5 = New System.Windows.Forms.Label()
        Me.LabA5 = New System.Windows.Forms.Label()
        Me.lblEMonth = New System.Windows.Forms.Label()
        Me.lblSMonth = New System.Windows.Forms.Label()
        Me.lblPname = New System.Windows.Forms.Label()
        Me.DataRepeater1 = New Microsoft.VisualBasic.PowerPacks.DataRepeater()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LabA3_1 = New System.Windows.Forms.Label()
        Me.LabA5_1 = New System.Windows.Forms.Label()
        Me.LabA4_1 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.LabA1_1 = New System.Windows.Forms.Label()
        Me.lblA1_1 = New System.Windows.Forms.Label()
        Me.lblA4_1 = New System.Windows.Forms.Label()
        Me.LabA2_1 = New System.Windows.Forms.Label()
        Me.LabA43 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabA1 = New System.Windows.Forms.Label()
        Me.lblA3_1 = New System.Windows.Forms.Label()
        Me.lblA2_1 = New System.Windows.Forms.Label()
        Me.lblA5_1 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        CType(Me.PicItem_A, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DataRepeater2.ItemTemplate.SuspendLayout()
        Me.DataRepeater2.SuspendLayout()
        Me.DataRepeater3.ItemTemplate.SuspendLayout()
        Me.DataRepeater3.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOut.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.DataRepeater1.ItemTemplate.SuspendLayout()
        Me.DataRepeater1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LabC1
        '
        Me.LabC1.ForeColor = System.Drawing.Color.Black
        Me.LabC1.Location = New System.Drawing.Point(12, 222)
        Me.LabC1.Name = "LabC1"
        Me.LabC1.Size = New System.Drawing.Size(97, 25)
        Me.LabC1.TabIndex = 12
        Me.LabC1.Text = "銷售量/佔比:"
        Me.LabC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'LabC4
        '
        Me.LabC4.ForeColor = System.Drawing.Color.Black
        Me.LabC4.Location = New System.Drawing.Point(12, 304)
        Me.LabC4.Name = "LabC4"
        Me.LabC4.Size = New System.Drawing.Size(97, 25)
        Me.LabC4.TabIndex = 16
        Me.LabC4.Text = "目前缺貨:"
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
        'TxtC31
        '
        Me.TxtC31.ForeColor = System.Drawing.Color.Black
        Me.TxtC31.Location = New System.Drawing.Point(172, 618)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(67, 22)
        Me.TxtC31.TabIndex = 560
        Me.TxtC31.TabStop = False
        Me.TxtC31.Visible = False
        '
        'LabC3
        '
        Me.LabC3.ForeColor = System.Drawing.Color.Black
        Me.LabC3.Location = New System.Drawing.Point(12, 277)
        Me.LabC3.Name = "LabC3"
        Me.LabC3.Size = New System.Drawing.Size(97, 25)
        Me.LabC3.TabIndex = 15
        Me.LabC3.Text = "毛利/毛利率:"
        Me.LabC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC5
        '
        Me.LabC5.ForeColor = System.Drawing.Color.Black
        Me.LabC5.Location = New System.Drawing.Point(12, 329)
        Me.LabC5.Name = "LabC5"
        Me.LabC5.Size = New System.Drawing.Size(97, 25)
        Me.LabC5.TabIndex = 280
        Me.LabC5.Text = "建議補貨量:"
        Me.LabC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB4_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB2_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB5_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB1_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label30)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label31)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label32)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label33)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB2_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB4_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB3_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label19)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB3_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB5_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB1_1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label29)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB2)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB4)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB4)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB3)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.Label12)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB3)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB5)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblB1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB2)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB5)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.LabB1)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblWHN)
        Me.DataRepeater2.ItemTemplate.Controls.Add(Me.lblWHN_ID)
        Me.DataRepeater2.ItemTemplate.Size = New System.Drawing.Size(325, 178)
        Me.DataRepeater2.LayoutStyle = Microsoft.VisualBasic.PowerPacks.DataRepeaterLayoutStyles.Horizontal
        Me.DataRepeater2.Location = New System.Drawing.Point(361, 87)
        Me.DataRepeater2.Name = "DataRepeater2"
        Me.DataRepeater2.SelectionColor = System.Drawing.Color.LightGray
        Me.DataRepeater2.Size = New System.Drawing.Size(635, 186)
        Me.DataRepeater2.TabIndex = 566
        Me.DataRepeater2.Text = "DataRepeater2"
        '
        'LabB4_1
        '
        Me.LabB4_1.ForeColor = System.Drawing.Color.Black
        Me.LabB4_1.Location = New System.Drawing.Point(160, 104)
        Me.LabB4_1.Name = "LabB4_1"
        Me.LabB4_1.Size = New System.Drawing.Size(88, 25)
        Me.LabB4_1.TabIndex = 287
        Me.LabB4_1.Text = "上期比："
        Me.LabB4_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB2_1
        '
        Me.LabB2_1.ForeColor = System.Drawing.Color.Black
        Me.LabB2_1.Location = New System.Drawing.Point(160, 53)
        Me.LabB2_1.Name = "LabB2_1"
        Me.LabB2_1.Size = New System.Drawing.Size(88, 25)
        Me.LabB2_1.TabIndex = 279
        Me.LabB2_1.Text = "上期比："
        Me.LabB2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB5_1
        '
        Me.LabB5_1.ForeColor = System.Drawing.Color.Black
        Me.LabB5_1.Location = New System.Drawing.Point(160, 129)
        Me.LabB5_1.Name = "LabB5_1"
        Me.LabB5_1.Size = New System.Drawing.Size(88, 25)
        Me.LabB5_1.TabIndex = 278
        Me.LabB5_1.Text = "上期比："
        Me.LabB5_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB1_1
        '
        Me.LabB1_1.ForeColor = System.Drawing.Color.Black
        Me.LabB1_1.Location = New System.Drawing.Point(161, 29)
        Me.LabB1_1.Name = "LabB1_1"
        Me.LabB1_1.Size = New System.Drawing.Size(88, 25)
        Me.LabB1_1.TabIndex = 277
        Me.LabB1_1.Text = "上期比："
        Me.LabB1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label30
        '
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(296, 53)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(22, 25)
        Me.Label30.TabIndex = 292
        Me.Label30.Text = "%"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(296, 28)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(22, 25)
        Me.Label31.TabIndex = 291
        Me.Label31.Text = "%"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(296, 130)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(22, 25)
        Me.Label32.TabIndex = 290
        Me.Label32.Text = "%"
        Me.Label32.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.Location = New System.Drawing.Point(296, 103)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(22, 25)
        Me.Label33.TabIndex = 289
        Me.Label33.Text = "%"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB2_1
        '
        Me.lblB2_1.ForeColor = System.Drawing.Color.Black
        Me.lblB2_1.Location = New System.Drawing.Point(231, 53)
        Me.lblB2_1.Name = "lblB2_1"
        Me.lblB2_1.Size = New System.Drawing.Size(68, 25)
        Me.lblB2_1.TabIndex = 283
        Me.lblB2_1.Text = "100.00"
        Me.lblB2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB4_1
        '
        Me.lblB4_1.ForeColor = System.Drawing.Color.Black
        Me.lblB4_1.Location = New System.Drawing.Point(231, 104)
        Me.lblB4_1.Name = "lblB4_1"
        Me.lblB4_1.Size = New System.Drawing.Size(68, 25)
        Me.lblB4_1.TabIndex = 288
        Me.lblB4_1.Text = "100"
        Me.lblB4_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB3_1
        '
        Me.LabB3_1.ForeColor = System.Drawing.Color.Black
        Me.LabB3_1.Location = New System.Drawing.Point(160, 78)
        Me.LabB3_1.Name = "LabB3_1"
        Me.LabB3_1.Size = New System.Drawing.Size(88, 25)
        Me.LabB3_1.TabIndex = 280
        Me.LabB3_1.Text = "上期比："
        Me.LabB3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label19
        '
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(295, 78)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(22, 25)
        Me.Label19.TabIndex = 285
        Me.Label19.Text = "%"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB3_1
        '
        Me.lblB3_1.ForeColor = System.Drawing.Color.Black
        Me.lblB3_1.Location = New System.Drawing.Point(231, 78)
        Me.lblB3_1.Name = "lblB3_1"
        Me.lblB3_1.Size = New System.Drawing.Size(68, 25)
        Me.lblB3_1.TabIndex = 284
        Me.lblB3_1.Text = "100"
        Me.lblB3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB5_1
        '
        Me.lblB5_1.ForeColor = System.Drawing.Color.Black
        Me.lblB5_1.Location = New System.Drawing.Point(231, 129)
        Me.lblB5_1.Name = "lblB5_1"
        Me.lblB5_1.Size = New System.Drawing.Size(68, 25)
        Me.lblB5_1.TabIndex = 282
        Me.lblB5_1.Text = "100"
        Me.lblB5_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB1_1
        '
        Me.lblB1_1.ForeColor = System.Drawing.Color.Black
        Me.lblB1_1.Location = New System.Drawing.Point(231, 29)
        Me.lblB1_1.Name = "lblB1_1"
        Me.lblB1_1.Size = New System.Drawing.Size(68, 25)
        Me.lblB1_1.TabIndex = 281
        Me.lblB1_1.Text = "100"
        Me.lblB1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(190, 42)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(84, 29)
        Me.Label29.TabIndex = 286
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label29.Visible = False
        '
        'lblB2
        '
        Me.lblB2.ForeColor = System.Drawing.Color.Black
        Me.lblB2.Location = New System.Drawing.Point(78, 52)
        Me.lblB2.Name = "lblB2"
        Me.lblB2.Size = New System.Drawing.Size(79, 25)
        Me.lblB2.TabIndex = 20
        Me.lblB2.Text = "99999"
        Me.lblB2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB4
        '
        Me.lblB4.ForeColor = System.Drawing.Color.Black
        Me.lblB4.Location = New System.Drawing.Point(73, 103)
        Me.lblB4.Name = "lblB4"
        Me.lblB4.Size = New System.Drawing.Size(68, 25)
        Me.lblB4.TabIndex = 276
        Me.lblB4.Text = "100"
        Me.lblB4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB4
        '
        Me.LabB4.ForeColor = System.Drawing.Color.Black
        Me.LabB4.Location = New System.Drawing.Point(2, 103)
        Me.LabB4.Name = "LabB4"
        Me.LabB4.Size = New System.Drawing.Size(88, 25)
        Me.LabB4.TabIndex = 275
        Me.LabB4.Text = "回客率："
        Me.LabB4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB3
        '
        Me.LabB3.ForeColor = System.Drawing.Color.Black
        Me.LabB3.Location = New System.Drawing.Point(2, 77)
        Me.LabB3.Name = "LabB3"
        Me.LabB3.Size = New System.Drawing.Size(88, 25)
        Me.LabB3.TabIndex = 16
        Me.LabB3.Text = "人次："
        Me.LabB3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label12
        '
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(137, 102)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(22, 25)
        Me.Label12.TabIndex = 273
        Me.Label12.Text = "%"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB3
        '
        Me.lblB3.ForeColor = System.Drawing.Color.Black
        Me.lblB3.Location = New System.Drawing.Point(78, 77)
        Me.lblB3.Name = "lblB3"
        Me.lblB3.Size = New System.Drawing.Size(79, 25)
        Me.lblB3.TabIndex = 21
        Me.lblB3.Text = "99999"
        Me.lblB3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB5
        '
        Me.lblB5.ForeColor = System.Drawing.Color.Black
        Me.lblB5.Location = New System.Drawing.Point(82, 128)
        Me.lblB5.Name = "lblB5"
        Me.lblB5.Size = New System.Drawing.Size(76, 25)
        Me.lblB5.TabIndex = 18
        Me.lblB5.Text = "99999999"
        Me.lblB5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblB1
        '
        Me.lblB1.ForeColor = System.Drawing.Color.Black
        Me.lblB1.Location = New System.Drawing.Point(83, 28)
        Me.lblB1.Name = "lblB1"
        Me.lblB1.Size = New System.Drawing.Size(76, 25)
        Me.lblB1.TabIndex = 17
        Me.lblB1.Text = "99999999"
        Me.lblB1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB2
        '
        Me.LabB2.ForeColor = System.Drawing.Color.Black
        Me.LabB2.Location = New System.Drawing.Point(2, 52)
        Me.LabB2.Name = "LabB2"
        Me.LabB2.Size = New System.Drawing.Size(88, 25)
        Me.LabB2.TabIndex = 15
        Me.LabB2.Text = "退貨額："
        Me.LabB2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB5
        '
        Me.LabB5.ForeColor = System.Drawing.Color.Black
        Me.LabB5.Location = New System.Drawing.Point(2, 128)
        Me.LabB5.Name = "LabB5"
        Me.LabB5.Size = New System.Drawing.Size(88, 25)
        Me.LabB5.TabIndex = 13
        Me.LabB5.Text = "客單價："
        Me.LabB5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabB1
        '
        Me.LabB1.ForeColor = System.Drawing.Color.Black
        Me.LabB1.Location = New System.Drawing.Point(3, 28)
        Me.LabB1.Name = "LabB1"
        Me.LabB1.Size = New System.Drawing.Size(88, 25)
        Me.LabB1.TabIndex = 12
        Me.LabB1.Text = "銷售額："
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
        Me.lblWHN.Size = New System.Drawing.Size(309, 26)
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
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC3_1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC2_1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC1_1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC5)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC4)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC3)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC2)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblC1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label21)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label14)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label20)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label18)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label17)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.Label16)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC2)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC1)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.lblPname_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC4)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.txtPhoto_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LKPID_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.PicItem_A)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC3)
        Me.DataRepeater3.ItemTemplate.Controls.Add(Me.LabC5)
        Me.DataRepeater3.ItemTemplate.Size = New System.Drawing.Size(275, 380)
        Me.DataRepeater3.LayoutStyle = Microsoft.VisualBasic.PowerPacks.DataRepeaterLayoutStyles.Horizontal
        Me.DataRepeater3.Location = New System.Drawing.Point(362, 334)
        Me.DataRepeater3.Name = "DataRepeater3"
        Me.DataRepeater3.Size = New System.Drawing.Size(635, 388)
        Me.DataRepeater3.TabIndex = 567
        Me.DataRepeater3.Text = "DataRepeater3"
        '
        'lblC3_1
        '
        Me.lblC3_1.ForeColor = System.Drawing.Color.Black
        Me.lblC3_1.Location = New System.Drawing.Point(189, 277)
        Me.lblC3_1.Name = "lblC3_1"
        Me.lblC3_1.Size = New System.Drawing.Size(48, 25)
        Me.lblC3_1.TabIndex = 308
        Me.lblC3_1.Text = "100.00"
        Me.lblC3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC2_1
        '
        Me.lblC2_1.ForeColor = System.Drawing.Color.Black
        Me.lblC2_1.Location = New System.Drawing.Point(189, 248)
        Me.lblC2_1.Name = "lblC2_1"
        Me.lblC2_1.Size = New System.Drawing.Size(48, 25)
        Me.lblC2_1.TabIndex = 307
        Me.lblC2_1.Text = "100.00"
        Me.lblC2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC1_1
        '
        Me.lblC1_1.ForeColor = System.Drawing.Color.Black
        Me.lblC1_1.Location = New System.Drawing.Point(189, 222)
        Me.lblC1_1.Name = "lblC1_1"
        Me.lblC1_1.Size = New System.Drawing.Size(48, 25)
        Me.lblC1_1.TabIndex = 306
        Me.lblC1_1.Text = "100.00"
        Me.lblC1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC5
        '
        Me.lblC5.ForeColor = System.Drawing.Color.Black
        Me.lblC5.Location = New System.Drawing.Point(105, 329)
        Me.lblC5.Name = "lblC5"
        Me.lblC5.Size = New System.Drawing.Size(76, 25)
        Me.lblC5.TabIndex = 305
        Me.lblC5.Text = "99999999"
        Me.lblC5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC4
        '
        Me.lblC4.ForeColor = System.Drawing.Color.Black
        Me.lblC4.Location = New System.Drawing.Point(105, 304)
        Me.lblC4.Name = "lblC4"
        Me.lblC4.Size = New System.Drawing.Size(76, 25)
        Me.lblC4.TabIndex = 304
        Me.lblC4.Text = "99999999"
        Me.lblC4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC3
        '
        Me.lblC3.ForeColor = System.Drawing.Color.Black
        Me.lblC3.Location = New System.Drawing.Point(105, 277)
        Me.lblC3.Name = "lblC3"
        Me.lblC3.Size = New System.Drawing.Size(76, 25)
        Me.lblC3.TabIndex = 303
        Me.lblC3.Text = "99999999"
        Me.lblC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC2
        '
        Me.lblC2.ForeColor = System.Drawing.Color.Black
        Me.lblC2.Location = New System.Drawing.Point(105, 248)
        Me.lblC2.Name = "lblC2"
        Me.lblC2.Size = New System.Drawing.Size(76, 25)
        Me.lblC2.TabIndex = 302
        Me.lblC2.Text = "99999999"
        Me.lblC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC1
        '
        Me.lblC1.ForeColor = System.Drawing.Color.Black
        Me.lblC1.Location = New System.Drawing.Point(105, 222)
        Me.lblC1.Name = "lblC1"
        Me.lblC1.Size = New System.Drawing.Size(76, 25)
        Me.lblC1.TabIndex = 301
        Me.lblC1.Text = "99999999"
        Me.lblC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(238, 277)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(16, 25)
        Me.Label21.TabIndex = 300
        Me.Label21.Text = "%"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(238, 247)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(16, 25)
        Me.Label14.TabIndex = 298
        Me.Label14.Text = "%"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(238, 222)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(16, 25)
        Me.Label20.TabIndex = 296
        Me.Label20.Text = "%"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(181, 277)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(10, 25)
        Me.Label18.TabIndex = 294
        Me.Label18.Text = "/"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label17
        '
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(181, 248)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(10, 25)
        Me.Label17.TabIndex = 293
        Me.Label17.Text = "/"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label16
        '
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(181, 222)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(10, 25)
        Me.Label16.TabIndex = 292
        Me.Label16.Text = "/"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabC2
        '
        Me.LabC2.ForeColor = System.Drawing.Color.Black
        Me.LabC2.Location = New System.Drawing.Point(12, 248)
        Me.LabC2.Name = "LabC2"
        Me.LabC2.Size = New System.Drawing.Size(97, 25)
        Me.LabC2.TabIndex = 290
        Me.LabC2.Text = "銷售額/佔比:"
        Me.LabC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKPID
        '
        Me.LKPID.ForeColor = System.Drawing.Color.Black
        Me.LKPID.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.LKPID.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LKPID.Location = New System.Drawing.Point(24, 192)
        Me.LKPID.Name = "LKPID"
        Me.LKPID.Size = New System.Drawing.Size(117, 26)
        Me.LKPID.TabIndex = 1
        Me.LKPID.TabStop = True
        Me.LKPID.Text = "key1"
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
        Me.Panel1.Location = New System.Drawing.Point(1051, 546)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(635, 41)
        Me.Panel1.TabIndex = 578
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
        'DataGridView1
        '
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(1047, 339)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.Size = New System.Drawing.Size(240, 150)
        Me.DataGridView1.TabIndex = 575
        Me.DataGridView1.Visible = False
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
        Me.panOut.Location = New System.Drawing.Point(1037, 93)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(273, 123)
        Me.panOut.TabIndex = 577
        Me.panOut.Visible = False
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
        'lblloading
        '
        Me.lblloading.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblloading.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblloading.ForeColor = System.Drawing.Color.Black
        Me.lblloading.Location = New System.Drawing.Point(534, 287)
        Me.lblloading.Name = "lblloading"
        Me.lblloading.Size = New System.Drawing.Size(258, 36)
        Me.lblloading.TabIndex = 573
        Me.lblloading.Text = "資料處理中，請稍後..."
        Me.lblloading.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblloading.Visible = False
        '
        'Label_SHOW
        '
        Me.Label_SHOW.BackColor = System.Drawing.Color.Transparent
        Me.Label_SHOW.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SHOW.ForeColor = System.Drawing.Color.Black
        Me.Label_SHOW.Location = New System.Drawing.Point(367, 293)
        Me.Label_SHOW.Name = "Label_SHOW"
        Me.Label_SHOW.Size = New System.Drawing.Size(382, 32)
        Me.Label_SHOW.TabIndex = 568
        Me.Label_SHOW.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label_SHOW_ID
        '
        Me.Label_SHOW_ID.BackColor = System.Drawing.Color.Transparent
        Me.Label_SHOW_ID.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SHOW_ID.ForeColor = System.Drawing.Color.Black
        Me.Label_SHOW_ID.Location = New System.Drawing.Point(759, 266)
        Me.Label_SHOW_ID.Name = "Label_SHOW_ID"
        Me.Label_SHOW_ID.Size = New System.Drawing.Size(33, 32)
        Me.Label_SHOW_ID.TabIndex = 576
        Me.Label_SHOW_ID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label_SHOW_ID.Visible = False
        '
        'lkC137
        '
        Me.lkC137.BackColor = System.Drawing.Color.Transparent
        Me.lkC137.ForeColor = System.Drawing.Color.Black
        Me.lkC137.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lkC137.Location = New System.Drawing.Point(790, 301)
        Me.lkC137.Name = "lkC137"
        Me.lkC137.Size = New System.Drawing.Size(101, 25)
        Me.lkC137.TabIndex = 574
        Me.lkC137.TabStop = True
        Me.lkC137.Text = "排序A~Z"
        Me.lkC137.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA2
        '
        Me.LabA2.ForeColor = System.Drawing.Color.Black
        Me.LabA2.Location = New System.Drawing.Point(6, 56)
        Me.LabA2.Name = "LabA2"
        Me.LabA2.Size = New System.Drawing.Size(88, 25)
        Me.LabA2.TabIndex = 4
        Me.LabA2.Text = "退貨額："
        Me.LabA2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboLym
        '
        Me.ComboLym.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboLym.ForeColor = System.Drawing.Color.Black
        Me.ComboLym.FormattingEnabled = True
        Me.ComboLym.Location = New System.Drawing.Point(748, 22)
        Me.ComboLym.Name = "ComboLym"
        Me.ComboLym.Size = New System.Drawing.Size(99, 24)
        Me.ComboLym.TabIndex = 916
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
        Me.Label3.Text = "上期依據"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        'ComboC137
        '
        Me.ComboC137.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC137.ForeColor = System.Drawing.Color.Black
        Me.ComboC137.FormattingEnabled = True
        Me.ComboC137.Location = New System.Drawing.Point(895, 302)
        Me.ComboC137.Name = "ComboC137"
        Me.ComboC137.Size = New System.Drawing.Size(99, 24)
        Me.ComboC137.TabIndex = 570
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
        'TxtC01L
        '
        Me.TxtC01L.ForeColor = System.Drawing.Color.Black
        Me.TxtC01L.Location = New System.Drawing.Point(269, 19)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(112, 22)
        Me.TxtC01L.TabIndex = 180
        '
        'ComboSaleType
        '
        Me.ComboSaleType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSaleType.ForeColor = System.Drawing.Color.Black
        Me.ComboSaleType.FormattingEnabled = True
        Me.ComboSaleType.Location = New System.Drawing.Point(895, 274)
        Me.ComboSaleType.Name = "ComboSaleType"
        Me.ComboSaleType.Size = New System.Drawing.Size(99, 24)
        Me.ComboSaleType.TabIndex = 442
        '
        'lblC02
        '
        Me.lblC02.BackColor = System.Drawing.Color.Transparent
        Me.lblC02.ForeColor = System.Drawing.Color.Black
        Me.lblC02.Location = New System.Drawing.Point(23, 60)
        Me.lblC02.Name = "lblC02"
        Me.lblC02.Size = New System.Drawing.Size(136, 24)
        Me.lblC02.TabIndex = 440
        Me.lblC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(185, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(81, 23)
        Me.Label1.TabIndex = 179
        Me.Label1.Text = "業續日期"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelTYPE
        '
        Me.LabelTYPE.BackColor = System.Drawing.Color.Transparent
        Me.LabelTYPE.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelTYPE.ForeColor = System.Drawing.Color.Black
        Me.LabelTYPE.Location = New System.Drawing.Point(790, 275)
        Me.LabelTYPE.Name = "LabelTYPE"
        Me.LabelTYPE.Size = New System.Drawing.Size(101, 23)
        Me.LabelTYPE.TabIndex = 441
        Me.LabelTYPE.Text = "銷售狀況"
        Me.LabelTYPE.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Comboymd
        '
        Me.Comboymd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Comboymd.ForeColor = System.Drawing.Color.Black
        Me.Comboymd.FormattingEnabled = True
        Me.Comboymd.Location = New System.Drawing.Point(103, 17)
        Me.Comboymd.Name = "Comboymd"
        Me.Comboymd.Size = New System.Drawing.Size(73, 24)
        Me.Comboymd.TabIndex = 443
        '
        'LabWarehouse
        '
        Me.LabWarehouse.BackColor = System.Drawing.Color.Transparent
        Me.LabWarehouse.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabWarehouse.ForeColor = System.Drawing.Color.Black
        Me.LabWarehouse.Location = New System.Drawing.Point(6, 17)
        Me.LabWarehouse.Name = "LabWarehouse"
        Me.LabWarehouse.Size = New System.Drawing.Size(98, 23)
        Me.LabWarehouse.TabIndex = 444
        Me.LabWarehouse.Text = "時間間隔"
        Me.LabWarehouse.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA3
        '
        Me.lblA3.ForeColor = System.Drawing.Color.Black
        Me.lblA3.Location = New System.Drawing.Point(81, 79)
        Me.lblA3.Name = "lblA3"
        Me.lblA3.Size = New System.Drawing.Size(86, 25)
        Me.lblA3.TabIndex = 10
        Me.lblA3.Text = "99999"
        Me.lblA3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA3
        '
        Me.LabA3.ForeColor = System.Drawing.Color.Black
        Me.LabA3.Location = New System.Drawing.Point(6, 80)
        Me.LabA3.Name = "LabA3"
        Me.LabA3.Size = New System.Drawing.Size(88, 25)
        Me.LabA3.TabIndex = 5
        Me.LabA3.Text = "人次："
        Me.LabA3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextA01
        '
        Me.TextA01.ForeColor = System.Drawing.Color.Black
        Me.TextA01.Location = New System.Drawing.Point(595, 667)
        Me.TextA01.Name = "TextA01"
        Me.TextA01.Size = New System.Drawing.Size(157, 22)
        Me.TextA01.TabIndex = 563
        Me.TextA01.TabStop = False
        Me.TextA01.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TxtC01R)
        Me.GroupBox1.Controls.Add(Me.ComboLym)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.lkSort)
        Me.GroupBox1.Controls.Add(Me.btnQry)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.ComboSort)
        Me.GroupBox1.Controls.Add(Me.TxtC01L)
        Me.GroupBox1.Controls.Add(Me.lblC02)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Comboymd)
        Me.GroupBox1.Controls.Add(Me.LabWarehouse)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(3, -5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(994, 87)
        Me.GroupBox1.TabIndex = 564
        Me.GroupBox1.TabStop = False
        '
        'TxtC01R
        '
        Me.TxtC01R.ForeColor = System.Drawing.Color.Black
        Me.TxtC01R.Location = New System.Drawing.Point(408, 19)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(112, 22)
        Me.TxtC01R.TabIndex = 917
        '
        'lblA2
        '
        Me.lblA2.ForeColor = System.Drawing.Color.Black
        Me.lblA2.Location = New System.Drawing.Point(95, 56)
        Me.lblA2.Name = "lblA2"
        Me.lblA2.Size = New System.Drawing.Size(72, 25)
        Me.lblA2.TabIndex = 9
        Me.lblA2.Text = "99999999"
        Me.lblA2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(534, 667)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 23)
        Me.Label9.TabIndex = 562
        Me.Label9.Text = "代號"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label9.Visible = False
        '
        'lblA1
        '
        Me.lblA1.ForeColor = System.Drawing.Color.Black
        Me.lblA1.Location = New System.Drawing.Point(95, 31)
        Me.lblA1.Name = "lblA1"
        Me.lblA1.Size = New System.Drawing.Size(72, 25)
        Me.lblA1.TabIndex = 7
        Me.lblA1.Text = "99999999"
        Me.lblA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA4
        '
        Me.lblA4.ForeColor = System.Drawing.Color.Black
        Me.lblA4.Location = New System.Drawing.Point(78, 104)
        Me.lblA4.Name = "lblA4"
        Me.lblA4.Size = New System.Drawing.Size(72, 25)
        Me.lblA4.TabIndex = 11
        Me.lblA4.Text = "100"
        Me.lblA4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtA01
        '
        Me.txtA01.ForeColor = System.Drawing.Color.Black
        Me.txtA01.Location = New System.Drawing.Point(65, 619)
        Me.txtA01.Name = "txtA01"
        Me.txtA01.Size = New System.Drawing.Size(88, 22)
        Me.txtA01.TabIndex = 561
        Me.txtA01.TabStop = False
        Me.txtA01.Visible = False
        '
        'lblA5
        '
        Me.lblA5.ForeColor = System.Drawing.Color.Black
        Me.lblA5.Location = New System.Drawing.Point(95, 131)
        Me.lblA5.Name = "lblA5"
        Me.lblA5.Size = New System.Drawing.Size(72, 25)
        Me.lblA5.TabIndex = 274
        Me.lblA5.Text = "99999999"
        Me.lblA5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA5
        '
        Me.LabA5.ForeColor = System.Drawing.Color.Black
        Me.LabA5.Location = New System.Drawing.Point(6, 131)
        Me.LabA5.Name = "LabA5"
        Me.LabA5.Size = New System.Drawing.Size(88, 25)
        Me.LabA5.TabIndex = 273
        Me.LabA5.Text = "客單價："
        Me.LabA5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblEMonth
        '
        Me.lblEMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblEMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMonth.ForeColor = System.Drawing.Color.Black
        Me.lblEMonth.Location = New System.Drawing.Point(476, 269)
        Me.lblEMonth.Name = "lblEMonth"
        Me.lblEMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblEMonth.TabIndex = 572
        Me.lblEMonth.Text = "2000/01/01"
        Me.lblEMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblEMonth.Visible = False
        '
        'lblSMonth
        '
        Me.lblSMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblSMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMonth.ForeColor = System.Drawing.Color.Black
        Me.lblSMonth.Location = New System.Drawing.Point(372, 269)
        Me.lblSMonth.Name = "lblSMonth"
        Me.lblSMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblSMonth.TabIndex = 571
        Me.lblSMonth.Text = "2000/01/01"
        Me.lblSMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSMonth.Visible = False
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
        'DataRepeater1
        '
        Me.DataRepeater1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.DataRepeater1.ItemHeaderVisible = False
        '
        'DataRepeater1.ItemTemplate
        '
        Me.DataRepeater1.ItemTemplate.BackColor = System.Drawing.Color.Transparent
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label7)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label6)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label4)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA3_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA5_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA4_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label10)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA1_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA1_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA4_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA2_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA3)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA3)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA5)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA5)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblPname)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA43)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.Label11)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA4)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LabA2)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.LKPID)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA3_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA2_1)
        Me.DataRepeater1.ItemTemplate.Controls.Add(Me.lblA5_1)
        Me.DataRepeater1.ItemTemplate.Size = New System.Drawing.Size(342, 168)
        Me.DataRepeater1.Location = New System.Drawing.Point(6, 85)
        Me.DataRepeater1.Name = "DataRepeater1"
        Me.DataRepeater1.SelectionColor = System.Drawing.Color.LightGray
        Me.DataRepeater1.Size = New System.Drawing.Size(350, 637)
        Me.DataRepeater1.TabIndex = 565
        Me.DataRepeater1.Text = "DataRepeater1"
        '
        'Label7
        '
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(305, 79)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(22, 25)
        Me.Label7.TabIndex = 289
        Me.Label7.Text = "%"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(305, 56)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(22, 25)
        Me.Label6.TabIndex = 288
        Me.Label6.Text = "%"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(305, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(22, 25)
        Me.Label4.TabIndex = 287
        Me.Label4.Text = "%"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(305, 131)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(22, 25)
        Me.Label2.TabIndex = 286
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA3_1
        '
        Me.LabA3_1.ForeColor = System.Drawing.Color.Black
        Me.LabA3_1.Location = New System.Drawing.Point(166, 80)
        Me.LabA3_1.Name = "LabA3_1"
        Me.LabA3_1.Size = New System.Drawing.Size(88, 25)
        Me.LabA3_1.TabIndex = 277
        Me.LabA3_1.Text = "上期比："
        Me.LabA3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA5_1
        '
        Me.LabA5_1.ForeColor = System.Drawing.Color.Black
        Me.LabA5_1.Location = New System.Drawing.Point(166, 131)
        Me.LabA5_1.Name = "LabA5_1"
        Me.LabA5_1.Size = New System.Drawing.Size(88, 25)
        Me.LabA5_1.TabIndex = 284
        Me.LabA5_1.Text = "上期比："
        Me.LabA5_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA4_1
        '
        Me.LabA4_1.ForeColor = System.Drawing.Color.Black
        Me.LabA4_1.Location = New System.Drawing.Point(166, 104)
        Me.LabA4_1.Name = "LabA4_1"
        Me.LabA4_1.Size = New System.Drawing.Size(88, 25)
        Me.LabA4_1.TabIndex = 278
        Me.LabA4_1.Text = "上期比："
        Me.LabA4_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(305, 104)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(22, 25)
        Me.Label10.TabIndex = 283
        Me.Label10.Text = "%"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA1_1
        '
        Me.LabA1_1.ForeColor = System.Drawing.Color.Black
        Me.LabA1_1.Location = New System.Drawing.Point(166, 31)
        Me.LabA1_1.Name = "LabA1_1"
        Me.LabA1_1.Size = New System.Drawing.Size(88, 25)
        Me.LabA1_1.TabIndex = 275
        Me.LabA1_1.Text = "上期比："
        Me.LabA1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA1_1
        '
        Me.lblA1_1.ForeColor = System.Drawing.Color.Black
        Me.lblA1_1.Location = New System.Drawing.Point(238, 31)
        Me.lblA1_1.Name = "lblA1_1"
        Me.lblA1_1.Size = New System.Drawing.Size(72, 25)
        Me.lblA1_1.TabIndex = 279
        Me.lblA1_1.Text = "100.00"
        Me.lblA1_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA4_1
        '
        Me.lblA4_1.ForeColor = System.Drawing.Color.Black
        Me.lblA4_1.Location = New System.Drawing.Point(238, 104)
        Me.lblA4_1.Name = "lblA4_1"
        Me.lblA4_1.Size = New System.Drawing.Size(72, 25)
        Me.lblA4_1.TabIndex = 282
        Me.lblA4_1.Text = "100"
        Me.lblA4_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA2_1
        '
        Me.LabA2_1.ForeColor = System.Drawing.Color.Black
        Me.LabA2_1.Location = New System.Drawing.Point(166, 56)
        Me.LabA2_1.Name = "LabA2_1"
        Me.LabA2_1.Size = New System.Drawing.Size(88, 25)
        Me.LabA2_1.TabIndex = 276
        Me.LabA2_1.Text = "上期比："
        Me.LabA2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA43
        '
        Me.LabA43.ForeColor = System.Drawing.Color.Black
        Me.LabA43.Location = New System.Drawing.Point(6, 104)
        Me.LabA43.Name = "LabA43"
        Me.LabA43.Size = New System.Drawing.Size(88, 25)
        Me.LabA43.TabIndex = 6
        Me.LabA43.Text = "回客率："
        Me.LabA43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(145, 104)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 25)
        Me.Label11.TabIndex = 272
        Me.Label11.Text = "%"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabA1
        '
        Me.LabA1.ForeColor = System.Drawing.Color.Black
        Me.LabA1.Location = New System.Drawing.Point(6, 31)
        Me.LabA1.Name = "LabA1"
        Me.LabA1.Size = New System.Drawing.Size(88, 25)
        Me.LabA1.TabIndex = 2
        Me.LabA1.Text = "銷售額："
        Me.LabA1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA3_1
        '
        Me.lblA3_1.ForeColor = System.Drawing.Color.Black
        Me.lblA3_1.Location = New System.Drawing.Point(238, 79)
        Me.lblA3_1.Name = "lblA3_1"
        Me.lblA3_1.Size = New System.Drawing.Size(72, 25)
        Me.lblA3_1.TabIndex = 281
        Me.lblA3_1.Text = "100"
        Me.lblA3_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA2_1
        '
        Me.lblA2_1.ForeColor = System.Drawing.Color.Black
        Me.lblA2_1.Location = New System.Drawing.Point(238, 56)
        Me.lblA2_1.Name = "lblA2_1"
        Me.lblA2_1.Size = New System.Drawing.Size(72, 25)
        Me.lblA2_1.TabIndex = 280
        Me.lblA2_1.Text = "100"
        Me.lblA2_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblA5_1
        '
        Me.lblA5_1.ForeColor = System.Drawing.Color.Black
        Me.lblA5_1.Location = New System.Drawing.Point(238, 131)
        Me.lblA5_1.Name = "lblA5_1"
        Me.lblA5_1.Size = New System.Drawing.Size(72, 25)
        Me.lblA5_1.TabIndex = 285
        Me.lblA5_1.Text = "100"
        Me.lblA5_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(387, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(17, 23)
        Me.Label8.TabIndex = 918
        Me.Label8.Text = "~"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmStoreMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1007, 729)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.DataRepeater2)
        Me.Controls.Add(Me.DataRepeater3)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblloading)
        Me.Controls.Add(Me.Label_SHOW)
        Me.Controls.Add(Me.Label_SHOW_ID)
        Me.Controls.Add(Me.lkC137)
        Me.Controls.Add(Me.ComboC137)
        Me.Controls.Add(Me.TextA01)
        Me.Controls.Add(Me.ComboSaleType)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtA01)
        Me.Controls.Add(Me.LabelTYPE)
        Me.Controls.Add(Me.lblEMonth)
        Me.Controls.Add(Me.lblSMonth)
        Me.Controls.Add(Me.DataRepeater1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmStoreMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frmStoreMain"
        CType(Me.PicItem_A, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DataRepeater2.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater2.ResumeLayout(False)
        Me.DataRepeater3.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater3.ItemTemplate.PerformLayout()
        Me.DataRepeater3.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.DataRepeater1.ItemTemplate.ResumeLayout(False)
        Me.DataRepeater1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
