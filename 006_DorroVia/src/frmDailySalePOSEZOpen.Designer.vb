Partial Class frmDailySalePOSEZOpen
    Inherits System.Windows.Forms.Form

    '注意: 以下為 Windows 表單設計工具所需的程序
    '可以使用 Windows 表單設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDailySalePOSEZOpen))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Lb1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lb2 = New System.Windows.Forms.Label()
        Me.b02 = New System.Windows.Forms.Button()
        Me.b01 = New System.Windows.Forms.Button()
        Me.lflgtable = New System.Windows.Forms.Label()
        Me.btnTPd = New System.Windows.Forms.Button()
        Me.btnTPu = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.a006 = New System.Windows.Forms.Button()
        Me.a001 = New System.Windows.Forms.Button()
        Me.a016 = New System.Windows.Forms.Button()
        Me.a011 = New System.Windows.Forms.Button()
        Me.a017 = New System.Windows.Forms.Button()
        Me.a012 = New System.Windows.Forms.Button()
        Me.a007 = New System.Windows.Forms.Button()
        Me.a002 = New System.Windows.Forms.Button()
        Me.a013 = New System.Windows.Forms.Button()
        Me.a003 = New System.Windows.Forms.Button()
        Me.a018 = New System.Windows.Forms.Button()
        Me.a010 = New System.Windows.Forms.Button()
        Me.a009 = New System.Windows.Forms.Button()
        Me.a014 = New System.Windows.Forms.Button()
        Me.a015 = New System.Windows.Forms.Button()
        Me.a020 = New System.Windows.Forms.Button()
        Me.a019 = New System.Windows.Forms.Button()
        Me.a005 = New System.Windows.Forms.Button()
        Me.a004 = New System.Windows.Forms.Button()
        Me.a008 = New System.Windows.Forms.Button()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.btnEnd = New System.Windows.Forms.Button()
        Me.ltag = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Labelfonto = New System.Windows.Forms.Label()
        Me.Labelfontc = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.Panel()
        Me.LabLoadmsg = New System.Windows.Forms.Label()
        Me.LabelEmpLoad = New System.Windows.Forms.Label()
        Me.a021 = New System.Windows.Forms.Button()
        Me.a022 = New System.Windows.Forms.Button()
        Me.a023 = New System.Windows.Forms.Button()
        Me.a024 = New System.Windows.Forms.Button()
        Me.a025 = New System.Windows.Forms.Button()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.TxtBackDay = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.Panel()
        Me.Labelarea = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.btnAPu = New System.Windows.Forms.Button()
        Me.b03 = New System.Windows.Forms.Button()
        Me.b04 = New System.Windows.Forms.Button()
        Me.b05 = New System.Windows.Forms.Button()
        Me.b06 = New System.Windows.Forms.Button()
        Me.btnAPd = New System.Windows.Forms.Button()
        Me.b07 = New System.Windows.Forms.Button()
        Me.b08 = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.原始銷售單據ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.銷退單據ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.其他收入ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.報表StripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.教學ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.打單ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.換位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.拆位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.併位ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.保留ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.消費時間限制ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.計時收費ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.提醒ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.交接班ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TimerCH = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Timercard = New System.Windows.Forms.Timer(Me.components)
        Me.店取ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panOut.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 60000
        '
        'Lb1
        '
        Me.Lb1.AutoSize = True
        Me.Lb1.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Lb1.ForeColor = System.Drawing.Color.Black
        Me.Lb1.Location = New System.Drawing.Point(49, 15)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(18, 19)
        Me.Lb1.TabIndex = 233
        Me.Lb1.Text = "0"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(9, 15)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(27, 22)
        Me.Label9.TabIndex = 232
        Me.Label9.Text = "第"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(81, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(27, 16)
        Me.Label10.TabIndex = 234
        Me.Label10.Text = "頁"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(181, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 16)
        Me.Label11.TabIndex = 237
        Me.Label11.Text = "頁"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(108, 15)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 16)
        Me.Label12.TabIndex = 235
        Me.Label12.Text = "共"
        '
        'Lb2
        '
        Me.Lb2.AutoSize = True
        Me.Lb2.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Lb2.ForeColor = System.Drawing.Color.Black
        Me.Lb2.Location = New System.Drawing.Point(146, 15)
        Me.Lb2.Name = "Lb2"
        Me.Lb2.Size = New System.Drawing.Size(18, 19)
        Me.Lb2.TabIndex = 236
        Me.Lb2.Text = "0"
        '
        'b02
        '
        Me.b02.BackColor = System.Drawing.Color.Transparent
        Me.b02.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b02.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b02.FlatAppearance.BorderSize = 0
        Me.b02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b02.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b02.ForeColor = System.Drawing.Color.Black
        Me.b02.Location = New System.Drawing.Point(103, 40)
        Me.b02.Name = "b02"
        Me.b02.Size = New System.Drawing.Size(95, 75)
        Me.b02.TabIndex = 2
        Me.b02.UseVisualStyleBackColor = False
        '
        'b01
        '
        Me.b01.BackColor = System.Drawing.Color.Transparent
        Me.b01.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b01.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b01.FlatAppearance.BorderSize = 0
        Me.b01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b01.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b01.ForeColor = System.Drawing.Color.Black
        Me.b01.Location = New System.Drawing.Point(6, 40)
        Me.b01.Name = "b01"
        Me.b01.Size = New System.Drawing.Size(95, 75)
        Me.b01.TabIndex = 1
        Me.b01.UseVisualStyleBackColor = False
        '
        'lflgtable
        '
        Me.lflgtable.Location = New System.Drawing.Point(338, 14)
        Me.lflgtable.Name = "lflgtable"
        Me.lflgtable.Size = New System.Drawing.Size(100, 23)
        Me.lflgtable.TabIndex = 248
        Me.lflgtable.Visible = False
        '
        'btnTPd
        '
        Me.btnTPd.BackColor = System.Drawing.Color.Transparent
        Me.btnTPd.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnTPd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTPd.FlatAppearance.BorderSize = 0
        Me.btnTPd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTPd.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnTPd.ForeColor = System.Drawing.Color.Black
        Me.btnTPd.Location = New System.Drawing.Point(829, 650)
        Me.btnTPd.Name = "btnTPd"
        Me.btnTPd.Size = New System.Drawing.Size(89, 75)
        Me.btnTPd.TabIndex = 42
        Me.btnTPd.Text = "下一頁"
        Me.btnTPd.UseVisualStyleBackColor = False
        '
        'btnTPu
        '
        Me.btnTPu.BackColor = System.Drawing.Color.Transparent
        Me.btnTPu.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnTPu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnTPu.FlatAppearance.BorderSize = 0
        Me.btnTPu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnTPu.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnTPu.ForeColor = System.Drawing.Color.Black
        Me.btnTPu.Location = New System.Drawing.Point(734, 650)
        Me.btnTPu.Name = "btnTPu"
        Me.btnTPu.Size = New System.Drawing.Size(95, 75)
        Me.btnTPu.TabIndex = 41
        Me.btnTPu.Text = "上一頁"
        Me.btnTPu.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(35, 10)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(18, 19)
        Me.Label3.TabIndex = 135
        Me.Label3.Text = "1"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(0, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 16)
        Me.Label2.TabIndex = 134
        Me.Label2.Text = "第"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(65, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 16)
        Me.Label4.TabIndex = 136
        Me.Label4.Text = "頁"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(65, 43)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 16)
        Me.Label7.TabIndex = 139
        Me.Label7.Text = "頁"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(0, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(26, 16)
        Me.Label6.TabIndex = 137
        Me.Label6.Text = "共"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(35, 43)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(18, 19)
        Me.Label5.TabIndex = 138
        Me.Label5.Text = "1"
        '
        'a006
        '
        Me.a006.BackColor = System.Drawing.Color.Transparent
        Me.a006.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a006.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a006.ForeColor = System.Drawing.Color.Black
        Me.a006.Location = New System.Drawing.Point(5, 102)
        Me.a006.Name = "a006"
        Me.a006.Size = New System.Drawing.Size(192, 96)
        Me.a006.TabIndex = 15
        Me.a006.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a006.UseVisualStyleBackColor = False
        '
        'a001
        '
        Me.a001.BackColor = System.Drawing.Color.Transparent
        Me.a001.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a001.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a001.ForeColor = System.Drawing.Color.Black
        Me.a001.Location = New System.Drawing.Point(5, 5)
        Me.a001.Name = "a001"
        Me.a001.Size = New System.Drawing.Size(192, 96)
        Me.a001.TabIndex = 10
        Me.a001.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a001.UseVisualStyleBackColor = False
        '
        'a016
        '
        Me.a016.BackColor = System.Drawing.Color.Transparent
        Me.a016.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a016.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a016.ForeColor = System.Drawing.Color.Black
        Me.a016.Location = New System.Drawing.Point(5, 296)
        Me.a016.Name = "a016"
        Me.a016.Size = New System.Drawing.Size(192, 96)
        Me.a016.TabIndex = 25
        Me.a016.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a016.UseVisualStyleBackColor = False
        '
        'a011
        '
        Me.a011.BackColor = System.Drawing.Color.Transparent
        Me.a011.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a011.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a011.ForeColor = System.Drawing.Color.Black
        Me.a011.Location = New System.Drawing.Point(5, 199)
        Me.a011.Name = "a011"
        Me.a011.Size = New System.Drawing.Size(192, 96)
        Me.a011.TabIndex = 20
        Me.a011.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a011.UseVisualStyleBackColor = False
        '
        'a017
        '
        Me.a017.BackColor = System.Drawing.Color.Transparent
        Me.a017.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a017.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a017.ForeColor = System.Drawing.Color.Black
        Me.a017.Location = New System.Drawing.Point(198, 297)
        Me.a017.Name = "a017"
        Me.a017.Size = New System.Drawing.Size(192, 96)
        Me.a017.TabIndex = 26
        Me.a017.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a017.UseVisualStyleBackColor = False
        '
        'a012
        '
        Me.a012.BackColor = System.Drawing.Color.Transparent
        Me.a012.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a012.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a012.ForeColor = System.Drawing.Color.Black
        Me.a012.Location = New System.Drawing.Point(198, 200)
        Me.a012.Name = "a012"
        Me.a012.Size = New System.Drawing.Size(192, 96)
        Me.a012.TabIndex = 21
        Me.a012.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a012.UseVisualStyleBackColor = False
        '
        'a007
        '
        Me.a007.BackColor = System.Drawing.Color.Transparent
        Me.a007.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a007.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a007.ForeColor = System.Drawing.Color.Black
        Me.a007.Location = New System.Drawing.Point(198, 103)
        Me.a007.Name = "a007"
        Me.a007.Size = New System.Drawing.Size(192, 96)
        Me.a007.TabIndex = 16
        Me.a007.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a007.UseVisualStyleBackColor = False
        '
        'a002
        '
        Me.a002.BackColor = System.Drawing.Color.Transparent
        Me.a002.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a002.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a002.ForeColor = System.Drawing.Color.Black
        Me.a002.Location = New System.Drawing.Point(198, 5)
        Me.a002.Name = "a002"
        Me.a002.Size = New System.Drawing.Size(192, 96)
        Me.a002.TabIndex = 11
        Me.a002.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a002.UseVisualStyleBackColor = False
        '
        'a013
        '
        Me.a013.BackColor = System.Drawing.Color.Transparent
        Me.a013.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a013.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a013.ForeColor = System.Drawing.Color.Black
        Me.a013.Location = New System.Drawing.Point(391, 200)
        Me.a013.Name = "a013"
        Me.a013.Size = New System.Drawing.Size(192, 96)
        Me.a013.TabIndex = 22
        Me.a013.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a013.UseVisualStyleBackColor = False
        '
        'a003
        '
        Me.a003.BackColor = System.Drawing.Color.Transparent
        Me.a003.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a003.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a003.ForeColor = System.Drawing.Color.Black
        Me.a003.Location = New System.Drawing.Point(391, 5)
        Me.a003.Name = "a003"
        Me.a003.Size = New System.Drawing.Size(192, 96)
        Me.a003.TabIndex = 12
        Me.a003.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a003.UseVisualStyleBackColor = False
        '
        'a018
        '
        Me.a018.BackColor = System.Drawing.Color.Transparent
        Me.a018.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a018.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a018.ForeColor = System.Drawing.Color.Black
        Me.a018.Location = New System.Drawing.Point(391, 297)
        Me.a018.Name = "a018"
        Me.a018.Size = New System.Drawing.Size(192, 96)
        Me.a018.TabIndex = 27
        Me.a018.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a018.UseVisualStyleBackColor = False
        '
        'a010
        '
        Me.a010.BackColor = System.Drawing.Color.Transparent
        Me.a010.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a010.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a010.ForeColor = System.Drawing.Color.Black
        Me.a010.Location = New System.Drawing.Point(777, 102)
        Me.a010.Name = "a010"
        Me.a010.Size = New System.Drawing.Size(192, 96)
        Me.a010.TabIndex = 19
        Me.a010.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a010.UseVisualStyleBackColor = False
        '
        'a009
        '
        Me.a009.BackColor = System.Drawing.Color.Transparent
        Me.a009.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a009.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a009.ForeColor = System.Drawing.Color.Black
        Me.a009.Location = New System.Drawing.Point(584, 102)
        Me.a009.Name = "a009"
        Me.a009.Size = New System.Drawing.Size(192, 96)
        Me.a009.TabIndex = 18
        Me.a009.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a009.UseVisualStyleBackColor = False
        '
        'a014
        '
        Me.a014.BackColor = System.Drawing.Color.Transparent
        Me.a014.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a014.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a014.ForeColor = System.Drawing.Color.Black
        Me.a014.Location = New System.Drawing.Point(584, 199)
        Me.a014.Name = "a014"
        Me.a014.Size = New System.Drawing.Size(192, 96)
        Me.a014.TabIndex = 23
        Me.a014.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a014.UseVisualStyleBackColor = False
        '
        'a015
        '
        Me.a015.BackColor = System.Drawing.Color.Transparent
        Me.a015.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a015.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a015.ForeColor = System.Drawing.Color.Black
        Me.a015.Location = New System.Drawing.Point(777, 199)
        Me.a015.Name = "a015"
        Me.a015.Size = New System.Drawing.Size(192, 96)
        Me.a015.TabIndex = 24
        Me.a015.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a015.UseVisualStyleBackColor = False
        '
        'a020
        '
        Me.a020.BackColor = System.Drawing.Color.Transparent
        Me.a020.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a020.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a020.ForeColor = System.Drawing.Color.Black
        Me.a020.Location = New System.Drawing.Point(777, 296)
        Me.a020.Name = "a020"
        Me.a020.Size = New System.Drawing.Size(192, 96)
        Me.a020.TabIndex = 29
        Me.a020.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a020.UseVisualStyleBackColor = False
        '
        'a019
        '
        Me.a019.BackColor = System.Drawing.Color.Transparent
        Me.a019.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a019.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a019.ForeColor = System.Drawing.Color.Black
        Me.a019.Location = New System.Drawing.Point(584, 296)
        Me.a019.Name = "a019"
        Me.a019.Size = New System.Drawing.Size(192, 96)
        Me.a019.TabIndex = 28
        Me.a019.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a019.UseVisualStyleBackColor = False
        '
        'a005
        '
        Me.a005.BackColor = System.Drawing.Color.Transparent
        Me.a005.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a005.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a005.ForeColor = System.Drawing.Color.Black
        Me.a005.Location = New System.Drawing.Point(777, 5)
        Me.a005.Name = "a005"
        Me.a005.Size = New System.Drawing.Size(192, 96)
        Me.a005.TabIndex = 14
        Me.a005.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a005.UseVisualStyleBackColor = False
        '
        'a004
        '
        Me.a004.BackColor = System.Drawing.Color.Transparent
        Me.a004.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a004.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a004.ForeColor = System.Drawing.Color.Black
        Me.a004.Location = New System.Drawing.Point(584, 5)
        Me.a004.Name = "a004"
        Me.a004.Size = New System.Drawing.Size(192, 96)
        Me.a004.TabIndex = 13
        Me.a004.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a004.UseVisualStyleBackColor = False
        '
        'a008
        '
        Me.a008.BackColor = System.Drawing.Color.Transparent
        Me.a008.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a008.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a008.ForeColor = System.Drawing.Color.Black
        Me.a008.Location = New System.Drawing.Point(391, 103)
        Me.a008.Name = "a008"
        Me.a008.Size = New System.Drawing.Size(192, 96)
        Me.a008.TabIndex = 17
        Me.a008.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a008.UseVisualStyleBackColor = False
        '
        'RadioButton5
        '
        Me.RadioButton5.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton5.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton5.FlatAppearance.BorderSize = 0
        Me.RadioButton5.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton5.ForeColor = System.Drawing.Color.Black
        Me.RadioButton5.Location = New System.Drawing.Point(329, 2)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(80, 75)
        Me.RadioButton5.TabIndex = 39
        Me.RadioButton5.Text = "保留"
        Me.RadioButton5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton5.UseVisualStyleBackColor = False
        '
        'RadioButton4
        '
        Me.RadioButton4.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton4.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton4.FlatAppearance.BorderSize = 0
        Me.RadioButton4.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton4.ForeColor = System.Drawing.Color.Black
        Me.RadioButton4.Location = New System.Drawing.Point(249, 2)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(80, 75)
        Me.RadioButton4.TabIndex = 38
        Me.RadioButton4.Text = "併位"
        Me.RadioButton4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton4.UseVisualStyleBackColor = False
        '
        'RadioButton3
        '
        Me.RadioButton3.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton3.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton3.FlatAppearance.BorderSize = 0
        Me.RadioButton3.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton3.ForeColor = System.Drawing.Color.Black
        Me.RadioButton3.Location = New System.Drawing.Point(169, 2)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(80, 75)
        Me.RadioButton3.TabIndex = 37
        Me.RadioButton3.Text = "拆位"
        Me.RadioButton3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton3.UseVisualStyleBackColor = False
        '
        'RadioButton2
        '
        Me.RadioButton2.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton2.FlatAppearance.BorderSize = 0
        Me.RadioButton2.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton2.ForeColor = System.Drawing.Color.Black
        Me.RadioButton2.Location = New System.Drawing.Point(89, 2)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(80, 75)
        Me.RadioButton2.TabIndex = 36
        Me.RadioButton2.Text = "換位"
        Me.RadioButton2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton2.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton1.Checked = True
        Me.RadioButton1.FlatAppearance.BorderSize = 0
        Me.RadioButton1.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton1.ForeColor = System.Drawing.Color.Black
        Me.RadioButton1.Location = New System.Drawing.Point(8, 1)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(80, 75)
        Me.RadioButton1.TabIndex = 35
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "打單"
        Me.RadioButton1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton1.UseVisualStyleBackColor = False
        '
        'btnEnd
        '
        Me.btnEnd.BackColor = System.Drawing.Color.Transparent
        Me.btnEnd.BackgroundImage = My.Resources.Resources.icon_Pink2
        Me.btnEnd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnEnd.FlatAppearance.BorderSize = 0
        Me.btnEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnEnd.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnEnd.ForeColor = System.Drawing.Color.Black
        Me.btnEnd.Location = New System.Drawing.Point(918, 650)
        Me.btnEnd.Name = "btnEnd"
        Me.btnEnd.Size = New System.Drawing.Size(90, 75)
        Me.btnEnd.TabIndex = 43
        Me.btnEnd.Text = "結束"
        Me.btnEnd.UseVisualStyleBackColor = False
        '
        'ltag
        '
        Me.ltag.BackColor = System.Drawing.Color.Transparent
        Me.ltag.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ltag.Location = New System.Drawing.Point(454, 16)
        Me.ltag.Name = "ltag"
        Me.ltag.Size = New System.Drawing.Size(100, 23)
        Me.ltag.TabIndex = 246
        Me.ltag.Text = "Label8"
        Me.ltag.Visible = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "timeUp.png")
        Me.ImageList1.Images.SetKeyName(1, "time.png")
        Me.ImageList1.Images.SetKeyName(2, "timeUpUnChecked.jpg")
        Me.ImageList1.Images.SetKeyName(3, "timeUpCheckedOut.jpg")
        Me.ImageList1.Images.SetKeyName(4, "timeUnChecked.jpg")
        Me.ImageList1.Images.SetKeyName(5, "timeCheckedOut.jpg")
        Me.ImageList1.Images.SetKeyName(6, "UnChecked.jpg")
        Me.ImageList1.Images.SetKeyName(7, "CheckedOut.jpg")
        Me.ImageList1.Images.SetKeyName(8, "info.png")
        Me.ImageList1.Images.SetKeyName(9, "bin.png")
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5000
        '
        'Labelfonto
        '
        Me.Labelfonto.BackColor = System.Drawing.Color.Transparent
        Me.Labelfonto.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Labelfonto.Location = New System.Drawing.Point(560, 16)
        Me.Labelfonto.Name = "Labelfonto"
        Me.Labelfonto.Size = New System.Drawing.Size(100, 23)
        Me.Labelfonto.TabIndex = 248
        Me.Labelfonto.Text = "Label8"
        Me.Labelfonto.Visible = False
        '
        'Labelfontc
        '
        Me.Labelfontc.BackColor = System.Drawing.Color.Transparent
        Me.Labelfontc.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Labelfontc.ForeColor = System.Drawing.Color.DarkRed
        Me.Labelfontc.Location = New System.Drawing.Point(241, 14)
        Me.Labelfontc.Name = "Labelfontc"
        Me.Labelfontc.Size = New System.Drawing.Size(100, 23)
        Me.Labelfontc.TabIndex = 249
        Me.Labelfontc.Text = "Label8"
        Me.Labelfontc.Visible = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.RadioButton6)
        Me.Panel1.Controls.Add(Me.RadioButton1)
        Me.Panel1.Controls.Add(Me.RadioButton2)
        Me.Panel1.Controls.Add(Me.RadioButton3)
        Me.Panel1.Controls.Add(Me.RadioButton4)
        Me.Panel1.Controls.Add(Me.RadioButton5)
        Me.Panel1.Location = New System.Drawing.Point(5, 648)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(496, 79)
        Me.Panel1.TabIndex = 250
        '
        'RadioButton6
        '
        Me.RadioButton6.Appearance = System.Windows.Forms.Appearance.Button
        Me.RadioButton6.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RadioButton6.FlatAppearance.BorderSize = 0
        Me.RadioButton6.Font = New System.Drawing.Font("微軟正黑體", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.RadioButton6.ForeColor = System.Drawing.Color.Black
        Me.RadioButton6.Location = New System.Drawing.Point(409, 2)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(80, 75)
        Me.RadioButton6.TabIndex = 40
        Me.RadioButton6.Text = "提醒"
        Me.RadioButton6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RadioButton6.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LabLoadmsg)
        Me.GroupBox2.Controls.Add(Me.LabelEmpLoad)
        Me.GroupBox2.Controls.Add(Me.a021)
        Me.GroupBox2.Controls.Add(Me.a022)
        Me.GroupBox2.Controls.Add(Me.a023)
        Me.GroupBox2.Controls.Add(Me.a024)
        Me.GroupBox2.Controls.Add(Me.a025)
        Me.GroupBox2.Controls.Add(Me.a010)
        Me.GroupBox2.Controls.Add(Me.a018)
        Me.GroupBox2.Controls.Add(Me.a009)
        Me.GroupBox2.Controls.Add(Me.a013)
        Me.GroupBox2.Controls.Add(Me.a014)
        Me.GroupBox2.Controls.Add(Me.a017)
        Me.GroupBox2.Controls.Add(Me.a015)
        Me.GroupBox2.Controls.Add(Me.a003)
        Me.GroupBox2.Controls.Add(Me.a020)
        Me.GroupBox2.Controls.Add(Me.a016)
        Me.GroupBox2.Controls.Add(Me.a019)
        Me.GroupBox2.Controls.Add(Me.a012)
        Me.GroupBox2.Controls.Add(Me.a005)
        Me.GroupBox2.Controls.Add(Me.a006)
        Me.GroupBox2.Controls.Add(Me.a004)
        Me.GroupBox2.Controls.Add(Me.a007)
        Me.GroupBox2.Controls.Add(Me.a011)
        Me.GroupBox2.Controls.Add(Me.a002)
        Me.GroupBox2.Controls.Add(Me.a001)
        Me.GroupBox2.Controls.Add(Me.a008)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 158)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(981, 489)
        Me.GroupBox2.TabIndex = 251
        '
        'LabLoadmsg
        '
        Me.LabLoadmsg.AutoSize = True
        Me.LabLoadmsg.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabLoadmsg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabLoadmsg.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabLoadmsg.ForeColor = System.Drawing.Color.Red
        Me.LabLoadmsg.Location = New System.Drawing.Point(396, 78)
        Me.LabLoadmsg.Name = "LabLoadmsg"
        Me.LabLoadmsg.Size = New System.Drawing.Size(124, 23)
        Me.LabLoadmsg.TabIndex = 557
        Me.LabLoadmsg.Text = "讀取資料中........"
        Me.LabLoadmsg.Visible = False
        '
        'LabelEmpLoad
        '
        Me.LabelEmpLoad.BackColor = System.Drawing.Color.Transparent
        Me.LabelEmpLoad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelEmpLoad.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelEmpLoad.ForeColor = System.Drawing.Color.Black
        Me.LabelEmpLoad.Location = New System.Drawing.Point(380, 140)
        Me.LabelEmpLoad.Name = "LabelEmpLoad"
        Me.LabelEmpLoad.Size = New System.Drawing.Size(250, 120)
        Me.LabelEmpLoad.TabIndex = 556
        Me.LabelEmpLoad.Text = "刷卡訊息"
        Me.LabelEmpLoad.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelEmpLoad.Visible = False
        '
        'a021
        '
        Me.a021.BackColor = System.Drawing.Color.Transparent
        Me.a021.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a021.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a021.ForeColor = System.Drawing.Color.Black
        Me.a021.Location = New System.Drawing.Point(5, 394)
        Me.a021.Name = "a021"
        Me.a021.Size = New System.Drawing.Size(192, 96)
        Me.a021.TabIndex = 30
        Me.a021.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a021.UseVisualStyleBackColor = False
        '
        'a022
        '
        Me.a022.BackColor = System.Drawing.Color.Transparent
        Me.a022.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a022.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a022.ForeColor = System.Drawing.Color.Black
        Me.a022.Location = New System.Drawing.Point(198, 394)
        Me.a022.Name = "a022"
        Me.a022.Size = New System.Drawing.Size(192, 96)
        Me.a022.TabIndex = 31
        Me.a022.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a022.UseVisualStyleBackColor = False
        '
        'a023
        '
        Me.a023.BackColor = System.Drawing.Color.Transparent
        Me.a023.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a023.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a023.ForeColor = System.Drawing.Color.Black
        Me.a023.Location = New System.Drawing.Point(391, 394)
        Me.a023.Name = "a023"
        Me.a023.Size = New System.Drawing.Size(192, 96)
        Me.a023.TabIndex = 32
        Me.a023.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a023.UseVisualStyleBackColor = False
        '
        'a024
        '
        Me.a024.BackColor = System.Drawing.Color.Transparent
        Me.a024.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a024.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a024.ForeColor = System.Drawing.Color.Black
        Me.a024.Location = New System.Drawing.Point(584, 393)
        Me.a024.Name = "a024"
        Me.a024.Size = New System.Drawing.Size(192, 96)
        Me.a024.TabIndex = 33
        Me.a024.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a024.UseVisualStyleBackColor = False
        '
        'a025
        '
        Me.a025.BackColor = System.Drawing.Color.Transparent
        Me.a025.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.a025.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.a025.ForeColor = System.Drawing.Color.Black
        Me.a025.Location = New System.Drawing.Point(777, 393)
        Me.a025.Name = "a025"
        Me.a025.Size = New System.Drawing.Size(192, 96)
        Me.a025.TabIndex = 34
        Me.a025.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.a025.UseVisualStyleBackColor = False
        '
        'panOut
        '
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.Controls.Add(Me.TxtBackDay)
        Me.panOut.ForeColor = System.Drawing.Color.Black
        Me.panOut.Location = New System.Drawing.Point(993, 659)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(15, 75)
        Me.panOut.TabIndex = 557
        Me.panOut.Visible = False
        '
        'TxtBackDay
        '
        Me.TxtBackDay.Location = New System.Drawing.Point(61, 36)
        Me.TxtBackDay.Name = "TxtBackDay"
        Me.TxtBackDay.Size = New System.Drawing.Size(0, 22)
        Me.TxtBackDay.TabIndex = 0
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.b01)
        Me.GroupBox1.Controls.Add(Me.Labelarea)
        Me.GroupBox1.Controls.Add(Me.lblTime)
        Me.GroupBox1.Controls.Add(Me.btnAPu)
        Me.GroupBox1.Controls.Add(Me.b03)
        Me.GroupBox1.Controls.Add(Me.b04)
        Me.GroupBox1.Controls.Add(Me.b05)
        Me.GroupBox1.Controls.Add(Me.b06)
        Me.GroupBox1.Controls.Add(Me.btnAPd)
        Me.GroupBox1.Controls.Add(Me.b07)
        Me.GroupBox1.Controls.Add(Me.b08)
        Me.GroupBox1.Controls.Add(Me.lflgtable)
        Me.GroupBox1.Controls.Add(Me.Labelfonto)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Lb1)
        Me.GroupBox1.Controls.Add(Me.Labelfontc)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.ltag)
        Me.GroupBox1.Controls.Add(Me.Label10)
        Me.GroupBox1.Controls.Add(Me.Lb2)
        Me.GroupBox1.Controls.Add(Me.b02)
        Me.GroupBox1.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(981, 114)
        Me.GroupBox1.TabIndex = 252
        '
        'Labelarea
        '
        Me.Labelarea.BackColor = System.Drawing.Color.Transparent
        Me.Labelarea.Font = New System.Drawing.Font("微軟正黑體", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Labelarea.Location = New System.Drawing.Point(682, 14)
        Me.Labelarea.Name = "Labelarea"
        Me.Labelarea.Size = New System.Drawing.Size(100, 23)
        Me.Labelarea.TabIndex = 259
        Me.Labelarea.Text = "Label8"
        Me.Labelarea.Visible = False
        '
        'lblTime
        '
        Me.lblTime.BackColor = System.Drawing.Color.Transparent
        Me.lblTime.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblTime.ForeColor = System.Drawing.Color.Black
        Me.lblTime.Location = New System.Drawing.Point(775, 4)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(199, 35)
        Me.lblTime.TabIndex = 258
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnAPu
        '
        Me.btnAPu.BackColor = System.Drawing.Color.Transparent
        Me.btnAPu.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnAPu.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAPu.FlatAppearance.BorderSize = 0
        Me.btnAPu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAPu.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnAPu.ForeColor = System.Drawing.Color.Black
        Me.btnAPu.Location = New System.Drawing.Point(783, 39)
        Me.btnAPu.Name = "btnAPu"
        Me.btnAPu.Size = New System.Drawing.Size(95, 75)
        Me.btnAPu.TabIndex = 8
        Me.btnAPu.Text = "上一頁"
        Me.btnAPu.UseVisualStyleBackColor = False
        '
        'b03
        '
        Me.b03.BackColor = System.Drawing.Color.Transparent
        Me.b03.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b03.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b03.FlatAppearance.BorderSize = 0
        Me.b03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b03.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b03.ForeColor = System.Drawing.Color.Black
        Me.b03.Location = New System.Drawing.Point(200, 40)
        Me.b03.Name = "b03"
        Me.b03.Size = New System.Drawing.Size(95, 75)
        Me.b03.TabIndex = 3
        Me.b03.UseVisualStyleBackColor = False
        '
        'b04
        '
        Me.b04.BackColor = System.Drawing.Color.Transparent
        Me.b04.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b04.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b04.FlatAppearance.BorderSize = 0
        Me.b04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b04.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b04.ForeColor = System.Drawing.Color.Black
        Me.b04.Location = New System.Drawing.Point(297, 40)
        Me.b04.Name = "b04"
        Me.b04.Size = New System.Drawing.Size(95, 75)
        Me.b04.TabIndex = 4
        Me.b04.UseVisualStyleBackColor = False
        '
        'b05
        '
        Me.b05.BackColor = System.Drawing.Color.Transparent
        Me.b05.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b05.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b05.FlatAppearance.BorderSize = 0
        Me.b05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b05.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b05.ForeColor = System.Drawing.Color.Black
        Me.b05.Location = New System.Drawing.Point(394, 40)
        Me.b05.Name = "b05"
        Me.b05.Size = New System.Drawing.Size(95, 75)
        Me.b05.TabIndex = 5
        Me.b05.UseVisualStyleBackColor = False
        '
        'b06
        '
        Me.b06.BackColor = System.Drawing.Color.Transparent
        Me.b06.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b06.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b06.FlatAppearance.BorderSize = 0
        Me.b06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b06.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b06.ForeColor = System.Drawing.Color.Black
        Me.b06.Location = New System.Drawing.Point(491, 40)
        Me.b06.Name = "b06"
        Me.b06.Size = New System.Drawing.Size(95, 75)
        Me.b06.TabIndex = 6
        Me.b06.UseVisualStyleBackColor = False
        '
        'btnAPd
        '
        Me.btnAPd.BackColor = System.Drawing.Color.Transparent
        Me.btnAPd.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnAPd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAPd.FlatAppearance.BorderSize = 0
        Me.btnAPd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAPd.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnAPd.ForeColor = System.Drawing.Color.Black
        Me.btnAPd.Location = New System.Drawing.Point(880, 39)
        Me.btnAPd.Name = "btnAPd"
        Me.btnAPd.Size = New System.Drawing.Size(95, 75)
        Me.btnAPd.TabIndex = 9
        Me.btnAPd.Text = "下一頁"
        Me.btnAPd.UseVisualStyleBackColor = False
        '
        'b07
        '
        Me.b07.BackColor = System.Drawing.Color.Transparent
        Me.b07.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b07.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b07.FlatAppearance.BorderSize = 0
        Me.b07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b07.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b07.ForeColor = System.Drawing.Color.Black
        Me.b07.Location = New System.Drawing.Point(588, 40)
        Me.b07.Name = "b07"
        Me.b07.Size = New System.Drawing.Size(95, 75)
        Me.b07.TabIndex = 7
        Me.b07.UseVisualStyleBackColor = False
        '
        'b08
        '
        Me.b08.BackColor = System.Drawing.Color.Transparent
        Me.b08.BackgroundImage = My.Resources.Resources.gray_icon
        Me.b08.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.b08.FlatAppearance.BorderSize = 0
        Me.b08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.b08.Font = New System.Drawing.Font("微軟正黑體", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.b08.ForeColor = System.Drawing.Color.Black
        Me.b08.Location = New System.Drawing.Point(685, 40)
        Me.b08.Name = "b08"
        Me.b08.Size = New System.Drawing.Size(95, 75)
        Me.b08.TabIndex = 255
        Me.b08.UseVisualStyleBackColor = False
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.MenuStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.MenuStrip1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.原始銷售單據ToolStripMenuItem, Me.銷退單據ToolStripMenuItem, Me.店取ToolStripMenuItem, Me.設定ToolStripMenuItem, Me.ToolStripMenuItem1, Me.其他收入ToolStripMenuItem, Me.ToolStripMenuItem2, Me.報表StripMenuItem3, Me.教學ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1014, 48)
        Me.MenuStrip1.TabIndex = 253
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(71, 41)
        Me.ToolStripLabel1.Text = "EZTOOL"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        '原始銷售單據ToolStripMenuItem
        '
        Me.原始銷售單據ToolStripMenuItem.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.原始銷售單據ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.原始銷售單據ToolStripMenuItem.Name = "原始銷售單據ToolStripMenuItem"
        Me.原始銷售單據ToolStripMenuItem.Size = New System.Drawing.Size(69, 44)
        Me.原始銷售單據ToolStripMenuItem.Text = "銷售單"
        '
        '銷退單據ToolStripMenuItem
        '
        Me.銷退單據ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.銷退單據ToolStripMenuItem.Name = "銷退單據ToolStripMenuItem"
        Me.銷退單據ToolStripMenuItem.Size = New System.Drawing.Size(53, 44)
        Me.銷退單據ToolStripMenuItem.Text = "退貨"
        '
        '設定ToolStripMenuItem
        '
        Me.設定ToolStripMenuItem.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.設定ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.設定ToolStripMenuItem.Name = "設定ToolStripMenuItem"
        Me.設定ToolStripMenuItem.Size = New System.Drawing.Size(85, 44)
        Me.設定ToolStripMenuItem.Text = "POS設定"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ToolStripMenuItem1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(85, 44)
        Me.ToolStripMenuItem1.Text = "櫃台支出"
        '
        '其他收入ToolStripMenuItem
        '
        Me.其他收入ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.其他收入ToolStripMenuItem.Name = "其他收入ToolStripMenuItem"
        Me.其他收入ToolStripMenuItem.Size = New System.Drawing.Size(85, 44)
        Me.其他收入ToolStripMenuItem.Text = "其他收入"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ToolStripMenuItem2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(69, 44)
        Me.ToolStripMenuItem2.Text = "交接班"
        '
        '報表StripMenuItem3
        '
        Me.報表StripMenuItem3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.報表StripMenuItem3.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.報表StripMenuItem3.Name = "報表StripMenuItem3"
        Me.報表StripMenuItem3.Size = New System.Drawing.Size(85, 44)
        Me.報表StripMenuItem3.Text = "分析報表"
        '
        '教學ToolStripMenuItem
        '
        Me.教學ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.打單ToolStripMenuItem, Me.換位ToolStripMenuItem, Me.拆位ToolStripMenuItem, Me.併位ToolStripMenuItem, Me.保留ToolStripMenuItem, Me.消費時間限制ToolStripMenuItem, Me.計時收費ToolStripMenuItem, Me.提醒ToolStripMenuItem, Me.交接班ToolStripMenuItem})
        Me.教學ToolStripMenuItem.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.教學ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.教學ToolStripMenuItem.Name = "教學ToolStripMenuItem"
        Me.教學ToolStripMenuItem.Size = New System.Drawing.Size(53, 44)
        Me.教學ToolStripMenuItem.Text = "教學"
        '
        '打單ToolStripMenuItem
        '
        Me.打單ToolStripMenuItem.Name = "打單ToolStripMenuItem"
        Me.打單ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.打單ToolStripMenuItem.Text = "打單"
        '
        '換位ToolStripMenuItem
        '
        Me.換位ToolStripMenuItem.Name = "換位ToolStripMenuItem"
        Me.換位ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.換位ToolStripMenuItem.Text = "換位"
        '
        '拆位ToolStripMenuItem
        '
        Me.拆位ToolStripMenuItem.Name = "拆位ToolStripMenuItem"
        Me.拆位ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.拆位ToolStripMenuItem.Text = "拆位"
        '
        '併位ToolStripMenuItem
        '
        Me.併位ToolStripMenuItem.Name = "併位ToolStripMenuItem"
        Me.併位ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.併位ToolStripMenuItem.Text = "併位"
        '
        '保留ToolStripMenuItem
        '
        Me.保留ToolStripMenuItem.Name = "保留ToolStripMenuItem"
        Me.保留ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.保留ToolStripMenuItem.Text = "保留"
        '
        '消費時間限制ToolStripMenuItem
        '
        Me.消費時間限制ToolStripMenuItem.Name = "消費時間限制ToolStripMenuItem"
        Me.消費時間限制ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.消費時間限制ToolStripMenuItem.Text = "消費時間限制"
        '
        '計時收費ToolStripMenuItem
        '
        Me.計時收費ToolStripMenuItem.Name = "計時收費ToolStripMenuItem"
        Me.計時收費ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.計時收費ToolStripMenuItem.Text = "計時收費"
        '
        '提醒ToolStripMenuItem
        '
        Me.提醒ToolStripMenuItem.Name = "提醒ToolStripMenuItem"
        Me.提醒ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.提醒ToolStripMenuItem.Text = "提醒"
        '
        '交接班ToolStripMenuItem
        '
        Me.交接班ToolStripMenuItem.Name = "交接班ToolStripMenuItem"
        Me.交接班ToolStripMenuItem.Size = New System.Drawing.Size(174, 24)
        Me.交接班ToolStripMenuItem.Text = "交接班"
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Location = New System.Drawing.Point(638, 657)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(95, 63)
        Me.Panel2.TabIndex = 254
        '
        'TimerCH
        '
        Me.TimerCH.Enabled = True
        Me.TimerCH.Interval = 4000
        '
        'Timer3
        '
        '
        'Timer4
        '
        '
        'Timercard
        '
        Me.Timercard.Enabled = True
        Me.Timercard.Interval = 1000
        '
        '店取ToolStripMenuItem
        '
        Me.店取ToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.店取ToolStripMenuItem.Name = "店取ToolStripMenuItem"
        Me.店取ToolStripMenuItem.Size = New System.Drawing.Size(53, 44)
        Me.店取ToolStripMenuItem.Text = "店取"
        '
        'frmDailySalePOSEZOpen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.btnEnd)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnTPd)
        Me.Controls.Add(Me.btnTPu)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Panel2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmDailySalePOSEZOpen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "營業作業"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

End Class
