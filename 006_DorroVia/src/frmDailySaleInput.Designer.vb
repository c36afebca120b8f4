<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDailySaleInput
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.btnIn = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.lblFile = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboCImport = New System.Windows.Forms.ComboBox()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.List2 = New System.Windows.Forms.ListBox()
        Me.CheckOPEN = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblErr = New System.Windows.Forms.Label()
        Me.lblRt = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.btnAgain = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TL2 = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.Labelmoney = New System.Windows.Forms.Label()
        Me.Labelpro = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Labelorder = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnAdd = New System.Windows.Forms.Button()
        Me.gvS = New System.Windows.Forms.DataGridView()
        Me.DLs = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gvP = New System.Windows.Forms.DataGridView()
        Me.DLp = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.gvOrder = New System.Windows.Forms.DataGridView()
        Me.DL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.LabC59 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.LinkLabOption = New System.Windows.Forms.LinkLabel()
        Me.CheckBox4 = New System.Windows.Forms.CheckBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.gvS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.gvOrder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(17, 21)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(74, 24)
        Me.Label9.TabIndex = 355
        Me.Label9.Text = "讀取檔案"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnClose
        '
        Me.btnClose.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnClose.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnClose.FlatAppearance.BorderSize = 0
        Me.btnClose.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.ForeColor = System.Drawing.Color.Black
        Me.btnClose.Location = New System.Drawing.Point(903, 9)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(87, 32)
        Me.btnClose.TabIndex = 353
        Me.btnClose.Text = "關閉"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'btnIn
        '
        Me.btnIn.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnIn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnIn.FlatAppearance.BorderSize = 0
        Me.btnIn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnIn.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIn.ForeColor = System.Drawing.Color.Black
        Me.btnIn.Location = New System.Drawing.Point(862, 68)
        Me.btnIn.Name = "btnIn"
        Me.btnIn.Size = New System.Drawing.Size(116, 43)
        Me.btnIn.TabIndex = 352
        Me.btnIn.Text = "匯入"
        Me.btnIn.UseVisualStyleBackColor = True
        '
        'btnOpen
        '
        Me.btnOpen.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOpen.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOpen.FlatAppearance.BorderSize = 0
        Me.btnOpen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOpen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOpen.ForeColor = System.Drawing.Color.Black
        Me.btnOpen.Location = New System.Drawing.Point(862, ItemColC15)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(116, 43)
        Me.btnOpen.TabIndex = 364
        Me.btnOpen.Text = "開啟"
        Me.btnOpen.UseVisualStyleBackColor = True
        '
        'lblFile
        '
        Me.lblFile.BackColor = System.Drawing.Color.Transparent
        Me.lblFile.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFile.ForeColor = System.Drawing.Color.Black
        Me.lblFile.Location = New System.Drawing.Point(102, 21)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(743, 24)
        Me.lblFile.TabIndex = 365
        Me.lblFile.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel2.Location = New System.Drawing.Point(648, 16)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(235, ItemColC15)
        Me.LinkLabel2.TabIndex = 371
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "如何使用銷售資料匯入?"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel1.Location = New System.Drawing.Point(21, 13)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(136, ItemColC16)
        Me.LinkLabel1.TabIndex = 372
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "取得匯入格式"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.ComboCImport)
        Me.GroupBox1.Controls.Add(Me.LinkLabel3)
        Me.GroupBox1.Controls.Add(Me.CheckBox1)
        Me.GroupBox1.Controls.Add(Me.List2)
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
        Me.GroupBox1.TabIndex = 373
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "第一步【匯入檔案】"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(555, 86)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 24)
        Me.Label6.TabIndex = 405
        Me.Label6.Text = "匯入方式"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboCImport
        '
        Me.ComboCImport.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboCImport.FormattingEnabled = True
        Me.ComboCImport.Location = New System.Drawing.Point(637, 87)
        Me.ComboCImport.Name = "ComboCImport"
        Me.ComboCImport.Size = New System.Drawing.Size(208, 24)
        Me.ComboCImport.TabIndex = 404
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(700, 60)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(125, ItemColC16)
        Me.LinkLabel3.TabIndex = 403
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "以顧客代碼匯入"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(679, 63)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(15, 14)
        Me.CheckBox1.TabIndex = 402
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'List2
        '
        Me.List2.FormattingEnabled = True
        Me.List2.HorizontalScrollbar = True
        Me.List2.ItemHeight = 16
        Me.List2.Location = New System.Drawing.Point(12, 117)
        Me.List2.Name = "List2"
        Me.List2.ScrollAlwaysVisible = True
        Me.List2.Size = New System.Drawing.Size(833, 100)
        Me.List2.TabIndex = 401
        '
        'CheckOPEN
        '
        Me.CheckOPEN.BackColor = System.Drawing.Color.Transparent
        Me.CheckOPEN.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckOPEN.ForeColor = System.Drawing.Color.Black
        Me.CheckOPEN.Location = New System.Drawing.Point(862, 126)
        Me.CheckOPEN.Name = "CheckOPEN"
        Me.CheckOPEN.Size = New System.Drawing.Size(116, ItemColC16)
        Me.CheckOPEN.TabIndex = 379
        Me.CheckOPEN.TabStop = False
        Me.CheckOPEN.Text = "匯入後開啟"
        Me.CheckOPEN.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label1.Location = New System.Drawing.Point(213, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, ItemColC15)
        Me.Label1.TabIndex = 381
        Me.Label1.Text = "錯誤筆數"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Location = New System.Drawing.Point(15, 92)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, ItemColC15)
        Me.Label3.TabIndex = 380
        Me.Label3.Text = "正確筆數 "
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblErr
        '
        Me.lblErr.BackColor = System.Drawing.Color.Transparent
        Me.lblErr.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErr.ForeColor = System.Drawing.Color.Black
        Me.lblErr.Location = New System.Drawing.Point(319, 93)
        Me.lblErr.Name = "lblErr"
        Me.lblErr.Size = New System.Drawing.Size(85, 18)
        Me.lblErr.TabIndex = 383
        Me.lblErr.Text = "0"
        Me.lblErr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblRt
        '
        Me.lblRt.BackColor = System.Drawing.Color.Transparent
        Me.lblRt.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRt.ForeColor = System.Drawing.Color.Black
        Me.lblRt.Location = New System.Drawing.Point(120, 93)
        Me.lblRt.Name = "lblRt"
        Me.lblRt.Size = New System.Drawing.Size(73, 18)
        Me.lblRt.TabIndex = 382
        Me.lblRt.Text = "0"
        Me.lblRt.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblCount
        '
        Me.lblCount.BackColor = System.Drawing.Color.Transparent
        Me.lblCount.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ForeColor = System.Drawing.Color.Black
        Me.lblCount.Location = New System.Drawing.Point(86, 57)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(80, 24)
        Me.lblCount.TabIndex = 379
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.Transparent
        Me.Label40.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label40.ForeColor = System.Drawing.Color.Black
        Me.Label40.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label40.Location = New System.Drawing.Point(179, 60)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(24, 18)
        Me.Label40.TabIndex = 378
        Me.Label40.Text = "筆"
        Me.Label40.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label41
        '
        Me.Label41.BackColor = System.Drawing.Color.Transparent
        Me.Label41.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label41.ForeColor = System.Drawing.Color.Black
        Me.Label41.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label41.Location = New System.Drawing.Point(18, 60)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(56, 18)
        Me.Label41.TabIndex = 376
        Me.Label41.Text = "已檢查"
        Me.Label41.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAgain
        '
        Me.btnAgain.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnAgain.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAgain.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnAgain.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAgain.ForeColor = System.Drawing.Color.White
        Me.btnAgain.Location = New System.Drawing.Point(862, 68)
        Me.btnAgain.Name = "btnAgain"
        Me.btnAgain.Size = New System.Drawing.Size(116, 43)
        Me.btnAgain.TabIndex = 370
        Me.btnAgain.Text = "重新匯入"
        Me.btnAgain.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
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
        Me.GroupBox2.TabIndex = 374
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "第二步【資料預覽】"
        '
        'TL2
        '
        Me.TL2.AutoSize = True
        Me.TL2.BackColor = System.Drawing.Color.DarkGray
        Me.TL2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TL2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL2.Location = New System.Drawing.Point(231, 0)
        Me.TL2.Name = "TL2"
        Me.TL2.Size = New System.Drawing.Size(ItemColC15, ItemColC16)
        Me.TL2.TabIndex = 380
        Me.TL2.Text = "0"
        Me.TL2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL2.Visible = False
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(327, 101)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(17, 18)
        Me.TL1.TabIndex = 374
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'Labelmoney
        '
        Me.Labelmoney.BackColor = System.Drawing.Color.Transparent
        Me.Labelmoney.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelmoney.ForeColor = System.Drawing.Color.Black
        Me.Labelmoney.Location = New System.Drawing.Point(848, 391)
        Me.Labelmoney.Name = "Labelmoney"
        Me.Labelmoney.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Labelmoney.TabIndex = 377
        Me.Labelmoney.Text = "0"
        Me.Labelmoney.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelpro
        '
        Me.Labelpro.BackColor = System.Drawing.Color.Transparent
        Me.Labelpro.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelpro.ForeColor = System.Drawing.Color.Black
        Me.Labelpro.Location = New System.Drawing.Point(848, 331)
        Me.Labelpro.Name = "Labelpro"
        Me.Labelpro.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Labelpro.TabIndex = 376
        Me.Labelpro.Text = "0"
        Me.Labelpro.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(848, 361)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Label5.TabIndex = 374
        Me.Label5.Text = " 總銷單金額 "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(848, 301)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Label4.TabIndex = 373
        Me.Label4.Text = " 總商品數 "
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelorder
        '
        Me.Labelorder.BackColor = System.Drawing.Color.Transparent
        Me.Labelorder.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelorder.ForeColor = System.Drawing.Color.Black
        Me.Labelorder.Location = New System.Drawing.Point(848, 268)
        Me.Labelorder.Name = "Labelorder"
        Me.Labelorder.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Labelorder.TabIndex = 375
        Me.Labelorder.Text = "0"
        Me.Labelorder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(848, 238)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, ItemColC15)
        Me.Label2.TabIndex = 372
        Me.Label2.Text = "銷單筆數 "
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnAdd
        '
        Me.btnAdd.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.btnAdd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAdd.FlatAppearance.BorderSize = 0
        Me.btnAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAdd.ForeColor = System.Drawing.Color.Black
        Me.btnAdd.Location = New System.Drawing.Point(847, 413)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(131, 42)
        Me.btnAdd.TabIndex = 371
        Me.btnAdd.Text = "匯入銷單"
        Me.btnAdd.UseVisualStyleBackColor = True
        '
        'gvS
        '
        Me.gvS.AllowUserToAddRows = False
        Me.gvS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvS.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DLs})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvS.DefaultCellStyle = DataGridViewCellStyle5
        Me.gvS.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.gvS.Location = New System.Drawing.Point(9, 353)
        Me.gvS.Name = "gvS"
        Me.gvS.ReadOnly = True
        Me.gvS.RowTemplate.Height = 24
        Me.gvS.Size = New System.Drawing.Size(825, 102)
        Me.gvS.TabIndex = 2
        '
        'DLs
        '
        Me.DLs.DataPropertyName = "DLs"
        Me.DLs.HeaderText = "刪"
        Me.DLs.Name = "DLs"
        Me.DLs.ReadOnly = True
        Me.DLs.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DLs.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DLs.Width = 30
        '
        'gvP
        '
        Me.gvP.AllowUserToAddRows = False
        Me.gvP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DLp})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.gvP.DefaultCellStyle = DataGridViewCellStyle6
        Me.gvP.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.gvP.Location = New System.Drawing.Point(9, 235)
        Me.gvP.Name = "gvP"
        Me.gvP.ReadOnly = True
        Me.gvP.RowTemplate.Height = 24
        Me.gvP.Size = New System.Drawing.Size(825, 115)
        Me.gvP.TabIndex = 1
        '
        'DLp
        '
        Me.DLp.DataPropertyName = "DLp"
        Me.DLp.HeaderText = "刪"
        Me.DLp.Name = "DLp"
        Me.DLp.ReadOnly = True
        Me.DLp.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DLp.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DLp.Width = 30
        '
        'gvOrder
        '
        Me.gvOrder.AllowUserToAddRows = False
        Me.gvOrder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.gvOrder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DL})
        Me.gvOrder.Location = New System.Drawing.Point(9, 21)
        Me.gvOrder.Name = "gvOrder"
        Me.gvOrder.ReadOnly = True
        Me.gvOrder.RowTemplate.Height = 24
        Me.gvOrder.Size = New System.Drawing.Size(975, 212)
        Me.gvOrder.TabIndex = 0
        '
        'DL
        '
        Me.DL.DataPropertyName = "DL"
        Me.DL.HeaderText = "刪"
        Me.DL.Name = "DL"
        Me.DL.ReadOnly = True
        Me.DL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DL.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DL.Width = 30
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(471, 9)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(214, 24)
        Me.ComboC43.TabIndex = 397
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(387, 9)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(76, 24)
        Me.LabC43.TabIndex = 398
        Me.LabC43.Text = "匯入據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label37
        '
        Me.Label37.BackColor = System.Drawing.Color.Transparent
        Me.Label37.ForeColor = System.Drawing.Color.White
        Me.Label37.Location = New System.Drawing.Point(230, 275)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 22)
        Me.Label37.TabIndex = 402
        Me.Label37.Text = "物流商"
        Me.Label37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label37.Visible = False
        '
        'LabC59
        '
        Me.LabC59.BackColor = System.Drawing.Color.Transparent
        Me.LabC59.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC59.ForeColor = System.Drawing.Color.Navy
        Me.LabC59.Location = New System.Drawing.Point(423, 278)
        Me.LabC59.Name = "LabC59"
        Me.LabC59.Size = New System.Drawing.Size(135, 16)
        Me.LabC59.TabIndex = 406
        Me.LabC59.Text = "xxxx,貨到收款"
        Me.LabC59.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabC59.Visible = False
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.Transparent
        Me.Label38.ForeColor = System.Drawing.Color.White
        Me.Label38.Location = New System.Drawing.Point(551, 275)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(77, 22)
        Me.Label38.TabIndex = 404
        Me.Label38.Text = "物流單號"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label38.Visible = False
        '
        'LinkLabOption
        '
        Me.LinkLabOption.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabOption.LinkColor = System.Drawing.Color.DarkBlue
        Me.LinkLabOption.Location = New System.Drawing.Point(240, 12)
        Me.LinkLabOption.Name = "LinkLabOption"
        Me.LinkLabOption.Size = New System.Drawing.Size(89, ItemColC15)
        Me.LinkLabOption.TabIndex = 927
        Me.LinkLabOption.TabStop = True
        Me.LinkLabOption.Text = "自訂格式"
        Me.LinkLabOption.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBox4
        '
        Me.CheckBox4.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox4.ForeColor = System.Drawing.Color.Black
        Me.CheckBox4.Location = New System.Drawing.Point(225, 11)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(116, ItemColC16)
        Me.CheckBox4.TabIndex = 926
        Me.CheckBox4.TabStop = False
        Me.CheckBox4.UseVisualStyleBackColor = False
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.Location = New System.Drawing.Point(311, 12)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(17, ItemColC15)
        Me.LinkLabel4.TabIndex = 928
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "?"
        Me.LinkLabel4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDailySaleInput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.LinkLabOption)
        Me.Controls.Add(Me.CheckBox4)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.ComboC43)
        Me.Controls.Add(Me.LabC43)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.Label37)
        Me.Controls.Add(Me.LabC59)
        Me.Controls.Add(Me.Label38)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDailySaleInput"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "銷售資料匯入"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.gvS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.gvOrder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnIn As System.Windows.Forms.Button
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboCImport As System.Windows.Forms.ComboBox
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents List2 As System.Windows.Forms.ListBox
    Friend WithEvents CheckOPEN As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblErr As System.Windows.Forms.Label
    Friend WithEvents lblRt As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents btnAgain As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TL2 As System.Windows.Forms.Label
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents Labelmoney As System.Windows.Forms.Label
    Friend WithEvents Labelpro As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Labelorder As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents gvS As System.Windows.Forms.DataGridView
    Friend WithEvents DLs As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents gvP As System.Windows.Forms.DataGridView
    Friend WithEvents DLp As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents gvOrder As System.Windows.Forms.DataGridView
    Friend WithEvents DL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ComboC43 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC43 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents LabC59 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents LinkLabOption As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox4 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Private END1 As Boolean
    Private Const ItemColC15 = frmCustOrder.ItemColC15, ItemColC16 = frmCustOrder.ItemColC16
End Class
