<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCardQtyEdit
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TxtA01L = New System.Windows.Forms.Label()
        Me.TxtA02 = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.LabA02A03 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.TxtA03 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtA04 = New System.Windows.Forms.TextBox()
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
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.TxtC02 = New System.Windows.Forms.MaskedTextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.TxtC04L1 = New System.Windows.Forms.LinkLabel()
        Me.Labelmsg3 = New System.Windows.Forms.Label()
        Me.TimerMSG3 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TxtA01L
        '
        Me.TxtA01L.BackColor = System.Drawing.Color.Transparent
        Me.TxtA01L.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtA01L.ForeColor = System.Drawing.Color.Navy
        Me.TxtA01L.Location = New System.Drawing.Point(106, 101)
        Me.TxtA01L.Name = "TxtA01L"
        Me.TxtA01L.Size = New System.Drawing.Size(201, 24)
        Me.TxtA01L.TabIndex = 202
        Me.TxtA01L.Text = "陳小明 "
        Me.TxtA01L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtA02
        '
        Me.TxtA02.Location = New System.Drawing.Point(207, 315)
        Me.TxtA02.Name = "TxtA02"
        Me.TxtA02.Size = New System.Drawing.Size(47, 22)
        Me.TxtA02.TabIndex = 201
        Me.TxtA02.TabStop = False
        Me.TxtA02.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridView1.Location = New System.Drawing.Point(6, 132)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(996, 148)
        Me.DataGridView1.TabIndex = 290
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(370, 106)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 16)
        Me.Label8.TabIndex = 198
        Me.Label8.Text = "有效日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(595, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(121, 16)
        Me.Label6.TabIndex = 197
        Me.Label6.Text = "剩餘次數"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'LabA02A03
        '
        Me.LabA02A03.BackColor = System.Drawing.Color.Transparent
        Me.LabA02A03.ForeColor = System.Drawing.Color.Navy
        Me.LabA02A03.Location = New System.Drawing.Point(257, 67)
        Me.LabA02A03.Name = "LabA02A03"
        Me.LabA02A03.Size = New System.Drawing.Size(485, 25)
        Me.LabA02A03.TabIndex = 195
        Me.LabA02A03.Text = "店點代號"
        Me.LabA02A03.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(722, 103)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(121, 22)
        Me.TxtC03.TabIndex = 280
        Me.TxtC03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtA03
        '
        Me.TxtA03.Location = New System.Drawing.Point(260, 315)
        Me.TxtA03.Name = "TxtA03"
        Me.TxtA03.Size = New System.Drawing.Size(47, 22)
        Me.TxtA03.TabIndex = 194
        Me.TxtA03.TabStop = False
        Me.TxtA03.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(3, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 16)
        Me.Label1.TabIndex = 192
        Me.Label1.Text = "顧客代碼"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(109, 68)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01.TabIndex = 193
        '
        'TxtA04
        '
        Me.TxtA04.Location = New System.Drawing.Point(313, 315)
        Me.TxtA04.Name = "TxtA04"
        Me.TxtA04.Size = New System.Drawing.Size(47, 22)
        Me.TxtA04.TabIndex = 203
        Me.TxtA04.TabStop = False
        Me.TxtA04.Visible = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = Global.DorroVia.My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 266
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
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        'TxtC02
        '
        Me.TxtC02.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC02.Location = New System.Drawing.Point(450, 103)
        Me.TxtC02.Mask = "0000/00/00"
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 267
        Me.TxtC02.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(484, 357)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(47, 22)
        Me.TxtC01.TabIndex = 292
        Me.TxtC01.TabStop = False
        Me.TxtC01.Visible = False
        '
        'TxtC04L1
        '
        Me.TxtC04L1.AutoSize = True
        Me.TxtC04L1.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L1.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L1.Location = New System.Drawing.Point(874, 107)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L1.TabIndex = 293
        Me.TxtC04L1.TabStop = True
        Me.TxtC04L1.Text = "轉讓"
        Me.TxtC04L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelmsg3
        '
        Me.Labelmsg3.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.Labelmsg3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Labelmsg3.Location = New System.Drawing.Point(373, 62)
        Me.Labelmsg3.Name = "Labelmsg3"
        Me.Labelmsg3.Size = New System.Drawing.Size(177, 19)
        Me.Labelmsg3.TabIndex = 471
        Me.Labelmsg3.Text = "請按【查詢】代入顧客"
        Me.Labelmsg3.Visible = False
        '
        'TimerMSG3
        '
        Me.TimerMSG3.Interval = 2000
        '
        'frmCardQtyEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.Labelmsg3)
        Me.Controls.Add(Me.TxtC04L1)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TxtA01L)
        Me.Controls.Add(Me.TxtA02)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.LabA02A03)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.TxtA03)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtA04)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimizeBox = False
        Me.Name = "frmCardQtyEdit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "回數券餘額修改"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TxtA01L As System.Windows.Forms.Label
    Friend WithEvents TxtA02 As System.Windows.Forms.TextBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabA02A03 As System.Windows.Forms.Label
    Friend WithEvents TxtC03 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA03 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtA01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtA04 As System.Windows.Forms.TextBox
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
    Friend WithEvents cmdClose As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdHelp As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtC02 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC04L1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Labelmsg3 As System.Windows.Forms.Label
    Friend WithEvents TimerMSG3 As System.Windows.Forms.Timer
End Class
