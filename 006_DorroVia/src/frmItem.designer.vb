Partial Class frmItem
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.CheckC27 = New System.Windows.Forms.CheckBox
        Me.LabC09 = New System.Windows.Forms.Label
        Me.TxtC09 = New System.Windows.Forms.TextBox
        Me.ComboC29 = New System.Windows.Forms.ComboBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.ComboC28 = New System.Windows.Forms.ComboBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.TxtC06 = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.TxtC05 = New System.Windows.Forms.TextBox
        Me.lblC05 = New System.Windows.Forms.Label
        Me.TxtC10 = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.TxtC07 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TxtC01 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TxtC03 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboC04 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TxtA01 = New System.Windows.Forms.TextBox
        Me.Labelitemid = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton
        Me.cmdNext = New System.Windows.Forms.ToolStripButton
        Me.cmdLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton
        Me.CSelect = New System.Windows.Forms.ToolStripButton
        Me.Cquest = New System.Windows.Forms.ToolStripButton
        Me.cmdInput = New System.Windows.Forms.ToolStripButton
        Me.cmdOutput = New System.Windows.Forms.ToolStripButton
        Me.cmdCopy = New System.Windows.Forms.ToolStripButton
        Me.ToolImage = New System.Windows.Forms.ToolStripButton
        Me.Toolprox = New System.Windows.Forms.ToolStripButton
        Me.cmdPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolAssembly = New System.Windows.Forms.ToolStripButton
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton
        Me.cmdClose = New System.Windows.Forms.ToolStripButton
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn
        Me.TxtC30 = New System.Windows.Forms.TextBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtPhoto = New System.Windows.Forms.TextBox
        Me.TxtC31 = New System.Windows.Forms.TextBox
        Me.btnSup = New System.Windows.Forms.Button
        Me.TxtC34 = New System.Windows.Forms.TextBox
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.AA03 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtC38 = New System.Windows.Forms.TextBox
        Me.ComboC07 = New System.Windows.Forms.ComboBox
        Me.lblC07 = New System.Windows.Forms.Label
        Me.txtC39 = New System.Windows.Forms.TextBox
        Me.Labeladdnew = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelMSG = New System.Windows.Forms.Label
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.LKB1 = New System.Windows.Forms.LinkLabel
        Me.LKC34 = New System.Windows.Forms.LinkLabel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.LKC07 = New System.Windows.Forms.LinkLabel
        Me.ComboC48 = New System.Windows.Forms.ComboBox
        Me.lblC48 = New System.Windows.Forms.Label
        Me.txtC36 = New System.Windows.Forms.TextBox
        Me.lblC36 = New System.Windows.Forms.Label
        Me.txtC37 = New System.Windows.Forms.TextBox
        Me.lblC37 = New System.Windows.Forms.Label
        Me.ComboC56 = New System.Windows.Forms.ComboBox
        Me.PanelPUR = New System.Windows.Forms.Panel
        Me.LKC48 = New System.Windows.Forms.LinkLabel
        Me.CheckBoxSHO_H = New System.Windows.Forms.CheckBox
        Me.LinkLabC09 = New System.Windows.Forms.LinkLabel
        Me.ComboC58 = New System.Windows.Forms.ComboBox
        Me.LabC58 = New System.Windows.Forms.Label
        Me.LKC58 = New System.Windows.Forms.LinkLabel
        Me.LinkLabelitemid = New System.Windows.Forms.LinkLabel
        Me.lkSupplier = New System.Windows.Forms.LinkLabel
        Me.Labelmsg3 = New System.Windows.Forms.Label
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelImageTime = New System.Windows.Forms.Label
        Me.TimerImage = New System.Windows.Forms.Timer(Me.components)
        Me.panOut = New System.Windows.Forms.Panel
        Me.Button11 = New System.Windows.Forms.Button
        Me.btnS = New System.Windows.Forms.Button
        Me.btnD = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.lblOutD = New System.Windows.Forms.Label
        Me.LabEditEND = New System.Windows.Forms.Label
        Me.lkSale = New System.Windows.Forms.LinkLabel
        Me.ComboC59 = New System.Windows.Forms.ComboBox
        Me.Link庫存主控台 = New System.Windows.Forms.LinkLabel
        Me.ComboC60 = New System.Windows.Forms.ComboBox
        Me.labC60 = New System.Windows.Forms.LinkLabel
        Me.lblimg = New System.Windows.Forms.Label
        Me.CheckBox1 = New System.Windows.Forms.CheckBox
        Me.TxtC66 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.LinkSTUCK = New System.Windows.Forms.LinkLabel
        Me.LinkLOST = New System.Windows.Forms.LinkLabel
        Me.CheckBoxP = New System.Windows.Forms.CheckBox
        Me.panOut1 = New System.Windows.Forms.Panel
        Me.Button10 = New System.Windows.Forms.Button
        Me.CheckBox3 = New System.Windows.Forms.CheckBox
        Me.CheckBox2 = New System.Windows.Forms.CheckBox
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button5 = New System.Windows.Forms.Button
        Me.LinkLabLocation = New System.Windows.Forms.LinkLabel
        Me.TextLocation = New System.Windows.Forms.TextBox
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Button12 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        Me.Button8 = New System.Windows.Forms.Button
        Me.Button9 = New System.Windows.Forms.Button
        Me.Label5 = New System.Windows.Forms.Label
        Me.LabC47 = New System.Windows.Forms.Label
        Me.TxtC47 = New System.Windows.Forms.TextBox
        Me.LinkLabLocationEdit = New System.Windows.Forms.LinkLabel
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.PanelPUR.SuspendLayout()
        Me.panOut.SuspendLayout()
        Me.panOut1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'CheckC27
        '
        Me.CheckC27.BackColor = System.Drawing.Color.Transparent
        Me.CheckC27.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckC27.ForeColor = System.Drawing.Color.Black
        Me.CheckC27.Location = New System.Drawing.Point(629, 127)
        Me.CheckC27.Name = "CheckC27"
        Me.CheckC27.Size = New System.Drawing.Size(97, 22)
        Me.CheckC27.TabIndex = 161
        Me.CheckC27.TabStop = False
        Me.CheckC27.Text = "商品失效"
        Me.CheckC27.UseVisualStyleBackColor = False
        '
        'LabC09
        '
        Me.LabC09.BackColor = System.Drawing.Color.Transparent
        Me.LabC09.ForeColor = System.Drawing.Color.Black
        Me.LabC09.Location = New System.Drawing.Point(246, 158)
        Me.LabC09.Name = "LabC09"
        Me.LabC09.Size = New System.Drawing.Size(77, 24)
        Me.LabC09.TabIndex = 157
        Me.LabC09.Text = "售價"
        Me.LabC09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC09
        '
        Me.TxtC09.ForeColor = System.Drawing.Color.Black
        Me.TxtC09.Location = New System.Drawing.Point(324, 158)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(102, 22)
        Me.TxtC09.TabIndex = 25
        Me.TxtC09.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ComboC29
        '
        Me.ComboC29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC29.ForeColor = System.Drawing.Color.Black
        Me.ComboC29.FormattingEnabled = True
        Me.ComboC29.Location = New System.Drawing.Point(402, 402)
        Me.ComboC29.Name = "ComboC29"
        Me.ComboC29.Size = New System.Drawing.Size(121, 24)
        Me.ComboC29.TabIndex = 215
        Me.ComboC29.TabStop = False
        Me.ComboC29.Visible = False
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(316, 402)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 24)
        Me.Label27.TabIndex = 214
        Me.Label27.Text = "可領用"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label27.Visible = False
        '
        'ComboC28
        '
        Me.ComboC28.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC28.ForeColor = System.Drawing.Color.Black
        Me.ComboC28.FormattingEnabled = True
        Me.ComboC28.Location = New System.Drawing.Point(173, 401)
        Me.ComboC28.Name = "ComboC28"
        Me.ComboC28.Size = New System.Drawing.Size(121, 24)
        Me.ComboC28.TabIndex = 213
        Me.ComboC28.TabStop = False
        Me.ComboC28.Visible = False
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(58, 401)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(112, 24)
        Me.Label26.TabIndex = 212
        Me.Label26.Text = "可銷售"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label26.Visible = False
        '
        'TxtC06
        '
        Me.TxtC06.ForeColor = System.Drawing.Color.Black
        Me.TxtC06.Location = New System.Drawing.Point(324, 188)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(102, 22)
        Me.TxtC06.TabIndex = 30
        Me.TxtC06.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(260, 187)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(63, 24)
        Me.Label11.TabIndex = 153
        Me.Label11.Text = "員工價"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(324, 217)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(102, 22)
        Me.TxtC05.TabIndex = 35
        Me.TxtC05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC05
        '
        Me.lblC05.BackColor = System.Drawing.Color.Transparent
        Me.lblC05.ForeColor = System.Drawing.Color.Black
        Me.lblC05.Location = New System.Drawing.Point(256, 216)
        Me.lblC05.Name = "lblC05"
        Me.lblC05.Size = New System.Drawing.Size(67, 24)
        Me.lblC05.TabIndex = 149
        Me.lblC05.Text = "進貨價"
        Me.lblC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.ForeColor = System.Drawing.Color.Black
        Me.TxtC10.Location = New System.Drawing.Point(173, 345)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(115, 22)
        Me.TxtC10.TabIndex = 199
        Me.TxtC10.TabStop = False
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC10.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(87, 345)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 24)
        Me.Label8.TabIndex = 198
        Me.Label8.Text = "容量"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(402, 374)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(121, 22)
        Me.TxtC07.TabIndex = 195
        Me.TxtC07.TabStop = False
        Me.TxtC07.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(316, 374)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 194
        Me.Label6.Text = "單位"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(324, 68)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(402, 22)
        Me.TxtC01.TabIndex = ColLoc
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(246, 67)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 24)
        Me.Label4.TabIndex = 190
        Me.Label4.Text = "商品名稱"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(173, 373)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(121, 22)
        Me.TxtC03.TabIndex = 189
        Me.TxtC03.TabStop = False
        Me.TxtC03.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(58, 373)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 24)
        Me.Label3.TabIndex = 188
        Me.Label3.Text = "原廠代號"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label3.Visible = False
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.ForeColor = System.Drawing.Color.Black
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(324, 97)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(296, 24)
        Me.ComboC04.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(246, 97)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 24)
        Me.Label1.TabIndex = 185
        Me.Label1.Text = "商品分類"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(86, 68)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(157, 22)
        Me.TxtA01.TabIndex = 5
        '
        'Labelitemid
        '
        Me.Labelitemid.BackColor = System.Drawing.Color.Transparent
        Me.Labelitemid.ForeColor = System.Drawing.Color.Black
        Me.Labelitemid.Location = New System.Drawing.Point(0, 67)
        Me.Labelitemid.Name = "Labelitemid"
        Me.Labelitemid.Size = New System.Drawing.Size(78, 24)
        Me.Labelitemid.TabIndex = 186
        Me.Labelitemid.Text = "商品代碼"
        Me.Labelitemid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdInput, Me.cmdOutput, Me.cmdCopy, Me.ToolImage, Me.Toolprox, Me.cmdPrint, Me.ToolAssembly, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 220
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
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
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdAdd.ForeColor = System.Drawing.Color.White
        Me.cmdAdd.Image = My.Resources.Resources.report_add
        Me.cmdAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(40, 59)
        Me.cmdAdd.Text = "新增"
        Me.cmdAdd.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdEdit
        '
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEdit.ForeColor = System.Drawing.Color.White
        Me.cmdEdit.Image = My.Resources.Resources.report_edit
        Me.cmdEdit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdEdit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdEdit.Name = "cmdEdit"
        Me.cmdEdit.Size = New System.Drawing.Size(40, 59)
        Me.cmdEdit.Text = "編輯"
        Me.cmdEdit.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCancel
        '
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCancel.Image = My.Resources.Resources.report_go
        Me.cmdCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(40, 59)
        Me.cmdCancel.Text = "取消"
        Me.cmdCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(40, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdInput
        '
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(40, 59)
        Me.cmdInput.Text = "匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將商品資料整批匯入"
        '
        'cmdOutput
        '
        Me.cmdOutput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOutput.ForeColor = System.Drawing.Color.White
        Me.cmdOutput.Image = My.Resources.Resources.DataIn
        Me.cmdOutput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdOutput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdOutput.Name = "cmdOutput"
        Me.cmdOutput.Size = New System.Drawing.Size(40, 59)
        Me.cmdOutput.Text = "匯出"
        Me.cmdOutput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdOutput.ToolTipText = "使用EXCEL將商品資料整批匯出"
        '
        'cmdCopy
        '
        Me.cmdCopy.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCopy.ForeColor = System.Drawing.Color.White
        Me.cmdCopy.Image = My.Resources.Resources.Empty_document
        Me.cmdCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCopy.Name = "cmdCopy"
        Me.cmdCopy.Size = New System.Drawing.Size(40, 59)
        Me.cmdCopy.Text = "複製"
        Me.cmdCopy.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdCopy.ToolTipText = "複製相似商品"
        '
        'ToolImage
        '
        Me.ToolImage.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolImage.ForeColor = System.Drawing.Color.White
        Me.ToolImage.Image = My.Resources.Resources.Pictures
        Me.ToolImage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolImage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolImage.Name = "ToolImage"
        Me.ToolImage.Size = New System.Drawing.Size(40, 59)
        Me.ToolImage.Text = "同步"
        Me.ToolImage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Toolprox
        '
        Me.Toolprox.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toolprox.ForeColor = System.Drawing.Color.White
        Me.Toolprox.Image = My.Resources.Resources._7_26
        Me.Toolprox.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Toolprox.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Toolprox.Name = "Toolprox"
        Me.Toolprox.Size = New System.Drawing.Size(40, 59)
        Me.Toolprox.Text = "組合"
        Me.Toolprox.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.Toolprox.ToolTipText = "由多樣商品、服務組成的組合商品"
        '
        'cmdPrint
        '
        Me.cmdPrint.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrint.ForeColor = System.Drawing.Color.White
        Me.cmdPrint.Image = My.Resources.Resources._7_27
        Me.cmdPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrint.Name = "cmdPrint"
        Me.cmdPrint.Size = New System.Drawing.Size(40, 59)
        Me.cmdPrint.Text = "功能"
        Me.cmdPrint.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdPrint.ToolTipText = "整批新增、修改、製作商品標示、列印名冊...等多種功能"
        '
        'ToolAssembly
        '
        Me.ToolAssembly.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolAssembly.ForeColor = System.Drawing.Color.White
        Me.ToolAssembly.Image = My.Resources.Resources._7_26
        Me.ToolAssembly.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolAssembly.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolAssembly.Name = "ToolAssembly"
        Me.ToolAssembly.Size = New System.Drawing.Size(64, 59)
        Me.ToolAssembly.Text = "加工設定"
        Me.ToolAssembly.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.ToolAssembly.ToolTipText = "由多樣商品組合，產生新的商品" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdHelp.ForeColor = System.Drawing.Color.White
        Me.cmdHelp.Image = My.Resources.Resources.Orb_help
        Me.cmdHelp.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(40, 59)
        Me.cmdHelp.Text = "教學"
        Me.cmdHelp.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdClose
        '
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1Image})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(7, 298)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(995, 83)
        Me.DataGridView1.TabIndex = 221
        Me.DataGridView1.TabStop = False
        '
        'G1Image
        '
        Me.G1Image.HeaderText = "G1Image"
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        Me.G1Image.ReadOnly = True
        Me.G1Image.Width = 66
        '
        'TxtC30
        '
        Me.TxtC30.ForeColor = System.Drawing.Color.Black
        Me.TxtC30.Location = New System.Drawing.Point(324, 127)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(270, 22)
        Me.TxtC30.TabIndex = 20
        '
        'PictureBox1
        '
        Me.PictureBox1.AccessibleRole = System.Windows.Forms.AccessibleRole.HelpBalloon
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(14, 94)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(229, 172)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 268
        Me.PictureBox1.TabStop = False
        '
        'txtPhoto
        '
        Me.txtPhoto.ForeColor = System.Drawing.Color.Black
        Me.txtPhoto.Location = New System.Drawing.Point(173, 461)
        Me.txtPhoto.Name = "txtPhoto"
        Me.txtPhoto.Size = New System.Drawing.Size(404, 22)
        Me.txtPhoto.TabIndex = 269
        Me.txtPhoto.TabStop = False
        Me.txtPhoto.Visible = False
        '
        'TxtC31
        '
        Me.TxtC31.ForeColor = System.Drawing.Color.Black
        Me.TxtC31.Location = New System.Drawing.Point(173, 489)
        Me.TxtC31.Name = "TxtC31"
        Me.TxtC31.Size = New System.Drawing.Size(115, 22)
        Me.TxtC31.TabIndex = 274
        Me.TxtC31.TabStop = False
        Me.TxtC31.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TxtC31.Visible = False
        '
        'btnSup
        '
        Me.btnSup.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSup.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSup.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btnSup.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSup.ForeColor = System.Drawing.Color.Black
        Me.btnSup.Location = New System.Drawing.Point(294, 339)
        Me.btnSup.Name = "btnSup"
        Me.btnSup.Size = New System.Drawing.Size(106, 32)
        Me.btnSup.TabIndex = 387
        Me.btnSup.TabStop = False
        Me.btnSup.Text = "販售廠商"
        Me.btnSup.UseVisualStyleBackColor = True
        Me.btnSup.Visible = False
        '
        'TxtC34
        '
        Me.TxtC34.ForeColor = System.Drawing.Color.Black
        Me.TxtC34.Location = New System.Drawing.Point(324, 246)
        Me.TxtC34.Name = "TxtC34"
        Me.TxtC34.Size = New System.Drawing.Size(102, 22)
        Me.TxtC34.TabIndex = 388
        Me.TxtC34.TabStop = False
        Me.TxtC34.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.Black
        Me.AA03.Location = New System.Drawing.Point(403, 323)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(191, 34)
        Me.AA03.TabIndex = 426
        Me.AA03.Text = "字體裡面定義"
        Me.AA03.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(494, 188)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(47, 24)
        Me.Label9.TabIndex = 427
        Me.Label9.Text = "備註"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC38
        '
        Me.txtC38.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtC38.ForeColor = System.Drawing.Color.Black
        Me.txtC38.Location = New System.Drawing.Point(547, 188)
        Me.txtC38.Multiline = True
        Me.txtC38.Name = "txtC38"
        Me.txtC38.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtC38.Size = New System.Drawing.Size(204, 80)
        Me.txtC38.TabIndex = 428
        '
        'ComboC07
        '
        Me.ComboC07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC07.ForeColor = System.Drawing.Color.Black
        Me.ComboC07.FormattingEnabled = True
        Me.ComboC07.Location = New System.Drawing.Point(808, 68)
        Me.ComboC07.Name = "ComboC07"
        Me.ComboC07.Size = New System.Drawing.Size(86, 24)
        Me.ComboC07.TabIndex = 429
        '
        'lblC07
        '
        Me.lblC07.BackColor = System.Drawing.Color.Transparent
        Me.lblC07.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC07.ForeColor = System.Drawing.Color.Black
        Me.lblC07.Location = New System.Drawing.Point(754, 67)
        Me.lblC07.Name = "lblC07"
        Me.lblC07.Size = New System.Drawing.Size(49, 24)
        Me.lblC07.TabIndex = 430
        Me.lblC07.Text = "單位"
        Me.lblC07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC39
        '
        Me.txtC39.ForeColor = System.Drawing.Color.Black
        Me.txtC39.Location = New System.Drawing.Point(753, 187)
        Me.txtC39.Multiline = True
        Me.txtC39.Name = "txtC39"
        Me.txtC39.Size = New System.Drawing.Size(152, 81)
        Me.txtC39.TabIndex = 433
        '
        'Labeladdnew
        '
        Me.Labeladdnew.AutoSize = True
        Me.Labeladdnew.BackColor = System.Drawing.Color.Gainsboro
        Me.Labeladdnew.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labeladdnew.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labeladdnew.ForeColor = System.Drawing.Color.Red
        Me.Labeladdnew.Location = New System.Drawing.Point(173, 303)
        Me.Labeladdnew.Name = "Labeladdnew"
        Me.Labeladdnew.Size = New System.Drawing.Size(74, 20)
        Me.Labeladdnew.TabIndex = 434
        Me.Labeladdnew.Text = "商品代碼"
        Me.Labeladdnew.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Timer1
        '
        Me.Timer1.Interval = 3500
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.ForeColor = System.Drawing.Color.Black
        Me.LabelMSG.Location = New System.Drawing.Point(341, 302)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(122, 18)
        Me.LabelMSG.TabIndex = 435
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 5000
        '
        'LKB1
        '
        Me.LKB1.BackColor = System.Drawing.Color.Transparent
        Me.LKB1.ForeColor = System.Drawing.Color.Black
        Me.LKB1.LinkColor = System.Drawing.Color.Navy
        Me.LKB1.Location = New System.Drawing.Point(246, 127)
        Me.LKB1.Name = "LKB1"
        Me.LKB1.Size = New System.Drawing.Size(77, 24)
        Me.LKB1.TabIndex = 459
        Me.LKB1.TabStop = True
        Me.LKB1.Text = "條碼"
        Me.LKB1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC34
        '
        Me.LKC34.BackColor = System.Drawing.Color.Transparent
        Me.LKC34.ForeColor = System.Drawing.Color.Black
        Me.LKC34.LinkColor = System.Drawing.Color.Navy
        Me.LKC34.Location = New System.Drawing.Point(246, 245)
        Me.LKC34.Name = "LKC34"
        Me.LKC34.Size = New System.Drawing.Size(77, 24)
        Me.LKC34.TabIndex = 460
        Me.LKC34.TabStop = True
        Me.LKC34.Text = "平均成本"
        Me.LKC34.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LKC34.Visible = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(626, 97)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(76, 24)
        Me.LinkLabel1.TabIndex = 461
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "新增分類"
        Me.LinkLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKC07
        '
        Me.LKC07.BackColor = System.Drawing.Color.Transparent
        Me.LKC07.ForeColor = System.Drawing.Color.Black
        Me.LKC07.LinkColor = System.Drawing.Color.Navy
        Me.LKC07.Location = New System.Drawing.Point(898, 67)
        Me.LKC07.Name = "LKC07"
        Me.LKC07.Size = New System.Drawing.Size(85, 24)
        Me.LKC07.TabIndex = 462
        Me.LKC07.TabStop = True
        Me.LKC07.Text = "新增單位"
        Me.LKC07.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC48
        '
        Me.ComboC48.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC48.FormattingEnabled = True
        Me.ComboC48.Location = New System.Drawing.Point(80, 7)
        Me.ComboC48.Name = "ComboC48"
        Me.ComboC48.Size = New System.Drawing.Size(172, 24)
        Me.ComboC48.TabIndex = 463
        '
        'lblC48
        '
        Me.lblC48.BackColor = System.Drawing.Color.Transparent
        Me.lblC48.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC48.ForeColor = System.Drawing.Color.White
        Me.lblC48.Location = New System.Drawing.Point(4, 7)
        Me.lblC48.Name = "lblC48"
        Me.lblC48.Size = New System.Drawing.Size(76, 24)
        Me.lblC48.TabIndex = 464
        Me.lblC48.Text = "採購建議"
        Me.lblC48.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC36
        '
        Me.txtC36.Location = New System.Drawing.Point(396, 9)
        Me.txtC36.Name = "txtC36"
        Me.txtC36.Size = New System.Drawing.Size(42, 22)
        Me.txtC36.TabIndex = 465
        Me.txtC36.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC36
        '
        Me.lblC36.ForeColor = System.Drawing.Color.Black
        Me.lblC36.Location = New System.Drawing.Point(336, 8)
        Me.lblC36.Name = "lblC36"
        Me.lblC36.Size = New System.Drawing.Size(61, 24)
        Me.lblC36.TabIndex = 466
        Me.lblC36.Text = "安全量"
        Me.lblC36.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC37
        '
        Me.txtC37.Location = New System.Drawing.Point(536, 8)
        Me.txtC37.Name = "txtC37"
        Me.txtC37.Size = New System.Drawing.Size(40, 22)
        Me.txtC37.TabIndex = 467
        Me.txtC37.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lblC37
        '
        Me.lblC37.ForeColor = System.Drawing.Color.Black
        Me.lblC37.Location = New System.Drawing.Point(427, 8)
        Me.lblC37.Name = "lblC37"
        Me.lblC37.Size = New System.Drawing.Size(105, 24)
        Me.lblC37.TabIndex = 468
        Me.lblC37.Text = "以及 補貨點"
        Me.lblC37.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC56
        '
        Me.ComboC56.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC56.FormattingEnabled = True
        Me.ComboC56.Location = New System.Drawing.Point(253, 7)
        Me.ComboC56.Name = "ComboC56"
        Me.ComboC56.Size = New System.Drawing.Size(87, 24)
        Me.ComboC56.TabIndex = 469
        '
        'PanelPUR
        '
        Me.PanelPUR.BackColor = System.Drawing.Color.Transparent
        Me.PanelPUR.Controls.Add(Me.ComboC48)
        Me.PanelPUR.Controls.Add(Me.LKC48)
        Me.PanelPUR.Controls.Add(Me.ComboC56)
        Me.PanelPUR.Controls.Add(Me.txtC36)
        Me.PanelPUR.Controls.Add(Me.txtC37)
        Me.PanelPUR.Controls.Add(Me.lblC37)
        Me.PanelPUR.Controls.Add(Me.lblC48)
        Me.PanelPUR.Controls.Add(Me.lblC36)
        Me.PanelPUR.ForeColor = System.Drawing.Color.Black
        Me.PanelPUR.Location = New System.Drawing.Point(427, 150)
        Me.PanelPUR.Name = "PanelPUR"
        Me.PanelPUR.Size = New System.Drawing.Size(582, 38)
        Me.PanelPUR.TabIndex = 470
        '
        'LKC48
        '
        Me.LKC48.BackColor = System.Drawing.Color.Transparent
        Me.LKC48.LinkColor = System.Drawing.Color.Navy
        Me.LKC48.Location = New System.Drawing.Point(4, 7)
        Me.LKC48.Name = "LKC48"
        Me.LKC48.Size = New System.Drawing.Size(76, 24)
        Me.LKC48.TabIndex = 470
        Me.LKC48.TabStop = True
        Me.LKC48.Text = "採購建議"
        Me.LKC48.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxSHO_H
        '
        Me.CheckBoxSHO_H.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSHO_H.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxSHO_H.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSHO_H.Location = New System.Drawing.Point(432, 247)
        Me.CheckBoxSHO_H.Name = "CheckBoxSHO_H"
        Me.CheckBoxSHO_H.Size = New System.Drawing.Size(109, 22)
        Me.CheckBoxSHO_H.TabIndex = 911
        Me.CheckBoxSHO_H.TabStop = False
        Me.CheckBoxSHO_H.Text = "各據點狀況"
        Me.CheckBoxSHO_H.UseVisualStyleBackColor = False
        '
        'LinkLabC09
        '
        Me.LinkLabC09.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC09.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC09.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC09.Location = New System.Drawing.Point(246, 158)
        Me.LinkLabC09.Name = "LinkLabC09"
        Me.LinkLabC09.Size = New System.Drawing.Size(77, 24)
        Me.LinkLabC09.TabIndex = 912
        Me.LinkLabC09.TabStop = True
        Me.LinkLabC09.Text = "售價"
        Me.LinkLabC09.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabC09.VisitedLinkColor = System.Drawing.Color.White
        '
        'ComboC58
        '
        Me.ComboC58.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC58.ForeColor = System.Drawing.Color.Black
        Me.ComboC58.FormattingEnabled = True
        Me.ComboC58.Location = New System.Drawing.Point(808, 97)
        Me.ComboC58.Name = "ComboC58"
        Me.ComboC58.Size = New System.Drawing.Size(86, 24)
        Me.ComboC58.TabIndex = 913
        '
        'LabC58
        '
        Me.LabC58.BackColor = System.Drawing.Color.Transparent
        Me.LabC58.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC58.ForeColor = System.Drawing.Color.Black
        Me.LabC58.Location = New System.Drawing.Point(726, 96)
        Me.LabC58.Name = "LabC58"
        Me.LabC58.Size = New System.Drawing.Size(77, 24)
        Me.LabC58.TabIndex = 914
        Me.LabC58.Text = "採購單位"
        Me.LabC58.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LKC58
        '
        Me.LKC58.BackColor = System.Drawing.Color.Transparent
        Me.LKC58.ForeColor = System.Drawing.Color.Black
        Me.LKC58.LinkColor = System.Drawing.Color.Navy
        Me.LKC58.Location = New System.Drawing.Point(898, 100)
        Me.LKC58.Name = "LKC58"
        Me.LKC58.Size = New System.Drawing.Size(114, 24)
        Me.LKC58.TabIndex = 915
        Me.LKC58.TabStop = True
        Me.LKC58.Text = "新增採購單位"
        Me.LKC58.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabelitemid
        '
        Me.LinkLabelitemid.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelitemid.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelitemid.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelitemid.Location = New System.Drawing.Point(0, 67)
        Me.LinkLabelitemid.Name = "LinkLabelitemid"
        Me.LinkLabelitemid.Size = New System.Drawing.Size(83, 24)
        Me.LinkLabelitemid.TabIndex = 916
        Me.LinkLabelitemid.TabStop = True
        Me.LinkLabelitemid.Text = "商品代碼"
        Me.LinkLabelitemid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelitemid.Visible = False
        '
        'lkSupplier
        '
        Me.lkSupplier.BackColor = System.Drawing.Color.Transparent
        Me.lkSupplier.ForeColor = System.Drawing.Color.Black
        Me.lkSupplier.LinkColor = System.Drawing.Color.Navy
        Me.lkSupplier.Location = New System.Drawing.Point(732, 127)
        Me.lkSupplier.Name = "lkSupplier"
        Me.lkSupplier.Size = New System.Drawing.Size(136, 24)
        Me.lkSupplier.TabIndex = 917
        Me.lkSupplier.TabStop = True
        Me.lkSupplier.Text = "共有0家供應商"
        Me.lkSupplier.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.ForeColor = System.Drawing.Color.Black
        Me.Labelmsg3.Location = New System.Drawing.Point(288, 61)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(191, 19)
        Me.Labelmsg3.TabIndex = 918
        Me.Labelmsg3.Text = "請按【查詢】或【新增】"
        Me.Labelmsg3.Visible = False
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'LabelImageTime
        '
        Me.LabelImageTime.AutoSize = True
        Me.LabelImageTime.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelImageTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelImageTime.ForeColor = System.Drawing.Color.Black
        Me.LabelImageTime.Location = New System.Drawing.Point(16, 94)
        Me.LabelImageTime.Name = "LabelImageTime"
        Me.LabelImageTime.Size = New System.Drawing.Size(154, 18)
        Me.LabelImageTime.TabIndex = 919
        Me.LabelImageTime.Text = "全圖檔同步最後時間"
        Me.LabelImageTime.Visible = False
        '
        'TimerImage
        '
        Me.TimerImage.Interval = 5000
        '
        'panOut
        '
        Me.panOut.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.Button11)
        Me.panOut.Controls.Add(Me.btnS)
        Me.panOut.Controls.Add(Me.btnD)
        Me.panOut.Controls.Add(Me.Button1)
        Me.panOut.Controls.Add(Me.lblOutD)
        Me.panOut.Location = New System.Drawing.Point(652, 387)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(242, 276)
        Me.panOut.TabIndex = 920
        Me.panOut.Visible = False
        '
        'Button11
        '
        Me.Button11.BackColor = System.Drawing.Color.Transparent
        Me.Button11.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button11.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button11.FlatAppearance.BorderSize = 0
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.ForeColor = System.Drawing.Color.Black
        Me.Button11.Location = New System.Drawing.Point(16, 193)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(202, 61)
        Me.Button11.TabIndex = 356
        Me.Button11.Text = "既有商品 匯入修改"
        Me.Button11.UseVisualStyleBackColor = False
        '
        'btnS
        '
        Me.btnS.BackColor = System.Drawing.Color.Transparent
        Me.btnS.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnS.FlatAppearance.BorderSize = 0
        Me.btnS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnS.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnS.ForeColor = System.Drawing.Color.Black
        Me.btnS.Location = New System.Drawing.Point(16, 120)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(202, 61)
        Me.btnS.TabIndex = 355
        Me.btnS.Text = "既有商品  庫存匯入"
        Me.btnS.UseVisualStyleBackColor = False
        '
        'btnD
        '
        Me.btnD.BackColor = System.Drawing.Color.Transparent
        Me.btnD.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnD.FlatAppearance.BorderSize = 0
        Me.btnD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnD.ForeColor = System.Drawing.Color.Black
        Me.btnD.Location = New System.Drawing.Point(16, 47)
        Me.btnD.Name = "btnD"
        Me.btnD.Size = New System.Drawing.Size(202, 61)
        Me.btnD.TabIndex = 353
        Me.btnD.Text = "新商品匯入"
        Me.btnD.UseVisualStyleBackColor = False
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
        Me.Button1.Location = New System.Drawing.Point(194, 3)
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
        Me.lblOutD.Location = New System.Drawing.Point(41, 50)
        Me.lblOutD.Name = "lblOutD"
        Me.lblOutD.Size = New System.Drawing.Size(218, 52)
        Me.lblOutD.TabIndex = 212
        '
        'LabEditEND
        '
        Me.LabEditEND.BackColor = System.Drawing.Color.Transparent
        Me.LabEditEND.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabEditEND.ForeColor = System.Drawing.Color.Black
        Me.LabEditEND.Location = New System.Drawing.Point(753, 271)
        Me.LabEditEND.Name = "LabEditEND"
        Me.LabEditEND.Size = New System.Drawing.Size(256, 22)
        Me.LabEditEND.TabIndex = 921
        Me.LabEditEND.Text = "最後修改"
        Me.LabEditEND.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkSale
        '
        Me.lkSale.BackColor = System.Drawing.Color.Transparent
        Me.lkSale.ForeColor = System.Drawing.Color.Black
        Me.lkSale.LinkColor = System.Drawing.Color.Navy
        Me.lkSale.Location = New System.Drawing.Point(857, 129)
        Me.lkSale.Name = "lkSale"
        Me.lkSale.Size = New System.Drawing.Size(155, 24)
        Me.lkSale.TabIndex = 922
        Me.lkSale.TabStop = True
        Me.lkSale.Text = "售出"
        Me.lkSale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC59
        '
        Me.ComboC59.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC59.FormattingEnabled = True
        Me.ComboC59.Location = New System.Drawing.Point(907, 244)
        Me.ComboC59.Name = "ComboC59"
        Me.ComboC59.Size = New System.Drawing.Size(105, 24)
        Me.ComboC59.TabIndex = 925
        '
        'Link庫存主控台
        '
        Me.Link庫存主控台.BackColor = System.Drawing.Color.Transparent
        Me.Link庫存主控台.ForeColor = System.Drawing.Color.Black
        Me.Link庫存主控台.LinkColor = System.Drawing.Color.Navy
        Me.Link庫存主控台.Location = New System.Drawing.Point(728, 67)
        Me.Link庫存主控台.Name = "Link庫存主控台"
        Me.Link庫存主控台.Size = New System.Drawing.Size(32, 24)
        Me.Link庫存主控台.TabIndex = 926
        Me.Link庫存主控台.TabStop = True
        Me.Link庫存主控台.Text = "控"
        Me.Link庫存主控台.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Link庫存主控台.Visible = False
        '
        'ComboC60
        '
        Me.ComboC60.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC60.ForeColor = System.Drawing.Color.Black
        Me.ComboC60.FormattingEnabled = True
        Me.ComboC60.Location = New System.Drawing.Point(908, 194)
        Me.ComboC60.Name = "ComboC60"
        Me.ComboC60.Size = New System.Drawing.Size(104, 24)
        Me.ComboC60.TabIndex = 927
        Me.ComboC60.Visible = False
        '
        'labC60
        '
        Me.labC60.LinkColor = System.Drawing.Color.Navy
        Me.labC60.Location = New System.Drawing.Point(908, 220)
        Me.labC60.Name = "labC60"
        Me.labC60.Size = New System.Drawing.Size(101, 18)
        Me.labC60.TabIndex = 928
        Me.labC60.TabStop = True
        Me.labC60.Text = "編輯"
        Me.labC60.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.labC60.Visible = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.Transparent
        Me.lblimg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(505, 321)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 930
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(386, 427)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(102, 23)
        Me.CheckBox1.TabIndex = 929
        Me.CheckBox1.Text = "讀取圖片"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'TxtC66
        '
        Me.TxtC66.ForeColor = System.Drawing.Color.Black
        Me.TxtC66.Location = New System.Drawing.Point(729, 634)
        Me.TxtC66.Name = "TxtC66"
        Me.TxtC66.Size = New System.Drawing.Size(157, 22)
        Me.TxtC66.TabIndex = 931
        Me.TxtC66.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(646, 633)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 24)
        Me.Label2.TabIndex = 932
        Me.Label2.Text = "官網代碼"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'LinkSTUCK
        '
        Me.LinkSTUCK.BackColor = System.Drawing.Color.Transparent
        Me.LinkSTUCK.ForeColor = System.Drawing.Color.Black
        Me.LinkSTUCK.LinkColor = System.Drawing.Color.Navy
        Me.LinkSTUCK.Location = New System.Drawing.Point(431, 215)
        Me.LinkSTUCK.Name = "LinkSTUCK"
        Me.LinkSTUCK.Size = New System.Drawing.Size(109, 24)
        Me.LinkSTUCK.TabIndex = 933
        Me.LinkSTUCK.TabStop = True
        Me.LinkSTUCK.Text = "庫存異動紀錄"
        Me.LinkSTUCK.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkSTUCK.Visible = False
        '
        'LinkLOST
        '
        Me.LinkLOST.BackColor = System.Drawing.Color.Transparent
        Me.LinkLOST.ForeColor = System.Drawing.Color.Black
        Me.LinkLOST.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLOST.Location = New System.Drawing.Point(646, 125)
        Me.LinkLOST.Name = "LinkLOST"
        Me.LinkLOST.Size = New System.Drawing.Size(76, 24)
        Me.LinkLOST.TabIndex = 934
        Me.LinkLOST.TabStop = True
        Me.LinkLOST.Text = "商品失效"
        Me.LinkLOST.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CheckBoxP
        '
        Me.CheckBoxP.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBoxP.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxP.Location = New System.Drawing.Point(432, 188)
        Me.CheckBoxP.Name = "CheckBoxP"
        Me.CheckBoxP.Size = New System.Drawing.Size(66, 22)
        Me.CheckBoxP.TabIndex = 935
        Me.CheckBoxP.TabStop = False
        Me.CheckBoxP.Text = "價表"
        Me.CheckBoxP.UseVisualStyleBackColor = False
        '
        'panOut1
        '
        Me.panOut1.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut1.Controls.Add(Me.Button10)
        Me.panOut1.Controls.Add(Me.CheckBox3)
        Me.panOut1.Controls.Add(Me.CheckBox2)
        Me.panOut1.Controls.Add(Me.Button6)
        Me.panOut1.Controls.Add(Me.Button3)
        Me.panOut1.Controls.Add(Me.Button2)
        Me.panOut1.Controls.Add(Me.Button4)
        Me.panOut1.Controls.Add(Me.Button5)
        Me.panOut1.Location = New System.Drawing.Point(360, 310)
        Me.panOut1.Name = "panOut1"
        Me.panOut1.Size = New System.Drawing.Size(289, 237)
        Me.panOut1.TabIndex = 936
        Me.panOut1.Visible = False
        '
        'Button10
        '
        Me.Button10.BackColor = System.Drawing.Color.Transparent
        Me.Button10.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button10.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button10.FlatAppearance.BorderSize = 0
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.ForeColor = System.Drawing.Color.Black
        Me.Button10.Location = New System.Drawing.Point(13, 121)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(104, 48)
        Me.Button10.TabIndex = 938
        Me.Button10.Text = "商品標示"
        Me.Button10.UseVisualStyleBackColor = False
        '
        'CheckBox3
        '
        Me.CheckBox3.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox3.ForeColor = System.Drawing.Color.Black
        Me.CheckBox3.Location = New System.Drawing.Point(ColC30, 207)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(174, 22)
        Me.CheckBox3.TabIndex = 937
        Me.CheckBox3.TabStop = False
        Me.CheckBox3.Text = "自動開啟各據點狀況"
        Me.CheckBox3.UseVisualStyleBackColor = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(12, 178)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(145, 22)
        Me.CheckBox2.TabIndex = 936
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "自動開啟售價表"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(124, 66)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(104, 48)
        Me.Button6.TabIndex = 562
        Me.Button6.Text = "商品名冊"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(12, 66)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(106, 47)
        Me.Button3.TabIndex = 561
        Me.Button3.Text = "期初庫存"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(124, ColC30)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(104, 48)
        Me.Button2.TabIndex = 560
        Me.Button2.Text = "整批修改"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(242, 0)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(43, 30)
        Me.Button4.TabIndex = 559
        Me.Button4.Text = "X"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(12, ColC30)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(106, 48)
        Me.Button5.TabIndex = 354
        Me.Button5.Text = "整批新增"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'LinkLabLocation
        '
        Me.LinkLabLocation.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabLocation.ForeColor = System.Drawing.Color.Black
        Me.LinkLabLocation.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabLocation.Location = New System.Drawing.Point(3, 272)
        Me.LinkLabLocation.Name = "LinkLabLocation"
        Me.LinkLabLocation.Size = New System.Drawing.Size(117, 24)
        Me.LinkLabLocation.TabIndex = 937
        Me.LinkLabLocation.TabStop = True
        Me.LinkLabLocation.Text = "架位"
        Me.LinkLabLocation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabLocation.Visible = False
        '
        'TextLocation
        '
        Me.TextLocation.ForeColor = System.Drawing.Color.Black
        Me.TextLocation.Location = New System.Drawing.Point(122, 273)
        Me.TextLocation.Name = "TextLocation"
        Me.TextLocation.Size = New System.Drawing.Size(157, 22)
        Me.TextLocation.TabIndex = 938
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(594, 127)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(23, 24)
        Me.LinkLabel2.TabIndex = 939
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "多"
        Me.LinkLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = My.Resources.Resources.bg1
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LinkLabel3)
        Me.Panel1.Controls.Add(Me.Button12)
        Me.Panel1.Controls.Add(Me.Button7)
        Me.Panel1.Controls.Add(Me.Button8)
        Me.Panel1.Controls.Add(Me.Button9)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(360, 524)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(242, 248)
        Me.Panel1.TabIndex = 940
        Me.Panel1.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(104, ColC30)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(84, 20)
        Me.LinkLabel3.TabIndex = 383
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "如何使用?"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button12
        '
        Me.Button12.BackColor = System.Drawing.Color.Transparent
        Me.Button12.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button12.FlatAppearance.BorderSize = 0
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.ForeColor = System.Drawing.Color.Black
        Me.Button12.Location = New System.Drawing.Point(12, 108)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(215, 61)
        Me.Button12.TabIndex = 356
        Me.Button12.Text = "加工BOM表匯出"
        Me.Button12.UseVisualStyleBackColor = False
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(12, 175)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(215, 61)
        Me.Button7.TabIndex = 355
        Me.Button7.Text = "加工設定批次匯入"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Transparent
        Me.Button8.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button8.FlatAppearance.BorderSize = 0
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.ForeColor = System.Drawing.Color.Black
        Me.Button8.Location = New System.Drawing.Point(12, 41)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(215, 61)
        Me.Button8.TabIndex = 353
        Me.Button8.Text = "加工設定"
        Me.Button8.UseVisualStyleBackColor = False
        '
        'Button9
        '
        Me.Button9.BackColor = System.Drawing.Color.Transparent
        Me.Button9.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button9.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button9.FlatAppearance.BorderSize = 0
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.ForeColor = System.Drawing.Color.Black
        Me.Button9.Location = New System.Drawing.Point(194, 3)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(31, 36)
        Me.Button9.TabIndex = 354
        Me.Button9.Text = "X"
        Me.Button9.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(41, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(218, 52)
        Me.Label5.TabIndex = 212
        '
        'LabC47
        '
        Me.LabC47.BackColor = System.Drawing.Color.Transparent
        Me.LabC47.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC47.ForeColor = System.Drawing.Color.Black
        Me.LabC47.Location = New System.Drawing.Point(427, 271)
        Me.LabC47.Name = "LabC47"
        Me.LabC47.Size = New System.Drawing.Size(116, 24)
        Me.LabC47.TabIndex = 942
        Me.LabC47.Text = "進貨有效天數"
        Me.LabC47.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC47
        '
        Me.TxtC47.ForeColor = System.Drawing.Color.Black
        Me.TxtC47.Location = New System.Drawing.Point(547, 272)
        Me.TxtC47.Name = "TxtC47"
        Me.TxtC47.Size = New System.Drawing.Size(96, 22)
        Me.TxtC47.TabIndex = 941
        Me.TxtC47.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'LinkLabLocationEdit
        '
        Me.LinkLabLocationEdit.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabLocationEdit.ForeColor = System.Drawing.Color.Black
        Me.LinkLabLocationEdit.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabLocationEdit.Location = New System.Drawing.Point(285, 273)
        Me.LinkLabLocationEdit.Name = "LinkLabLocationEdit"
        Me.LinkLabLocationEdit.Size = New System.Drawing.Size(79, 24)
        Me.LinkLabLocationEdit.TabIndex = 943
        Me.LinkLabLocationEdit.TabStop = True
        Me.LinkLabLocationEdit.Text = "架位編輯"
        Me.LinkLabLocationEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkLabLocationEdit.Visible = False
        '
        'frmItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1014, 767)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.panOut1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LinkLabLocationEdit)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.LabC47)
        Me.Controls.Add(Me.TxtC47)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.TextLocation)
        Me.Controls.Add(Me.LinkLabLocation)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LinkLOST)
        Me.Controls.Add(Me.LabelMSG)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.labC60)
        Me.Controls.Add(Me.ComboC60)
        Me.Controls.Add(Me.ComboC59)
        Me.Controls.Add(Me.Labeladdnew)
        Me.Controls.Add(Me.lkSale)
        Me.Controls.Add(Me.LabEditEND)
        Me.Controls.Add(Me.LabelImageTime)
        Me.Controls.Add(Me.lkSupplier)
        Me.Controls.Add(Me.LKC58)
        Me.Controls.Add(Me.ComboC58)
        Me.Controls.Add(Me.LabC58)
        Me.Controls.Add(Me.CheckBoxSHO_H)
        Me.Controls.Add(Me.CheckC27)
        Me.Controls.Add(Me.LKC07)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.LKC34)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.txtC39)
        Me.Controls.Add(Me.ComboC07)
        Me.Controls.Add(Me.lblC07)
        Me.Controls.Add(Me.TxtC34)
        Me.Controls.Add(Me.btnSup)
        Me.Controls.Add(Me.TxtC31)
        Me.Controls.Add(Me.txtPhoto)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.TxtC09)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtC06)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ComboC29)
        Me.Controls.Add(Me.lblC05)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.ComboC28)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.TxtC10)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboC04)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.txtC38)
        Me.Controls.Add(Me.PanelPUR)
        Me.Controls.Add(Me.LinkLabC09)
        Me.Controls.Add(Me.LabC09)
        Me.Controls.Add(Me.LKB1)
        Me.Controls.Add(Me.LinkLabelitemid)
        Me.Controls.Add(Me.Labelitemid)
        Me.Controls.Add(Me.LinkSTUCK)
        Me.Controls.Add(Me.Link庫存主控台)
        Me.Controls.Add(Me.CheckBoxP)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtC66)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmItem"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmItem"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.PanelPUR.ResumeLayout(False)
        Me.PanelPUR.PerformLayout()
        Me.panOut.ResumeLayout(False)
        Me.panOut1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
