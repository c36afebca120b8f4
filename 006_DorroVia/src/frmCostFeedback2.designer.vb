<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCostFeedback2
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LKC14 = New System.Windows.Forms.LinkLabel()
        Me.LkC13 = New System.Windows.Forms.LinkLabel()
        Me.ckC14 = New System.Windows.Forms.CheckBox()
        Me.ckC13 = New System.Windows.Forms.CheckBox()
        Me.LabC09C10 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ckC077 = New System.Windows.Forms.CheckBox()
        Me.gb = New System.Windows.Forms.GroupBox()
        Me.TxtC27 = New System.Windows.Forms.TextBox()
        Me.LKC08 = New System.Windows.Forms.LinkLabel()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ckC076 = New System.Windows.Forms.CheckBox()
        Me.ckC075 = New System.Windows.Forms.CheckBox()
        Me.ckC074 = New System.Windows.Forms.CheckBox()
        Me.ckC073 = New System.Windows.Forms.CheckBox()
        Me.ckC072 = New System.Windows.Forms.CheckBox()
        Me.ckC071 = New System.Windows.Forms.CheckBox()
        Me.ckC08 = New System.Windows.Forms.CheckBox()
        Me.ckC06 = New System.Windows.Forms.CheckBox()
        Me.LabC03B = New System.Windows.Forms.Label()
        Me.CkC15 = New System.Windows.Forms.CheckBox()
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
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn = New System.Windows.Forms.ToolStripButton()
        Me.cmdPrn2 = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.LabC03A = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC18 = New System.Windows.Forms.TextBox()
        Me.TxtC17 = New System.Windows.Forms.TextBox()
        Me.TxtC19 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC20 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC21 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC22 = New System.Windows.Forms.TextBox()
        Me.TxtC24 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtC23 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtC25 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TLnumeric = New System.Windows.Forms.Label()
        Me.LabelC05 = New System.Windows.Forms.Label()
        Me.ComboC26 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtC11 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.lkC25 = New System.Windows.Forms.LinkLabel()
        Me.gb.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LKC14
        '
        Me.LKC14.BackColor = System.Drawing.Color.Transparent
        Me.LKC14.LinkColor = System.Drawing.Color.Navy
        Me.LKC14.Location = New System.Drawing.Point(628, 56)
        Me.LKC14.Name = "LKC14"
        Me.LKC14.Size = New System.Drawing.Size(156, 23)
        Me.LKC14.TabIndex = 456
        Me.LKC14.TabStop = True
        Me.LKC14.Text = "限制項目：部份限制"
        Me.LKC14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LkC13
        '
        Me.LkC13.BackColor = System.Drawing.Color.Transparent
        Me.LkC13.LinkColor = System.Drawing.Color.Navy
        Me.LkC13.Location = New System.Drawing.Point(628, 81)
        Me.LkC13.Name = "LkC13"
        Me.LkC13.Size = New System.Drawing.Size(156, 23)
        Me.LkC13.TabIndex = 455
        Me.LkC13.TabStop = True
        Me.LkC13.Text = "限制身份：部份限制"
        Me.LkC13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LkC13.Visible = False
        '
        'ckC14
        '
        Me.ckC14.BackColor = System.Drawing.Color.Transparent
        Me.ckC14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckC14.ForeColor = System.Drawing.Color.White
        Me.ckC14.Location = New System.Drawing.Point(610, 56)
        Me.ckC14.Name = "ckC14"
        Me.ckC14.Size = New System.Drawing.Size(109, 22)
        Me.ckC14.TabIndex = 456
        Me.ckC14.TabStop = False
        Me.ckC14.Text = "限制項目"
        Me.ckC14.UseVisualStyleBackColor = False
        '
        'ckC13
        '
        Me.ckC13.BackColor = System.Drawing.Color.Transparent
        Me.ckC13.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckC13.ForeColor = System.Drawing.Color.White
        Me.ckC13.Location = New System.Drawing.Point(610, 81)
        Me.ckC13.Name = "ckC13"
        Me.ckC13.Size = New System.Drawing.Size(109, 22)
        Me.ckC13.TabIndex = 455
        Me.ckC13.TabStop = False
        Me.ckC13.Text = "限制身份"
        Me.ckC13.UseVisualStyleBackColor = False
        Me.ckC13.Visible = False
        '
        'LabC09C10
        '
        Me.LabC09C10.BackColor = System.Drawing.Color.Transparent
        Me.LabC09C10.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC09C10.ForeColor = System.Drawing.Color.Black
        Me.LabC09C10.Location = New System.Drawing.Point(257, 54)
        Me.LabC09C10.Name = "LabC09C10"
        Me.LabC09C10.Size = New System.Drawing.Size(22, 24)
        Me.LabC09C10.TabIndex = 346
        Me.LabC09C10.Text = "~"
        Me.LabC09C10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC10
        '
        Me.TxtC10.Location = New System.Drawing.Point(285, 54)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(93, 22)
        Me.TxtC10.TabIndex = 347
        '
        'TxtC09
        '
        Me.TxtC09.Location = New System.Drawing.Point(160, 54)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(93, 22)
        Me.TxtC09.TabIndex = 345
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(203, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 22)
        Me.Label7.TabIndex = 470
        Me.Label7.Text = "元"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckC077
        '
        Me.ckC077.Location = New System.Drawing.Point(700, 27)
        Me.ckC077.Name = "ckC077"
        Me.ckC077.Size = New System.Drawing.Size(84, 21)
        Me.ckC077.TabIndex = 292
        Me.ckC077.Text = "星期日"
        Me.ckC077.UseVisualStyleBackColor = True
        '
        'gb
        '
        Me.gb.BackColor = System.Drawing.Color.Transparent
        Me.gb.Controls.Add(Me.TxtC27)
        Me.gb.Controls.Add(Me.LKC08)
        Me.gb.Controls.Add(Me.TxtC04)
        Me.gb.Controls.Add(Me.Label17)
        Me.gb.Controls.Add(Me.Label18)
        Me.gb.Controls.Add(Me.LKC14)
        Me.gb.Controls.Add(Me.LkC13)
        Me.gb.Controls.Add(Me.ckC14)
        Me.gb.Controls.Add(Me.ckC13)
        Me.gb.Controls.Add(Me.LabC09C10)
        Me.gb.Controls.Add(Me.TxtC10)
        Me.gb.Controls.Add(Me.TxtC09)
        Me.gb.Controls.Add(Me.ckC077)
        Me.gb.Controls.Add(Me.ckC076)
        Me.gb.Controls.Add(Me.ckC075)
        Me.gb.Controls.Add(Me.ckC074)
        Me.gb.Controls.Add(Me.ckC073)
        Me.gb.Controls.Add(Me.ckC072)
        Me.gb.Controls.Add(Me.ckC071)
        Me.gb.Controls.Add(Me.ckC08)
        Me.gb.Controls.Add(Me.ckC06)
        Me.gb.ForeColor = System.Drawing.Color.Black
        Me.gb.Location = New System.Drawing.Point(20, 224)
        Me.gb.Name = "gb"
        Me.gb.Size = New System.Drawing.Size(798, 114)
        Me.gb.TabIndex = 467
        Me.gb.TabStop = False
        Me.gb.Text = "使用限制條件"
        '
        'TxtC27
        '
        Me.TxtC27.Location = New System.Drawing.Point(160, 54)
        Me.TxtC27.Name = "TxtC27"
        Me.TxtC27.Size = New System.Drawing.Size(93, 22)
        Me.TxtC27.TabIndex = 498
        Me.TxtC27.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LKC08
        '
        Me.LKC08.BackColor = System.Drawing.Color.Transparent
        Me.LKC08.LinkColor = System.Drawing.Color.Navy
        Me.LKC08.Location = New System.Drawing.Point(40, 54)
        Me.LKC08.Name = "LKC08"
        Me.LKC08.Size = New System.Drawing.Size(118, 23)
        Me.LKC08.TabIndex = 474
        Me.LKC08.TabStop = True
        Me.LKC08.Tag = "A"
        Me.LKC08.Text = "限制日期區間"
        Me.LKC08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(160, 82)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(93, 22)
        Me.TxtC04.TabIndex = 471
        Me.TxtC04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(6, 82)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(136, 22)
        Me.Label17.TabIndex = 472
        Me.Label17.Text = "消費金額須滿"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(257, 82)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(29, 22)
        Me.Label18.TabIndex = 473
        Me.Label18.Text = "元"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ckC076
        '
        Me.ckC076.Location = New System.Drawing.Point(610, 27)
        Me.ckC076.Name = "ckC076"
        Me.ckC076.Size = New System.Drawing.Size(84, 21)
        Me.ckC076.TabIndex = 291
        Me.ckC076.Text = "星期六"
        Me.ckC076.UseVisualStyleBackColor = True
        '
        'ckC075
        '
        Me.ckC075.Location = New System.Drawing.Point(520, 27)
        Me.ckC075.Name = "ckC075"
        Me.ckC075.Size = New System.Drawing.Size(84, 21)
        Me.ckC075.TabIndex = 290
        Me.ckC075.Text = "星期五"
        Me.ckC075.UseVisualStyleBackColor = True
        '
        'ckC074
        '
        Me.ckC074.Location = New System.Drawing.Point(430, 27)
        Me.ckC074.Name = "ckC074"
        Me.ckC074.Size = New System.Drawing.Size(84, 21)
        Me.ckC074.TabIndex = 289
        Me.ckC074.Text = "星期四"
        Me.ckC074.UseVisualStyleBackColor = True
        '
        'ckC073
        '
        Me.ckC073.Location = New System.Drawing.Point(340, 27)
        Me.ckC073.Name = "ckC073"
        Me.ckC073.Size = New System.Drawing.Size(84, 21)
        Me.ckC073.TabIndex = 288
        Me.ckC073.Text = "星期三"
        Me.ckC073.UseVisualStyleBackColor = True
        '
        'ckC072
        '
        Me.ckC072.Location = New System.Drawing.Point(250, 27)
        Me.ckC072.Name = "ckC072"
        Me.ckC072.Size = New System.Drawing.Size(84, 21)
        Me.ckC072.TabIndex = 287
        Me.ckC072.Text = "星期二"
        Me.ckC072.UseVisualStyleBackColor = True
        '
        'ckC071
        '
        Me.ckC071.Location = New System.Drawing.Point(160, 27)
        Me.ckC071.Name = "ckC071"
        Me.ckC071.Size = New System.Drawing.Size(84, 21)
        Me.ckC071.TabIndex = 286
        Me.ckC071.Text = "星期一"
        Me.ckC071.UseVisualStyleBackColor = True
        '
        'ckC08
        '
        Me.ckC08.Location = New System.Drawing.Point(24, 54)
        Me.ckC08.Name = "ckC08"
        Me.ckC08.Size = New System.Drawing.Size(134, 21)
        Me.ckC08.TabIndex = 285
        Me.ckC08.Text = "限制日期區間"
        Me.ckC08.UseVisualStyleBackColor = True
        '
        'ckC06
        '
        Me.ckC06.Location = New System.Drawing.Point(24, 27)
        Me.ckC06.Name = "ckC06"
        Me.ckC06.Size = New System.Drawing.Size(102, 21)
        Me.ckC06.TabIndex = 284
        Me.ckC06.Text = "限制星期"
        Me.ckC06.UseVisualStyleBackColor = True
        '
        'LabC03B
        '
        Me.LabC03B.BackColor = System.Drawing.Color.Transparent
        Me.LabC03B.ForeColor = System.Drawing.Color.White
        Me.LabC03B.Location = New System.Drawing.Point(513, 500)
        Me.LabC03B.Name = "LabC03B"
        Me.LabC03B.Size = New System.Drawing.Size(36, 22)
        Me.LabC03B.TabIndex = 466
        Me.LabC03B.Text = "元"
        Me.LabC03B.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabC03B.Visible = False
        '
        'CkC15
        '
        Me.CkC15.BackColor = System.Drawing.Color.Transparent
        Me.CkC15.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CkC15.ForeColor = System.Drawing.Color.Black
        Me.CkC15.Location = New System.Drawing.Point(610, 70)
        Me.CkC15.Name = "CkC15"
        Me.CkC15.Size = New System.Drawing.Size(109, 22)
        Me.CkC15.TabIndex = 469
        Me.CkC15.TabStop = False
        Me.CkC15.Text = "折價券失效"
        Me.CkC15.UseVisualStyleBackColor = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.Cquest, Me.CSelect, Me.cmdPrn, Me.cmdPrn2, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 465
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
        Me.ToolStripLabel1.Text = "DORROVIA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'cmdFirst
        '
        Me.cmdFirst.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFirst.ForeColor = System.Drawing.Color.White
        Me.cmdFirst.Image = My.Resources.Resources.resultset_first
        Me.cmdFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdFirst.Name = "cmdFirst"
        Me.cmdFirst.Size = New System.Drawing.Size(50, 59)
        Me.cmdFirst.Text = "第一筆"
        Me.cmdFirst.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrevious
        '
        Me.cmdPrevious.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdPrevious.ForeColor = System.Drawing.Color.White
        Me.cmdPrevious.Image = My.Resources.Resources.resultset_previous
        Me.cmdPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrevious.Name = "cmdPrevious"
        Me.cmdPrevious.Size = New System.Drawing.Size(50, 59)
        Me.cmdPrevious.Text = "上一筆"
        Me.cmdPrevious.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdNext
        '
        Me.cmdNext.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.ForeColor = System.Drawing.Color.White
        Me.cmdNext.Image = My.Resources.Resources.resultset_next
        Me.cmdNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(50, 59)
        Me.cmdNext.Text = "下一筆"
        Me.cmdNext.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdLast
        '
        Me.cmdLast.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdLast.ForeColor = System.Drawing.Color.White
        Me.cmdLast.Image = My.Resources.Resources.resultset_last
        Me.cmdLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdLast.Name = "cmdLast"
        Me.cmdLast.Size = New System.Drawing.Size(63, 59)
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
        Me.cmdAdd.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Cquest
        '
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Text = "查詢"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrn
        '
        Me.cmdPrn.ForeColor = System.Drawing.Color.White
        Me.cmdPrn.Image = My.Resources.Resources._7_27
        Me.cmdPrn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn.Name = "cmdPrn"
        Me.cmdPrn.Size = New System.Drawing.Size(63, 59)
        Me.cmdPrn.Text = "列印設定"
        Me.cmdPrn.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdPrn2
        '
        Me.cmdPrn2.ForeColor = System.Drawing.Color.White
        Me.cmdPrn2.Image = My.Resources.Resources.print
        Me.cmdPrn2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdPrn2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdPrn2.Name = "cmdPrn2"
        Me.cmdPrn2.Size = New System.Drawing.Size(63, 59)
        Me.cmdPrn2.Text = "直接列印"
        Me.cmdPrn2.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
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
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(3, 346)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(586, 102)
        Me.DataGridView1.TabIndex = 460
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(383, 70)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(218, 22)
        Me.TxtC01.TabIndex = 457
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(552, 539)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(100, 22)
        Me.TextBox1.TabIndex = 468
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(288, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 22)
        Me.Label3.TabIndex = 463
        Me.Label3.Text = "折價券名稱"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(361, 500)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(146, 22)
        Me.TxtC03.TabIndex = 459
        Me.TxtC03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC03A
        '
        Me.LabC03A.BackColor = System.Drawing.Color.Transparent
        Me.LabC03A.ForeColor = System.Drawing.Color.White
        Me.LabC03A.Location = New System.Drawing.Point(266, 500)
        Me.LabC03A.Name = "LabC03A"
        Me.LabC03A.Size = New System.Drawing.Size(92, 22)
        Me.LabC03A.TabIndex = 464
        Me.LabC03A.Text = "，回饋儲值"
        Me.LabC03A.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(0, 70)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 22)
        Me.Label1.TabIndex = 461
        Me.Label1.Text = "折價券代碼"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(101, 70)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(146, 22)
        Me.TxtA01.TabIndex = 456
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(109, 21)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(88, 22)
        Me.TxtC02.TabIndex = 458
        Me.TxtC02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 21)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 22)
        Me.Label2.TabIndex = 462
        Me.Label2.Text = "消費金額滿"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(264, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(107, 22)
        Me.Label4.TabIndex = 471
        Me.Label4.Text = "限定日期區間"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(471, 20)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(22, 24)
        Me.Label5.TabIndex = 473
        Me.Label5.Text = "~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC18
        '
        Me.TxtC18.Location = New System.Drawing.Point(499, 20)
        Me.TxtC18.Name = "TxtC18"
        Me.TxtC18.Size = New System.Drawing.Size(93, 22)
        Me.TxtC18.TabIndex = 474
        '
        'TxtC17
        '
        Me.TxtC17.Location = New System.Drawing.Point(374, 20)
        Me.TxtC17.Name = "TxtC17"
        Me.TxtC17.Size = New System.Drawing.Size(93, 22)
        Me.TxtC17.TabIndex = 472
        '
        'TxtC19
        '
        Me.TxtC19.Location = New System.Drawing.Point(383, 469)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(89, 22)
        Me.TxtC19.TabIndex = 476
        Me.TxtC19.Visible = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(288, 469)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(92, 22)
        Me.Label8.TabIndex = 475
        Me.Label8.Text = "發行張數"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label8.Visible = False
        '
        'TxtC20
        '
        Me.TxtC20.ForeColor = System.Drawing.Color.Black
        Me.TxtC20.Location = New System.Drawing.Point(101, 98)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(146, 22)
        Me.TxtC20.TabIndex = 478
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 98)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 22)
        Me.Label9.TabIndex = 477
        Me.Label9.Text = "開頭字軌"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC21
        '
        Me.TxtC21.Location = New System.Drawing.Point(600, 469)
        Me.TxtC21.Name = "TxtC21"
        Me.TxtC21.Size = New System.Drawing.Size(89, 22)
        Me.TxtC21.TabIndex = 480
        Me.TxtC21.Visible = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Location = New System.Drawing.Point(505, 469)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(92, 22)
        Me.Label10.TabIndex = 479
        Me.Label10.Text = "號碼起訖"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label10.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.White
        Me.Label11.Location = New System.Drawing.Point(695, 469)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(22, 22)
        Me.Label11.TabIndex = 481
        Me.Label11.Text = "～"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'TxtC22
        '
        Me.TxtC22.Location = New System.Drawing.Point(720, 469)
        Me.TxtC22.Name = "TxtC22"
        Me.TxtC22.Size = New System.Drawing.Size(98, 22)
        Me.TxtC22.TabIndex = 482
        Me.TxtC22.Visible = False
        '
        'TxtC24
        '
        Me.TxtC24.ForeColor = System.Drawing.Color.Black
        Me.TxtC24.Location = New System.Drawing.Point(101, 126)
        Me.TxtC24.Name = "TxtC24"
        Me.TxtC24.Size = New System.Drawing.Size(146, 22)
        Me.TxtC24.TabIndex = 484
        Me.TxtC24.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(2, 126)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(97, 22)
        Me.Label12.TabIndex = 483
        Me.Label12.Text = "折抵金額"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(160, 539)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(29, 22)
        Me.Label13.TabIndex = 485
        Me.Label13.Text = "或"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(442, 539)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(94, 22)
        Me.Label14.TabIndex = 488
        Me.Label14.Text = "擇一使用。"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label14.Visible = False
        '
        'TxtC23
        '
        Me.TxtC23.Location = New System.Drawing.Point(290, 539)
        Me.TxtC23.Name = "TxtC23"
        Me.TxtC23.Size = New System.Drawing.Size(146, 22)
        Me.TxtC23.TabIndex = 487
        Me.TxtC23.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC23.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(195, 539)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 22)
        Me.Label15.TabIndex = 486
        Me.Label15.Text = "折扣％數"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label15.Visible = False
        '
        'TxtC25
        '
        Me.TxtC25.ForeColor = System.Drawing.Color.Black
        Me.TxtC25.Location = New System.Drawing.Point(384, 98)
        Me.TxtC25.Name = "TxtC25"
        Me.TxtC25.Size = New System.Drawing.Size(88, 22)
        Me.TxtC25.TabIndex = 490
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(271, 98)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(110, 22)
        Me.Label16.TabIndex = 489
        Me.Label16.Text = "已列印張數"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TLnumeric
        '
        Me.TLnumeric.BackColor = System.Drawing.Color.Transparent
        Me.TLnumeric.ForeColor = System.Drawing.Color.Black
        Me.TLnumeric.Location = New System.Drawing.Point(478, 98)
        Me.TLnumeric.Name = "TLnumeric"
        Me.TLnumeric.Size = New System.Drawing.Size(506, 22)
        Me.TLnumeric.TabIndex = 491
        Me.TLnumeric.Text = "條碼起訖"
        Me.TLnumeric.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(284, 126)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(97, 22)
        Me.LabelC05.TabIndex = 493
        Me.LabelC05.Text = "結帳後列印"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC26
        '
        Me.ComboC26.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC26.ForeColor = System.Drawing.Color.Black
        Me.ComboC26.FormattingEnabled = True
        Me.ComboC26.Location = New System.Drawing.Point(383, 126)
        Me.ComboC26.Name = "ComboC26"
        Me.ComboC26.Size = New System.Drawing.Size(89, 24)
        Me.ComboC26.TabIndex = 492
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TxtC02)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtC17)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtC18)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(384, 156)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(602, 52)
        Me.GroupBox1.TabIndex = 494
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "結帳後，列印折價券條件"
        '
        'txtC11
        '
        Me.txtC11.ForeColor = System.Drawing.Color.Black
        Me.txtC11.Location = New System.Drawing.Point(101, 154)
        Me.txtC11.MaxLength = 255
        Me.txtC11.Multiline = True
        Me.txtC11.Name = "txtC11"
        Me.txtC11.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtC11.Size = New System.Drawing.Size(277, 64)
        Me.txtC11.TabIndex = 496
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(2, 154)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(97, 22)
        Me.Label19.TabIndex = 495
        Me.Label19.Text = "列印備註"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lkC25
        '
        Me.lkC25.BackColor = System.Drawing.Color.Transparent
        Me.lkC25.ForeColor = System.Drawing.Color.Black
        Me.lkC25.LinkColor = System.Drawing.Color.Navy
        Me.lkC25.Location = New System.Drawing.Point(271, 98)
        Me.lkC25.Name = "lkC25"
        Me.lkC25.Size = New System.Drawing.Size(110, 22)
        Me.lkC25.TabIndex = 497
        Me.lkC25.TabStop = True
        Me.lkC25.Text = "已列印張數"
        Me.lkC25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lkC25.Visible = False
        '
        'frmCostFeedback2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.lkC25)
        Me.Controls.Add(Me.txtC11)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.ComboC26)
        Me.Controls.Add(Me.TLnumeric)
        Me.Controls.Add(Me.TxtC25)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtC23)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtC24)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TxtC20)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtC19)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.gb)
        Me.Controls.Add(Me.LabC03B)
        Me.Controls.Add(Me.CkC15)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.LabC03A)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtC22)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC21)
        Me.Controls.Add(Me.Label10)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.Name = "frmCostFeedback2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "折價卷"
        Me.gb.ResumeLayout(False)
        Me.gb.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LKC14 As System.Windows.Forms.LinkLabel
    Friend WithEvents LkC13 As System.Windows.Forms.LinkLabel
    Friend WithEvents ckC14 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC13 As System.Windows.Forms.CheckBox
    Friend WithEvents LabC09C10 As System.Windows.Forms.Label
    Friend WithEvents TxtC10 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC09 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ckC077 As System.Windows.Forms.CheckBox
    Friend WithEvents gb As System.Windows.Forms.GroupBox
    Friend WithEvents ckC076 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC075 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC074 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC073 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC072 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC071 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC08 As System.Windows.Forms.CheckBox
    Friend WithEvents ckC06 As System.Windows.Forms.CheckBox
    Friend WithEvents LabC03B As System.Windows.Forms.Label
    Friend WithEvents CkC15 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents cmdFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmdAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdEdit As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdUpdate As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents CSelect As System.Windows.Forms.ToolStripButton
    Friend WithEvents Cquest As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents LabC03A As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtC18 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC17 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC19 As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC20 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtC21 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtC22 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC24 As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtC23 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtC25 As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents TLnumeric As System.Windows.Forms.Label
    Friend WithEvents LabelC05 As System.Windows.Forms.Label
    Friend WithEvents ComboC26 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC04 As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents cmdPrn As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdPrn2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtC11 As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents lkC25 As System.Windows.Forms.LinkLabel
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents LKC08 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC27 As System.Windows.Forms.TextBox
End Class
