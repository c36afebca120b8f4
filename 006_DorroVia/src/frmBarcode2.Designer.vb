Partial Class frmBarcode2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboC43 = New System.Windows.Forms.ComboBox
        Me.LabC43 = New System.Windows.Forms.Label
        Me.ComboBBB = New System.Windows.Forms.ComboBox
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.CheckBox20 = New System.Windows.Forms.CheckBox
        Me.txtKW = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.ListBox2 = New System.Windows.Forms.ListBox
        Me.Button4 = New System.Windows.Forms.Button
        Me.ListBox1 = New System.Windows.Forms.ListBox
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBoxBA = New System.Windows.Forms.TextBox
        Me.TextBoxIN = New System.Windows.Forms.TextBox
        Me.txtNum = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.ldg6 = New System.Windows.Forms.Label
        Me.ldg5 = New System.Windows.Forms.Label
        Me.ldg4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.ldg3 = New System.Windows.Forms.Label
        Me.ldg2 = New System.Windows.Forms.Label
        Me.ldg1 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Label17 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.DataGrid1 = New System.Windows.Forms.DataGridView
        Me.商品條碼 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.商品代碼 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.商品名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.標價 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.量 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.LinkLabelLOGO = New System.Windows.Forms.LinkLabel
        Me.TextBoxADD = New System.Windows.Forms.TextBox
        Me.TextBoxPICY = New System.Windows.Forms.TextBox
        Me.TextBoxPICX = New System.Windows.Forms.TextBox
        Me.LabelPICY = New System.Windows.Forms.Label
        Me.LabelPICX = New System.Windows.Forms.Label
        Me.CheckBoxPIC = New System.Windows.Forms.CheckBox
        Me.TextBoxPTS = New System.Windows.Forms.TextBox
        Me.LabelPTS = New System.Windows.Forms.Label
        Me.ComboSize2 = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBoxSP = New System.Windows.Forms.TextBox
        Me.LabelSP = New System.Windows.Forms.Label
        Me.TextBoxY = New System.Windows.Forms.TextBox
        Me.ComboBoxTYPE = New System.Windows.Forms.ComboBox
        Me.PanelC = New System.Windows.Forms.Panel
        Me.LabelC254 = New System.Windows.Forms.Label
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LabelADDX = New System.Windows.Forms.Label
        Me.LabelLEFT = New System.Windows.Forms.Label
        Me.LabelTOP = New System.Windows.Forms.Label
        Me.lbl_B39 = New System.Windows.Forms.Label
        Me.LabelDOWN = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.ComboBoxup = New System.Windows.Forms.ComboBox
        Me.Checkpri = New System.Windows.Forms.CheckBox
        Me.Checkpro = New System.Windows.Forms.CheckBox
        Me.ComboSize = New System.Windows.Forms.ComboBox
        Me.ComboPrn = New System.Windows.Forms.ComboBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.LabelY = New System.Windows.Forms.Label
        Me.TextBoxX = New System.Windows.Forms.TextBox
        Me.LabelX = New System.Windows.Forms.Label
        Me.ComboC100 = New System.Windows.Forms.ComboBox
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.Labelup = New System.Windows.Forms.Label
        Me.panPic = New System.Windows.Forms.Panel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Buttonclose = New System.Windows.Forms.Button
        Me.btnSavePic = New System.Windows.Forms.Button
        Me.PictureBoxLogo = New System.Windows.Forms.PictureBox
        Me.ComboC205 = New System.Windows.Forms.ComboBox
        Me.lblC178 = New System.Windows.Forms.Label
        Me.ComboC178 = New System.Windows.Forms.ComboBox
        Me.txtChange = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTRansfer = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.Button11 = New System.Windows.Forms.Button
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.Button9 = New System.Windows.Forms.Button
        Me.Button10 = New System.Windows.Forms.Button
        Me.Label20 = New System.Windows.Forms.Label
        Me.ComboC281 = New System.Windows.Forms.ComboBox
        Me.ComboC252 = New System.Windows.Forms.ComboBox
        Me.lblC253 = New System.Windows.Forms.Label
        Me.ComboC253 = New System.Windows.Forms.ComboBox
        Me.Label21 = New System.Windows.Forms.Label
        Me.ComboC254 = New System.Windows.Forms.ComboBox
        Me.ComboC326 = New System.Windows.Forms.ComboBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.LinkLabelDiscount = New System.Windows.Forms.LinkLabel
        Me.CheckBoxDiscount = New System.Windows.Forms.CheckBox
        Me.PanelDiscount = New System.Windows.Forms.Panel
        Me.LabelDC2 = New System.Windows.Forms.Label
        Me.TextBoxDC = New System.Windows.Forms.TextBox
        Me.LabelDC1 = New System.Windows.Forms.Label
        Me.LinkLabelDC3 = New System.Windows.Forms.LinkLabel
        Me.txtimagesize = New System.Windows.Forms.TextBox
        Me.Labimagesize = New System.Windows.Forms.Label
        Me.GroupBox1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelC.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panPic.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelDiscount.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.LightGray
        Me.GroupBox1.Controls.Add(Me.ComboC43)
        Me.GroupBox1.Controls.Add(Me.LabC43)
        Me.GroupBox1.Controls.Add(Me.ComboBBB)
        Me.GroupBox1.Controls.Add(Me.Panel1)
        Me.GroupBox1.Controls.Add(Me.LinkLabel1)
        Me.GroupBox1.Controls.Add(Me.LinkLabel2)
        Me.GroupBox1.Controls.Add(Me.Button8)
        Me.GroupBox1.Controls.Add(Me.Button7)
        Me.GroupBox1.Controls.Add(Me.Button6)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.ListBox2)
        Me.GroupBox1.Controls.Add(Me.Button4)
        Me.GroupBox1.Controls.Add(Me.ListBox1)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(0, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(990, 264)
        Me.GroupBox1.TabIndex = 36
        Me.GroupBox1.TabStop = False
        '
        'ComboC43
        '
        Me.ComboC43.BackColor = System.Drawing.SystemColors.Window
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(600, 238)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(139, 24)
        Me.ComboC43.TabIndex = 440
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(518, 238)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(79, 24)
        Me.LabC43.TabIndex = 441
        Me.LabC43.Text = "售價來源"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBBB
        '
        Me.ComboBBB.FormattingEnabled = True
        Me.ComboBBB.Location = New System.Drawing.Point(504, 21)
        Me.ComboBBB.MaxDropDownItems = 9
        Me.ComboBBB.MaxLength = 10
        Me.ComboBBB.Name = "ComboBBB"
        Me.ComboBBB.Size = New System.Drawing.Size(146, 24)
        Me.ComboBBB.TabIndex = 439
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.CheckBox20)
        Me.Panel1.Controls.Add(Me.txtKW)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Location = New System.Drawing.Point(201, 9)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(297, 37)
        Me.Panel1.TabIndex = 438
        '
        'CheckBox20
        '
        Me.CheckBox20.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox20.Checked = True
        Me.CheckBox20.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox20.ForeColor = System.Drawing.Color.Black
        Me.CheckBox20.Location = New System.Drawing.Point(170, 8)
        Me.CheckBox20.Name = "CheckBox20"
        Me.CheckBox20.Size = New System.Drawing.Size(111, 20)
        Me.CheckBox20.TabIndex = 405
        Me.CheckBox20.Text = "列出前20筆"
        Me.CheckBox20.UseVisualStyleBackColor = False
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(92, 5)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(72, 22)
        Me.txtKW.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(1, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 21)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "關鍵字 <┘"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(711, 19)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(146, 18)
        Me.LinkLabel1.TabIndex = 339
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "硬體異常說明？"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(867, 19)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(108, 18)
        Me.LinkLabel2.TabIndex = 338
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "使用說明？"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Location = New System.Drawing.Point(882, 142)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(97, 81)
        Me.Button8.TabIndex = 49
        Me.Button8.Text = "全部清除"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Location = New System.Drawing.Point(427, 201)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(86, 42)
        Me.Button7.TabIndex = 48
        Me.Button7.Text = "<<"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Location = New System.Drawing.Point(427, 57)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(86, 42)
        Me.Button6.TabIndex = 47
        Me.Button6.Text = ">>"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Location = New System.Drawing.Point(427, 153)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 42)
        Me.Button3.TabIndex = 45
        Me.Button3.Text = "<"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Location = New System.Drawing.Point(427, 105)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(86, 42)
        Me.Button2.TabIndex = 44
        Me.Button2.Text = ">"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'ListBox2
        '
        Me.ListBox2.FormattingEnabled = True
        Me.ListBox2.ItemHeight = 16
        Me.ListBox2.Location = New System.Drawing.Point(517, 55)
        Me.ListBox2.Name = "ListBox2"
        Me.ListBox2.Size = New System.Drawing.Size(360, 180)
        Me.ListBox2.TabIndex = 43
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Location = New System.Drawing.Point(882, 55)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(97, 81)
        Me.Button4.TabIndex = 40
        Me.Button4.Text = "確認加入"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.ItemHeight = 16
        Me.ListBox1.Location = New System.Drawing.Point(7, 55)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(415, 180)
        Me.ListBox1.TabIndex = 35
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(49, 16)
        Me.ComboBox1.MaxDropDownItems = 9
        Me.ComboBox1.MaxLength = 10
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(146, 24)
        Me.ComboBox1.TabIndex = 33
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(-13, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(60, 19)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "類別"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxBA
        '
        Me.TextBoxBA.Location = New System.Drawing.Point(450, 721)
        Me.TextBoxBA.Name = "TextBoxBA"
        Me.TextBoxBA.Size = New System.Drawing.Size(140, 22)
        Me.TextBoxBA.TabIndex = 354
        Me.TextBoxBA.Visible = False
        '
        'TextBoxIN
        '
        Me.TextBoxIN.Location = New System.Drawing.Point(184, 721)
        Me.TextBoxIN.Name = "TextBoxIN"
        Me.TextBoxIN.Size = New System.Drawing.Size(140, 22)
        Me.TextBoxIN.TabIndex = 352
        Me.TextBoxIN.Visible = False
        '
        'txtNum
        '
        Me.txtNum.Location = New System.Drawing.Point(680, 310)
        Me.txtNum.Name = "txtNum"
        Me.txtNum.Size = New System.Drawing.Size(53, 22)
        Me.txtNum.TabIndex = 350
        Me.txtNum.Text = "1"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(623, 310)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 23)
        Me.Label6.TabIndex = 349
        Me.Label6.Text = "張數"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ldg6
        '
        Me.ldg6.BackColor = System.Drawing.Color.Transparent
        Me.ldg6.ForeColor = System.Drawing.Color.Black
        Me.ldg6.Location = New System.Drawing.Point(212, 309)
        Me.ldg6.Name = "ldg6"
        Me.ldg6.Size = New System.Drawing.Size(32, 23)
        Me.ldg6.TabIndex = 348
        Me.ldg6.Text = "筆"
        Me.ldg6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldg5
        '
        Me.ldg5.BackColor = System.Drawing.Color.Transparent
        Me.ldg5.ForeColor = System.Drawing.Color.Black
        Me.ldg5.Location = New System.Drawing.Point(160, 309)
        Me.ldg5.Name = "ldg5"
        Me.ldg5.Size = New System.Drawing.Size(47, 23)
        Me.ldg5.TabIndex = 347
        Me.ldg5.Text = "0"
        Me.ldg5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldg4
        '
        Me.ldg4.BackColor = System.Drawing.Color.Transparent
        Me.ldg4.ForeColor = System.Drawing.Color.Black
        Me.ldg4.Location = New System.Drawing.Point(104, 309)
        Me.ldg4.Name = "ldg4"
        Me.ldg4.Size = New System.Drawing.Size(56, 23)
        Me.ldg4.TabIndex = 346
        Me.ldg4.Text = "目前第"
        Me.ldg4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(332, 721)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 23)
        Me.Label8.TabIndex = 353
        Me.Label8.Text = "入庫單號 <┘"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'ldg3
        '
        Me.ldg3.BackColor = System.Drawing.Color.Transparent
        Me.ldg3.ForeColor = System.Drawing.Color.Black
        Me.ldg3.Location = New System.Drawing.Point(74, 309)
        Me.ldg3.Name = "ldg3"
        Me.ldg3.Size = New System.Drawing.Size(32, 23)
        Me.ldg3.TabIndex = 345
        Me.ldg3.Text = "筆,"
        Me.ldg3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldg2
        '
        Me.ldg2.BackColor = System.Drawing.Color.Transparent
        Me.ldg2.ForeColor = System.Drawing.Color.Black
        Me.ldg2.Location = New System.Drawing.Point(29, 309)
        Me.ldg2.Name = "ldg2"
        Me.ldg2.Size = New System.Drawing.Size(40, 23)
        Me.ldg2.TabIndex = 344
        Me.ldg2.Text = "0"
        Me.ldg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ldg1
        '
        Me.ldg1.BackColor = System.Drawing.Color.Transparent
        Me.ldg1.ForeColor = System.Drawing.Color.Black
        Me.ldg1.Location = New System.Drawing.Point(0, 309)
        Me.ldg1.Name = "ldg1"
        Me.ldg1.Size = New System.Drawing.Size(30, 23)
        Me.ldg1.TabIndex = 343
        Me.ldg1.Text = "共"
        Me.ldg1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(65, 721)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(120, 23)
        Me.Label7.TabIndex = 351
        Me.Label7.Text = "進貨單號 <┘"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label7.Visible = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label17)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Location = New System.Drawing.Point(80, 407)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(566, 98)
        Me.Panel2.TabIndex = 356
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(17, 26)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(53, 23)
        Me.Label17.TabIndex = 131
        Me.Label17.Text = "0"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(133, 26)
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
        Me.Label12.Location = New System.Drawing.Point(81, 26)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(46, 23)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "/"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(20, 52)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(525, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'DataGrid1
        '
        Me.DataGrid1.AllowDrop = True
        Me.DataGrid1.AllowUserToAddRows = False
        Me.DataGrid1.AllowUserToDeleteRows = False
        Me.DataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.商品條碼, Me.商品代碼, Me.商品名稱, Me.標價, Me.量})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGrid1.Location = New System.Drawing.Point(2, 338)
        Me.DataGrid1.Name = "DataGrid1"
        Me.DataGrid1.RowTemplate.Height = 24
        Me.DataGrid1.Size = New System.Drawing.Size(731, 209)
        Me.DataGrid1.TabIndex = 355
        '
        '商品條碼
        '
        Me.商品條碼.DataPropertyName = "商品條碼"
        Me.商品條碼.FillWeight = 180.0!
        Me.商品條碼.HeaderText = "商品條碼"
        Me.商品條碼.Name = "商品條碼"
        Me.商品條碼.ReadOnly = True
        Me.商品條碼.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.商品條碼.Width = 180
        '
        '商品代碼
        '
        Me.商品代碼.DataPropertyName = "商品代碼"
        Me.商品代碼.HeaderText = "商品代碼"
        Me.商品代碼.Name = "商品代碼"
        Me.商品代碼.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.商品代碼.Visible = False
        '
        '商品名稱
        '
        Me.商品名稱.DataPropertyName = "商品名稱"
        Me.商品名稱.FillWeight = 250.0!
        Me.商品名稱.HeaderText = "商品名稱"
        Me.商品名稱.Name = "商品名稱"
        Me.商品名稱.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.商品名稱.Width = 250
        '
        '標價
        '
        Me.標價.DataPropertyName = "標價"
        Me.標價.HeaderText = "售價"
        Me.標價.Name = "標價"
        Me.標價.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        '量
        '
        Me.量.DataPropertyName = "量"
        Me.量.HeaderText = "張數"
        Me.量.Name = "量"
        Me.量.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.量.Width = 70
        '
        'LinkLabelLOGO
        '
        Me.LinkLabelLOGO.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelLOGO.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelLOGO.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelLOGO.Location = New System.Drawing.Point(828, 312)
        Me.LinkLabelLOGO.Name = "LinkLabelLOGO"
        Me.LinkLabelLOGO.Size = New System.Drawing.Size(58, 18)
        Me.LinkLabelLOGO.TabIndex = 411
        Me.LinkLabelLOGO.TabStop = True
        Me.LinkLabelLOGO.Text = "LOGO"
        '
        'TextBoxADD
        '
        Me.TextBoxADD.Location = New System.Drawing.Point(743, 363)
        Me.TextBoxADD.Multiline = True
        Me.TextBoxADD.Name = "TextBoxADD"
        Me.TextBoxADD.Size = New System.Drawing.Size(230, 49)
        Me.TextBoxADD.TabIndex = 409
        '
        'TextBoxPICY
        '
        Me.TextBoxPICY.Location = New System.Drawing.Point(947, 335)
        Me.TextBoxPICY.Name = "TextBoxPICY"
        Me.TextBoxPICY.Size = New System.Drawing.Size(42, 22)
        Me.TextBoxPICY.TabIndex = 408
        Me.TextBoxPICY.Text = "50"
        '
        'TextBoxPICX
        '
        Me.TextBoxPICX.Location = New System.Drawing.Point(839, 334)
        Me.TextBoxPICX.Name = "TextBoxPICX"
        Me.TextBoxPICX.Size = New System.Drawing.Size(42, 22)
        Me.TextBoxPICX.TabIndex = 407
        Me.TextBoxPICX.Text = "50"
        '
        'LabelPICY
        '
        Me.LabelPICY.BackColor = System.Drawing.Color.Transparent
        Me.LabelPICY.ForeColor = System.Drawing.Color.Black
        Me.LabelPICY.Location = New System.Drawing.Point(873, 334)
        Me.LabelPICY.Name = "LabelPICY"
        Me.LabelPICY.Size = New System.Drawing.Size(74, 23)
        Me.LabelPICY.TabIndex = 406
        Me.LabelPICY.Text = "圖高 <┘"
        Me.LabelPICY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelPICX
        '
        Me.LabelPICX.BackColor = System.Drawing.Color.Transparent
        Me.LabelPICX.ForeColor = System.Drawing.Color.Black
        Me.LabelPICX.Location = New System.Drawing.Point(732, 335)
        Me.LabelPICX.Name = "LabelPICX"
        Me.LabelPICX.Size = New System.Drawing.Size(107, 23)
        Me.LabelPICX.TabIndex = 405
        Me.LabelPICX.Text = "LOGO圖寬 <┘"
        Me.LabelPICX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBoxPIC
        '
        Me.CheckBoxPIC.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxPIC.Checked = True
        Me.CheckBoxPIC.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxPIC.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxPIC.Location = New System.Drawing.Point(750, 312)
        Me.CheckBoxPIC.Name = "CheckBoxPIC"
        Me.CheckBoxPIC.Size = New System.Drawing.Size(72, 20)
        Me.CheckBoxPIC.TabIndex = 404
        Me.CheckBoxPIC.Text = "加印"
        Me.CheckBoxPIC.UseVisualStyleBackColor = False
        '
        'TextBoxPTS
        '
        Me.TextBoxPTS.Location = New System.Drawing.Point(839, 448)
        Me.TextBoxPTS.Name = "TextBoxPTS"
        Me.TextBoxPTS.Size = New System.Drawing.Size(42, 22)
        Me.TextBoxPTS.TabIndex = 413
        Me.TextBoxPTS.Text = "0"
        '
        'LabelPTS
        '
        Me.LabelPTS.BackColor = System.Drawing.Color.Transparent
        Me.LabelPTS.ForeColor = System.Drawing.Color.Black
        Me.LabelPTS.Location = New System.Drawing.Point(719, 448)
        Me.LabelPTS.Name = "LabelPTS"
        Me.LabelPTS.Size = New System.Drawing.Size(115, 23)
        Me.LabelPTS.TabIndex = 412
        Me.LabelPTS.Text = "圖文間隔 <┘"
        Me.LabelPTS.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboSize2
        '
        Me.ComboSize2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSize2.FormattingEnabled = True
        Me.ComboSize2.Location = New System.Drawing.Point(613, 622)
        Me.ComboSize2.Name = "ComboSize2"
        Me.ComboSize2.Size = New System.Drawing.Size(108, 24)
        Me.ComboSize2.TabIndex = 434
        Me.ComboSize2.TabStop = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(512, 624)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(90, 23)
        Me.Label10.TabIndex = 433
        Me.Label10.Text = "字體大小"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxSP
        '
        Me.TextBoxSP.Location = New System.Drawing.Point(614, 691)
        Me.TextBoxSP.Name = "TextBoxSP"
        Me.TextBoxSP.Size = New System.Drawing.Size(42, 22)
        Me.TextBoxSP.TabIndex = 432
        Me.TextBoxSP.Text = "0"
        '
        'LabelSP
        '
        Me.LabelSP.BackColor = System.Drawing.Color.Transparent
        Me.LabelSP.ForeColor = System.Drawing.Color.Black
        Me.LabelSP.Location = New System.Drawing.Point(513, 692)
        Me.LabelSP.Name = "LabelSP"
        Me.LabelSP.Size = New System.Drawing.Size(90, 23)
        Me.LabelSP.TabIndex = 431
        Me.LabelSP.Text = "左右間隔<┘"
        Me.LabelSP.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxY
        '
        Me.TextBoxY.Location = New System.Drawing.Point(942, 595)
        Me.TextBoxY.Name = "TextBoxY"
        Me.TextBoxY.Size = New System.Drawing.Size(35, 22)
        Me.TextBoxY.TabIndex = 430
        Me.TextBoxY.Text = "50"
        '
        'ComboBoxTYPE
        '
        Me.ComboBoxTYPE.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxTYPE.FormattingEnabled = True
        Me.ComboBoxTYPE.Location = New System.Drawing.Point(614, 557)
        Me.ComboBoxTYPE.Name = "ComboBoxTYPE"
        Me.ComboBoxTYPE.Size = New System.Drawing.Size(108, 24)
        Me.ComboBoxTYPE.TabIndex = 426
        '
        'PanelC
        '
        Me.PanelC.AutoScroll = True
        Me.PanelC.BackColor = System.Drawing.Color.Silver
        Me.PanelC.Controls.Add(Me.LabelC254)
        Me.PanelC.Controls.Add(Me.PictureBox2)
        Me.PanelC.Controls.Add(Me.LabelADDX)
        Me.PanelC.Controls.Add(Me.LabelLEFT)
        Me.PanelC.Controls.Add(Me.LabelTOP)
        Me.PanelC.Controls.Add(Me.lbl_B39)
        Me.PanelC.Controls.Add(Me.LabelDOWN)
        Me.PanelC.Controls.Add(Me.PictureBox1)
        Me.PanelC.Location = New System.Drawing.Point(2, 553)
        Me.PanelC.Name = "PanelC"
        Me.PanelC.Size = New System.Drawing.Size(505, 170)
        Me.PanelC.TabIndex = 424
        Me.PanelC.Tag = "no_size"
        '
        'LabelC254
        '
        Me.LabelC254.AutoSize = True
        Me.LabelC254.BackColor = System.Drawing.Color.Transparent
        Me.LabelC254.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelC254.Location = New System.Drawing.Point(333, 42)
        Me.LabelC254.Name = "LabelC254"
        Me.LabelC254.Size = New System.Drawing.Size(119, 23)
        Me.LabelC254.TabIndex = 386
        Me.LabelC254.Text = "01234--56789--"
        Me.LabelC254.UseCompatibleTextRendering = True
        Me.LabelC254.Visible = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Location = New System.Drawing.Point(196, 66)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(181, 56)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 384
        Me.PictureBox2.TabStop = False
        '
        'LabelADDX
        '
        Me.LabelADDX.AutoSize = True
        Me.LabelADDX.BackColor = System.Drawing.Color.Transparent
        Me.LabelADDX.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelADDX.Location = New System.Drawing.Point(196, 24)
        Me.LabelADDX.Name = "LabelADDX"
        Me.LabelADDX.Size = New System.Drawing.Size(119, 23)
        Me.LabelADDX.TabIndex = 385
        Me.LabelADDX.Text = "01234--56789--"
        Me.LabelADDX.UseCompatibleTextRendering = True
        Me.LabelADDX.Visible = False
        '
        'LabelLEFT
        '
        Me.LabelLEFT.AutoSize = True
        Me.LabelLEFT.BackColor = System.Drawing.Color.Transparent
        Me.LabelLEFT.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelLEFT.Location = New System.Drawing.Point(108, 49)
        Me.LabelLEFT.Name = "LabelLEFT"
        Me.LabelLEFT.Size = New System.Drawing.Size(119, 23)
        Me.LabelLEFT.TabIndex = 383
        Me.LabelLEFT.Text = "01234--56789--"
        Me.LabelLEFT.UseCompatibleTextRendering = True
        Me.LabelLEFT.Visible = False
        '
        'LabelTOP
        '
        Me.LabelTOP.AutoSize = True
        Me.LabelTOP.BackColor = System.Drawing.Color.Transparent
        Me.LabelTOP.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelTOP.Location = New System.Drawing.Point(3, 3)
        Me.LabelTOP.Name = "LabelTOP"
        Me.LabelTOP.Size = New System.Drawing.Size(119, 23)
        Me.LabelTOP.TabIndex = 377
        Me.LabelTOP.Text = "01234--56789--"
        Me.LabelTOP.UseCompatibleTextRendering = True
        Me.LabelTOP.Visible = False
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(3, 33)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 133
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'LabelDOWN
        '
        Me.LabelDOWN.AutoSize = True
        Me.LabelDOWN.BackColor = System.Drawing.Color.Transparent
        Me.LabelDOWN.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelDOWN.Location = New System.Drawing.Point(3, 61)
        Me.LabelDOWN.Name = "LabelDOWN"
        Me.LabelDOWN.Size = New System.Drawing.Size(119, 23)
        Me.LabelDOWN.TabIndex = 381
        Me.LabelDOWN.Text = "01234--56789--"
        Me.LabelDOWN.UseCompatibleTextRendering = True
        Me.LabelDOWN.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.ImageLocation = ""
        Me.PictureBox1.Location = New System.Drawing.Point(9, 49)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(181, 73)
        Me.PictureBox1.TabIndex = 382
        Me.PictureBox1.TabStop = False
        '
        'ComboBoxup
        '
        Me.ComboBoxup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxup.FormattingEnabled = True
        Me.ComboBoxup.Location = New System.Drawing.Point(614, 655)
        Me.ComboBoxup.Name = "ComboBoxup"
        Me.ComboBoxup.Size = New System.Drawing.Size(107, 24)
        Me.ComboBoxup.TabIndex = 422
        '
        'Checkpri
        '
        Me.Checkpri.BackColor = System.Drawing.Color.Transparent
        Me.Checkpri.Checked = True
        Me.Checkpri.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Checkpri.ForeColor = System.Drawing.Color.Black
        Me.Checkpri.Location = New System.Drawing.Point(921, 555)
        Me.Checkpri.Name = "Checkpri"
        Me.Checkpri.Size = New System.Drawing.Size(61, 20)
        Me.Checkpri.TabIndex = 421
        Me.Checkpri.Text = "售價"
        Me.Checkpri.UseVisualStyleBackColor = False
        '
        'Checkpro
        '
        Me.Checkpro.BackColor = System.Drawing.Color.Transparent
        Me.Checkpro.Checked = True
        Me.Checkpro.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Checkpro.ForeColor = System.Drawing.Color.Black
        Me.Checkpro.Location = New System.Drawing.Point(742, 560)
        Me.Checkpro.Name = "Checkpro"
        Me.Checkpro.Size = New System.Drawing.Size(110, 20)
        Me.Checkpro.TabIndex = 420
        Me.Checkpro.Text = "商品名稱"
        Me.Checkpro.UseVisualStyleBackColor = False
        '
        'ComboSize
        '
        Me.ComboSize.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSize.FormattingEnabled = True
        Me.ComboSize.Location = New System.Drawing.Point(613, 589)
        Me.ComboSize.Name = "ComboSize"
        Me.ComboSize.Size = New System.Drawing.Size(58, 24)
        Me.ComboSize.TabIndex = 419
        '
        'ComboPrn
        '
        Me.ComboPrn.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboPrn.FormattingEnabled = True
        Me.ComboPrn.Location = New System.Drawing.Point(805, 501)
        Me.ComboPrn.Name = "ComboPrn"
        Me.ComboPrn.Size = New System.Drawing.Size(191, 24)
        Me.ComboPrn.TabIndex = 416
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(743, 682)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(124, 47)
        Me.Button1.TabIndex = 415
        Me.Button1.Text = "列印"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Location = New System.Drawing.Point(868, 682)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(124, 47)
        Me.Button5.TabIndex = 414
        Me.Button5.Text = "結束"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(512, 590)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 23)
        Me.Label5.TabIndex = 418
        Me.Label5.Text = "條碼字體"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(513, 558)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(90, 23)
        Me.Label9.TabIndex = 425
        Me.Label9.Text = "條碼類型"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(740, 501)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 23)
        Me.Label11.TabIndex = 417
        Me.Label11.Text = "條碼機"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LabelY
        '
        Me.LabelY.BackColor = System.Drawing.Color.Transparent
        Me.LabelY.ForeColor = System.Drawing.Color.Black
        Me.LabelY.Location = New System.Drawing.Point(863, 595)
        Me.LabelY.Name = "LabelY"
        Me.LabelY.Size = New System.Drawing.Size(69, 23)
        Me.LabelY.TabIndex = 429
        Me.LabelY.Text = "上下<┘"
        Me.LabelY.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxX
        '
        Me.TextBoxX.Location = New System.Drawing.Point(823, 595)
        Me.TextBoxX.Name = "TextBoxX"
        Me.TextBoxX.Size = New System.Drawing.Size(35, 22)
        Me.TextBoxX.TabIndex = 428
        Me.TextBoxX.Text = "200"
        '
        'LabelX
        '
        Me.LabelX.BackColor = System.Drawing.Color.Transparent
        Me.LabelX.ForeColor = System.Drawing.Color.Black
        Me.LabelX.Location = New System.Drawing.Point(749, 595)
        Me.LabelX.Name = "LabelX"
        Me.LabelX.Size = New System.Drawing.Size(63, 23)
        Me.LabelX.TabIndex = 427
        Me.LabelX.Text = "左右<┘"
        Me.LabelX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC100
        '
        Me.ComboC100.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC100.FormattingEnabled = True
        Me.ComboC100.Location = New System.Drawing.Point(543, 691)
        Me.ComboC100.Name = "ComboC100"
        Me.ComboC100.Size = New System.Drawing.Size(179, 24)
        Me.ComboC100.TabIndex = 423
        Me.ComboC100.Visible = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'BackgroundWorker1
        '
        Me.BackgroundWorker1.WorkerReportsProgress = True
        Me.BackgroundWorker1.WorkerSupportsCancellation = True
        '
        'Labelup
        '
        Me.Labelup.BackColor = System.Drawing.Color.Transparent
        Me.Labelup.ForeColor = System.Drawing.Color.Black
        Me.Labelup.Location = New System.Drawing.Point(513, 655)
        Me.Labelup.Name = "Labelup"
        Me.Labelup.Size = New System.Drawing.Size(90, 23)
        Me.Labelup.TabIndex = 435
        Me.Labelup.Text = "文字排列"
        Me.Labelup.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'panPic
        '
        Me.panPic.BackgroundImage = My.Resources.Resources.bg1
        Me.panPic.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panPic.Controls.Add(Me.LinkLabel3)
        Me.panPic.Controls.Add(Me.GroupBox2)
        Me.panPic.Location = New System.Drawing.Point(784, 136)
        Me.panPic.Name = "panPic"
        Me.panPic.Size = New System.Drawing.Size(183, 180)
        Me.panPic.TabIndex = 436
        Me.panPic.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(133, 158)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(47, 18)
        Me.LinkLabel3.TabIndex = 452
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "清除"
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.Buttonclose)
        Me.GroupBox2.Controls.Add(Me.btnSavePic)
        Me.GroupBox2.Controls.Add(Me.PictureBoxLogo)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 1)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(151, 160)
        Me.GroupBox2.TabIndex = 612
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Logo圖"
        '
        'Buttonclose
        '
        Me.Buttonclose.Location = New System.Drawing.Point(82, 117)
        Me.Buttonclose.Name = "Buttonclose"
        Me.Buttonclose.Size = New System.Drawing.Size(58, 32)
        Me.Buttonclose.TabIndex = 606
        Me.Buttonclose.Text = "關閉"
        Me.Buttonclose.UseVisualStyleBackColor = True
        '
        'btnSavePic
        '
        Me.btnSavePic.Location = New System.Drawing.Point(22, 117)
        Me.btnSavePic.Name = "btnSavePic"
        Me.btnSavePic.Size = New System.Drawing.Size(58, 32)
        Me.btnSavePic.TabIndex = 605
        Me.btnSavePic.Text = "儲存"
        Me.btnSavePic.UseVisualStyleBackColor = True
        '
        'PictureBoxLogo
        '
        Me.PictureBoxLogo.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBoxLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBoxLogo.Location = New System.Drawing.Point(22, 15)
        Me.PictureBoxLogo.Name = "PictureBoxLogo"
        Me.PictureBoxLogo.Size = New System.Drawing.Size(109, 97)
        Me.PictureBoxLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxLogo.TabIndex = 604
        Me.PictureBoxLogo.TabStop = False
        '
        'ComboC205
        '
        Me.ComboC205.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC205.FormattingEnabled = True
        Me.ComboC205.Location = New System.Drawing.Point(760, 558)
        Me.ComboC205.Name = "ComboC205"
        Me.ComboC205.Size = New System.Drawing.Size(139, 24)
        Me.ComboC205.TabIndex = 437
        '
        'lblC178
        '
        Me.lblC178.BackColor = System.Drawing.Color.Transparent
        Me.lblC178.ForeColor = System.Drawing.Color.Black
        Me.lblC178.Location = New System.Drawing.Point(743, 623)
        Me.lblC178.Name = "lblC178"
        Me.lblC178.Size = New System.Drawing.Size(109, 23)
        Me.lblC178.TabIndex = 439
        Me.lblC178.Text = "商品文字斷行"
        Me.lblC178.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC178
        '
        Me.ComboC178.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC178.FormattingEnabled = True
        Me.ComboC178.Location = New System.Drawing.Point(851, 623)
        Me.ComboC178.Name = "ComboC178"
        Me.ComboC178.Size = New System.Drawing.Size(139, 24)
        Me.ComboC178.TabIndex = 438
        '
        'txtChange
        '
        Me.txtChange.Location = New System.Drawing.Point(680, 721)
        Me.txtChange.Name = "txtChange"
        Me.txtChange.Size = New System.Drawing.Size(140, 22)
        Me.txtChange.TabIndex = 441
        Me.txtChange.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(547, 722)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 23)
        Me.Label2.TabIndex = 440
        Me.Label2.Text = "庫存調整單號 <┘"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'txtTRansfer
        '
        Me.txtTRansfer.Location = New System.Drawing.Point(392, 309)
        Me.txtTRansfer.Name = "txtTRansfer"
        Me.txtTRansfer.Size = New System.Drawing.Size(140, 22)
        Me.txtTRansfer.TabIndex = 443
        Me.txtTRansfer.Visible = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("新細明體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(283, 310)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(115, 23)
        Me.Label13.TabIndex = 442
        Me.Label13.Text = "調撥單號 <┘"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label13.Visible = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(2, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1011, 299)
        Me.TabControl1.TabIndex = 444
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1003, 270)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "商品條碼"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.LightGray
        Me.TabPage2.Controls.Add(Me.TextBox4)
        Me.TabPage2.Controls.Add(Me.Label19)
        Me.TabPage2.Controls.Add(Me.DataGridView1)
        Me.TabPage2.Controls.Add(Me.Button11)
        Me.TabPage2.Controls.Add(Me.TextBox3)
        Me.TabPage2.Controls.Add(Me.Label18)
        Me.TabPage2.Controls.Add(Me.TextBox2)
        Me.TabPage2.Controls.Add(Me.Label16)
        Me.TabPage2.Controls.Add(Me.TextBox1)
        Me.TabPage2.Controls.Add(Me.Label15)
        Me.TabPage2.Controls.Add(Me.Button9)
        Me.TabPage2.Controls.Add(Me.Button10)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1003, 270)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "自訂條碼"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(637, 9)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(100, 22)
        Me.TextBox4.TabIndex = 356
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(563, 8)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(117, 23)
        Me.Label19.TabIndex = 355
        Me.Label19.Text = "自訂名稱"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(9, 37)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(872, 223)
        Me.DataGridView1.TabIndex = 354
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Location = New System.Drawing.Point(784, 4)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(97, 30)
        Me.Button11.TabIndex = 353
        Me.Button11.Text = "代入"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(443, 9)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(100, 22)
        Me.TextBox3.TabIndex = 352
        Me.TextBox3.Text = "10"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(384, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(75, 23)
        Me.Label18.TabIndex = 351
        Me.Label18.Text = "終止號"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(258, 8)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(100, 22)
        Me.TextBox2.TabIndex = 350
        Me.TextBox2.Text = "1"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(201, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(75, 23)
        Me.Label16.TabIndex = 349
        Me.Label16.Text = "起始號"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(80, 8)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 348
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(75, 23)
        Me.Label15.TabIndex = 347
        Me.Label15.Text = "條碼位數"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Location = New System.Drawing.Point(898, 135)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(97, 81)
        Me.Button9.TabIndex = 51
        Me.Button9.Text = "全部清除"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Location = New System.Drawing.Point(899, 48)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(97, 81)
        Me.Button10.TabIndex = 50
        Me.Button10.Text = "確認加入"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(739, 529)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(56, 23)
        Me.Label20.TabIndex = 445
        Me.Label20.Text = "條碼紙"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboC281
        '
        Me.ComboC281.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC281.FormattingEnabled = True
        Me.ComboC281.Location = New System.Drawing.Point(805, 529)
        Me.ComboC281.Name = "ComboC281"
        Me.ComboC281.Size = New System.Drawing.Size(191, 24)
        Me.ComboC281.TabIndex = 446
        '
        'ComboC252
        '
        Me.ComboC252.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC252.FormattingEnabled = True
        Me.ComboC252.Location = New System.Drawing.Point(742, 418)
        Me.ComboC252.Name = "ComboC252"
        Me.ComboC252.Size = New System.Drawing.Size(234, 24)
        Me.ComboC252.TabIndex = 447
        '
        'lblC253
        '
        Me.lblC253.BackColor = System.Drawing.Color.Transparent
        Me.lblC253.ForeColor = System.Drawing.Color.Black
        Me.lblC253.Location = New System.Drawing.Point(737, 653)
        Me.lblC253.Name = "lblC253"
        Me.lblC253.Size = New System.Drawing.Size(109, 23)
        Me.lblC253.TabIndex = 448
        Me.lblC253.Text = "斷行方式"
        Me.lblC253.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC253
        '
        Me.ComboC253.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC253.FormattingEnabled = True
        Me.ComboC253.Location = New System.Drawing.Point(852, 652)
        Me.ComboC253.Name = "ComboC253"
        Me.ComboC253.Size = New System.Drawing.Size(140, 24)
        Me.ComboC253.TabIndex = 449
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.DarkRed
        Me.Label21.Location = New System.Drawing.Point(538, 311)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(95, 23)
        Me.Label21.TabIndex = 450
        Me.Label21.Text = "(點擊2下可刪除)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC254
        '
        Me.ComboC254.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC254.FormattingEnabled = True
        Me.ComboC254.Location = New System.Drawing.Point(674, 589)
        Me.ComboC254.Name = "ComboC254"
        Me.ComboC254.Size = New System.Drawing.Size(73, 24)
        Me.ComboC254.TabIndex = 451
        '
        'ComboC326
        '
        Me.ComboC326.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC326.FormattingEnabled = True
        Me.ComboC326.Location = New System.Drawing.Point(818, 474)
        Me.ComboC326.Name = "ComboC326"
        Me.ComboC326.Size = New System.Drawing.Size(178, 24)
        Me.ComboC326.TabIndex = 452
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(739, 474)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(83, 23)
        Me.Label22.TabIndex = 453
        Me.Label22.Text = "商品標示"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelDiscount
        '
        Me.LinkLabelDiscount.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelDiscount.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.LinkLabelDiscount.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelDiscount.Location = New System.Drawing.Point(938, 576)
        Me.LinkLabelDiscount.Name = "LinkLabelDiscount"
        Me.LinkLabelDiscount.Size = New System.Drawing.Size(43, 18)
        Me.LinkLabelDiscount.TabIndex = 454
        Me.LinkLabelDiscount.TabStop = True
        Me.LinkLabelDiscount.Text = "折扣"
        Me.LinkLabelDiscount.Visible = False
        '
        'CheckBoxDiscount
        '
        Me.CheckBoxDiscount.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxDiscount.Checked = True
        Me.CheckBoxDiscount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxDiscount.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxDiscount.Location = New System.Drawing.Point(921, 575)
        Me.CheckBoxDiscount.Name = "CheckBoxDiscount"
        Me.CheckBoxDiscount.Size = New System.Drawing.Size(19, 20)
        Me.CheckBoxDiscount.TabIndex = 455
        Me.CheckBoxDiscount.UseVisualStyleBackColor = False
        Me.CheckBoxDiscount.Visible = False
        '
        'PanelDiscount
        '
        Me.PanelDiscount.BackgroundImage = My.Resources.Resources.bg1
        Me.PanelDiscount.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PanelDiscount.Controls.Add(Me.LabelDC2)
        Me.PanelDiscount.Controls.Add(Me.TextBoxDC)
        Me.PanelDiscount.Controls.Add(Me.LabelDC1)
        Me.PanelDiscount.Location = New System.Drawing.Point(873, 595)
        Me.PanelDiscount.Name = "PanelDiscount"
        Me.PanelDiscount.Size = New System.Drawing.Size(116, 69)
        Me.PanelDiscount.TabIndex = 456
        Me.PanelDiscount.Visible = False
        '
        'LabelDC2
        '
        Me.LabelDC2.BackColor = System.Drawing.Color.Transparent
        Me.LabelDC2.ForeColor = System.Drawing.Color.Black
        Me.LabelDC2.Location = New System.Drawing.Point(86, 25)
        Me.LabelDC2.Name = "LabelDC2"
        Me.LabelDC2.Size = New System.Drawing.Size(17, 23)
        Me.LabelDC2.TabIndex = 409
        Me.LabelDC2.Text = "%"
        Me.LabelDC2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBoxDC
        '
        Me.TextBoxDC.Location = New System.Drawing.Point(46, 25)
        Me.TextBoxDC.Name = "TextBoxDC"
        Me.TextBoxDC.Size = New System.Drawing.Size(34, 22)
        Me.TextBoxDC.TabIndex = 408
        Me.TextBoxDC.Text = "100"
        '
        'LabelDC1
        '
        Me.LabelDC1.BackColor = System.Drawing.Color.Transparent
        Me.LabelDC1.ForeColor = System.Drawing.Color.Black
        Me.LabelDC1.Location = New System.Drawing.Point(6, 25)
        Me.LabelDC1.Name = "LabelDC1"
        Me.LabelDC1.Size = New System.Drawing.Size(42, 23)
        Me.LabelDC1.TabIndex = 406
        Me.LabelDC1.Text = "折扣"
        Me.LabelDC1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabelDC3
        '
        Me.LinkLabelDC3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelDC3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelDC3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabelDC3.Location = New System.Drawing.Point(980, 575)
        Me.LinkLabelDC3.Name = "LinkLabelDC3"
        Me.LinkLabelDC3.Size = New System.Drawing.Size(13, 18)
        Me.LinkLabelDC3.TabIndex = 457
        Me.LinkLabelDC3.TabStop = True
        Me.LinkLabelDC3.Text = "?"
        Me.LinkLabelDC3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelDC3.Visible = False
        '
        'txtimagesize
        '
        Me.txtimagesize.Location = New System.Drawing.Point(978, 446)
        Me.txtimagesize.Name = "txtimagesize"
        Me.txtimagesize.Size = New System.Drawing.Size(35, 22)
        Me.txtimagesize.TabIndex = 459
        Me.txtimagesize.Visible = False
        '
        'Labimagesize
        '
        Me.Labimagesize.BackColor = System.Drawing.Color.Transparent
        Me.Labimagesize.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labimagesize.ForeColor = System.Drawing.Color.Black
        Me.Labimagesize.Location = New System.Drawing.Point(882, 446)
        Me.Labimagesize.Name = "Labimagesize"
        Me.Labimagesize.Size = New System.Drawing.Size(94, 23)
        Me.Labimagesize.TabIndex = 458
        Me.Labimagesize.Text = "條碼圖寬<┘"
        Me.Labimagesize.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labimagesize.Visible = False
        '
        'frmBarcode2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.ControlBox = False
        Me.Controls.Add(Me.txtimagesize)
        Me.Controls.Add(Me.Labimagesize)
        Me.Controls.Add(Me.LinkLabelDC3)
        Me.Controls.Add(Me.PanelDiscount)
        Me.Controls.Add(Me.CheckBoxDiscount)
        Me.Controls.Add(Me.LinkLabelDiscount)
        Me.Controls.Add(Me.ComboC326)
        Me.Controls.Add(Me.ldg3)
        Me.Controls.Add(Me.TextBoxX)
        Me.Controls.Add(Me.ComboC254)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.ComboC253)
        Me.Controls.Add(Me.lblC253)
        Me.Controls.Add(Me.ComboC252)
        Me.Controls.Add(Me.ComboC281)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.panPic)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.txtTRansfer)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.ComboC178)
        Me.Controls.Add(Me.lblC178)
        Me.Controls.Add(Me.ComboC205)
        Me.Controls.Add(Me.Labelup)
        Me.Controls.Add(Me.TextBoxY)
        Me.Controls.Add(Me.ComboSize2)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TextBoxSP)
        Me.Controls.Add(Me.LabelSP)
        Me.Controls.Add(Me.LabelX)
        Me.Controls.Add(Me.ComboBoxTYPE)
        Me.Controls.Add(Me.ComboBoxup)
        Me.Controls.Add(Me.Checkpri)
        Me.Controls.Add(Me.Checkpro)
        Me.Controls.Add(Me.ComboPrn)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.LabelY)
        Me.Controls.Add(Me.LinkLabelLOGO)
        Me.Controls.Add(Me.TextBoxADD)
        Me.Controls.Add(Me.TextBoxPICY)
        Me.Controls.Add(Me.CheckBoxPIC)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.DataGrid1)
        Me.Controls.Add(Me.TextBoxBA)
        Me.Controls.Add(Me.TextBoxIN)
        Me.Controls.Add(Me.txtNum)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ldg6)
        Me.Controls.Add(Me.ldg4)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ldg1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboSize)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboC100)
        Me.Controls.Add(Me.PanelC)
        Me.Controls.Add(Me.txtChange)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TextBoxPTS)
        Me.Controls.Add(Me.LabelPTS)
        Me.Controls.Add(Me.TextBoxPICX)
        Me.Controls.Add(Me.LabelPICX)
        Me.Controls.Add(Me.LabelPICY)
        Me.Controls.Add(Me.ldg2)
        Me.Controls.Add(Me.ldg5)
        Me.Controls.Add(Me.Label22)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmBarcode2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "條碼列印"
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        CType(Me.DataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelC.ResumeLayout(False)
        Me.PanelC.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panPic.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.PictureBoxLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelDiscount.ResumeLayout(False)
        Me.PanelDiscount.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
