<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdvancePay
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
        Me.Cquest = New System.Windows.Forms.ToolStripButton()
        Me.cmdInput = New System.Windows.Forms.ToolStripButton()
        Me.cmdHelp = New System.Windows.Forms.ToolStripButton()
        Me.cmdClose = New System.Windows.Forms.ToolStripButton()
        Me.CSelect = New System.Windows.Forms.ToolStripButton()
        Me.Linksummons = New System.Windows.Forms.LinkLabel()
        Me.LabC16 = New System.Windows.Forms.Label()
        Me.TxtC16 = New System.Windows.Forms.TextBox()
        Me.TxtC06 = New System.Windows.Forms.TextBox()
        Me.TxtC17 = New System.Windows.Forms.TextBox()
        Me.LabC17 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Labelsup = New System.Windows.Forms.Label()
        Me.cmdDelete = New System.Windows.Forms.ToolStripButton()
        Me.cmdFirst = New System.Windows.Forms.ToolStripButton()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.cmdPrevious = New System.Windows.Forms.ToolStripButton()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ComboC13 = New System.Windows.Forms.ComboBox()
        Me.ComboC03 = New System.Windows.Forms.ComboBox()
        Me.LabC03 = New System.Windows.Forms.Label()
        Me.CReport = New System.Windows.Forms.ToolStripButton()
        Me.TxtC29 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.cmdNext = New System.Windows.Forms.ToolStripButton()
        Me.cmdLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdAdd = New System.Windows.Forms.ToolStripButton()
        Me.cmdEdit = New System.Windows.Forms.ToolStripButton()
        Me.cmdCancel = New System.Windows.Forms.ToolStripButton()
        Me.cmdUpdate = New System.Windows.Forms.ToolStripButton()
        Me.cmdCash = New System.Windows.Forms.ToolStripButton()
        Me.cmdCashCancel = New System.Windows.Forms.ToolStripButton()
        Me.LKC02 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.LabC15 = New System.Windows.Forms.Label()
        Me.ComboC15 = New System.Windows.Forms.ComboBox()
        Me.LinkLabC09 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabC30 = New System.Windows.Forms.LinkLabel()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Cquest
        '
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdInput.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdInput.ForeColor = System.Drawing.Color.White
        Me.cmdInput.Image = My.Resources.Resources.DataOut
        Me.cmdInput.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdInput.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdInput.Name = "cmdInput"
        Me.cmdInput.Size = New System.Drawing.Size(40, 59)
        Me.cmdInput.Text = "匯入"
        Me.cmdInput.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.cmdInput.ToolTipText = "使用EXCEL將廠商資料整批匯入"
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'CSelect
        '
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CSelect.ForeColor = System.Drawing.Color.White
        Me.CSelect.Image = My.Resources.Resources.report_magnify
        Me.CSelect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CSelect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CSelect.Name = "CSelect"
        Me.CSelect.Size = New System.Drawing.Size(40, 59)
        Me.CSelect.Text = "限定"
        Me.CSelect.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'Linksummons
        '
        Me.Linksummons.BackColor = System.Drawing.Color.Transparent
        Me.Linksummons.ForeColor = System.Drawing.Color.Black
        Me.Linksummons.LinkColor = System.Drawing.Color.Navy
        Me.Linksummons.Location = New System.Drawing.Point(283, 65)
        Me.Linksummons.Name = "Linksummons"
        Me.Linksummons.Size = New System.Drawing.Size(24, 21)
        Me.Linksummons.TabIndex = 1040
        Me.Linksummons.TabStop = True
        Me.Linksummons.Text = "傳"
        Me.Linksummons.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LabC16
        '
        Me.LabC16.BackColor = System.Drawing.Color.Transparent
        Me.LabC16.ForeColor = System.Drawing.Color.Black
        Me.LabC16.Location = New System.Drawing.Point(707, 120)
        Me.LabC16.Name = "LabC16"
        Me.LabC16.Size = New System.Drawing.Size(97, 20)
        Me.LabC16.TabIndex = 1030
        Me.LabC16.Text = "支票號碼"
        Me.LabC16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC16
        '
        Me.TxtC16.ForeColor = System.Drawing.Color.Black
        Me.TxtC16.Location = New System.Drawing.Point(810, 120)
        Me.TxtC16.Name = "TxtC16"
        Me.TxtC16.Size = New System.Drawing.Size(195, 22)
        Me.TxtC16.TabIndex = 1020
        '
        'TxtC06
        '
        Me.TxtC06.ForeColor = System.Drawing.Color.Black
        Me.TxtC06.Location = New System.Drawing.Point(122, 120)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(159, 22)
        Me.TxtC06.TabIndex = 1018
        '
        'TxtC17
        '
        Me.TxtC17.ForeColor = System.Drawing.Color.Black
        Me.TxtC17.Location = New System.Drawing.Point(810, 148)
        Me.TxtC17.Name = "TxtC17"
        Me.TxtC17.Size = New System.Drawing.Size(195, 22)
        Me.TxtC17.TabIndex = 1019
        '
        'LabC17
        '
        Me.LabC17.BackColor = System.Drawing.Color.Transparent
        Me.LabC17.ForeColor = System.Drawing.Color.Black
        Me.LabC17.Location = New System.Drawing.Point(707, 148)
        Me.LabC17.Name = "LabC17"
        Me.LabC17.Size = New System.Drawing.Size(97, 20)
        Me.LabC17.TabIndex = 1028
        Me.LabC17.Text = "支票兌現日"
        Me.LabC17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(387, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(97, 20)
        Me.Label3.TabIndex = 1025
        Me.Label3.Text = "付款日"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 122)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 20)
        Me.Label6.TabIndex = 1027
        Me.Label6.Text = "預付金額"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(122, 92)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(159, 22)
        Me.TxtC02.TabIndex = 1017
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 20)
        Me.Label5.TabIndex = 1029
        Me.Label5.Text = "廠商代號"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(488, 65)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(159, 22)
        Me.TxtC01.TabIndex = 1016
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(387, 120)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(97, 20)
        Me.LabC13.TabIndex = 1026
        Me.LabC13.Text = "匯款銀行"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(122, 64)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(159, 22)
        Me.TxtA01.TabIndex = 1015
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(707, 92)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.TabIndex = 1024
        Me.Label2.Text = "預付類別"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Labelsup
        '
        Me.Labelsup.BackColor = System.Drawing.Color.Transparent
        Me.Labelsup.ForeColor = System.Drawing.Color.Black
        Me.Labelsup.Location = New System.Drawing.Point(6, 67)
        Me.Labelsup.Name = "Labelsup"
        Me.Labelsup.Size = New System.Drawing.Size(110, 20)
        Me.Labelsup.TabIndex = 1023
        Me.Labelsup.Text = "預付貨款編號"
        Me.Labelsup.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmdDelete
        '
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdDelete.ForeColor = System.Drawing.Color.White
        Me.cmdDelete.Image = My.Resources.Resources.report_delete
        Me.cmdDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(40, 59)
        Me.cmdDelete.Text = "刪除"
        Me.cmdDelete.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdFirst
        '
        Me.cmdFirst.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.DataGridView1.Location = New System.Drawing.Point(9, 267)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(996, 102)
        Me.DataGridView1.TabIndex = 1038
        '
        'Timer1
        '
        Me.Timer1.Interval = 3500
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.ForeColor = System.Drawing.Color.Black
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(810, 92)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(195, 24)
        Me.ComboC05.TabIndex = 1036
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.BackColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.BackgroundImage = My.Resources.Resources.LOGO
        Me.ToolStripLabel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.ToolStripLabel1.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Transparent
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(56, 59)
        Me.ToolStripLabel1.Text = "DORROVIA"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.ForeColor = System.Drawing.Color.White
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 62)
        '
        'ComboC13
        '
        Me.ComboC13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC13.ForeColor = System.Drawing.Color.Black
        Me.ComboC13.FormattingEnabled = True
        Me.ComboC13.Location = New System.Drawing.Point(488, 120)
        Me.ComboC13.Name = "ComboC13"
        Me.ComboC13.Size = New System.Drawing.Size(159, 24)
        Me.ComboC13.TabIndex = 1037
        '
        'ComboC03
        '
        Me.ComboC03.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC03.ForeColor = System.Drawing.Color.Black
        Me.ComboC03.FormattingEnabled = True
        Me.ComboC03.Location = New System.Drawing.Point(810, 65)
        Me.ComboC03.Name = "ComboC03"
        Me.ComboC03.Size = New System.Drawing.Size(195, 24)
        Me.ComboC03.TabIndex = 1035
        '
        'LabC03
        '
        Me.LabC03.BackColor = System.Drawing.Color.Transparent
        Me.LabC03.ForeColor = System.Drawing.Color.Black
        Me.LabC03.Location = New System.Drawing.Point(707, 68)
        Me.LabC03.Name = "LabC03"
        Me.LabC03.Size = New System.Drawing.Size(97, 20)
        Me.LabC03.TabIndex = 1034
        Me.LabC03.Text = "據點代號"
        Me.LabC03.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'CReport
        '
        Me.CReport.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CReport.ForeColor = System.Drawing.Color.White
        Me.CReport.Image = My.Resources.Resources.Documents
        Me.CReport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CReport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CReport.Name = "CReport"
        Me.CReport.Size = New System.Drawing.Size(40, 59)
        Me.CReport.Text = "報表"
        Me.CReport.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.CReport.ToolTipText = "報表"
        '
        'TxtC29
        '
        Me.TxtC29.ForeColor = System.Drawing.Color.Black
        Me.TxtC29.Location = New System.Drawing.Point(122, 204)
        Me.TxtC29.Multiline = True
        Me.TxtC29.Name = "TxtC29"
        Me.TxtC29.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC29.Size = New System.Drawing.Size(847, 53)
        Me.TxtC29.TabIndex = 1022
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(6, 207)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(110, 20)
        Me.Label11.TabIndex = 1033
        Me.Label11.Text = "備註"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdCash, Me.cmdCashCancel, Me.cmdInput, Me.CReport, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 62)
        Me.ToolStrip1.TabIndex = 1032
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 62)
        '
        'cmdAdd
        '
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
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
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.ForeColor = System.Drawing.Color.White
        Me.cmdUpdate.Image = My.Resources.Resources.report_disk
        Me.cmdUpdate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdUpdate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(40, 59)
        Me.cmdUpdate.Text = "更新"
        Me.cmdUpdate.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCash
        '
        Me.cmdCash.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCash.ForeColor = System.Drawing.Color.White
        Me.cmdCash.Image = My.Resources.Resources.DataOut
        Me.cmdCash.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCash.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCash.Name = "cmdCash"
        Me.cmdCash.Size = New System.Drawing.Size(64, 59)
        Me.cmdCash.Text = "廠商歸還"
        Me.cmdCash.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdCashCancel
        '
        Me.cmdCashCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCashCancel.ForeColor = System.Drawing.Color.White
        Me.cmdCashCancel.Image = My.Resources.Resources.DataOut
        Me.cmdCashCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdCashCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdCashCancel.Name = "cmdCashCancel"
        Me.cmdCashCancel.Size = New System.Drawing.Size(64, 59)
        Me.cmdCashCancel.Text = "歸還取消"
        Me.cmdCashCancel.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(283, 93)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(330, 21)
        Me.LKC02.TabIndex = 1042
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "廠商"
        Me.LKC02.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(6, 151)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 20)
        Me.Label1.TabIndex = 1044
        Me.Label1.Text = "外加稅額"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(122, 148)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(159, 22)
        Me.TxtC07.TabIndex = 1043
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 20)
        Me.Label7.TabIndex = 1046
        Me.Label7.Text = "金額手續費"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(122, 177)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(159, 22)
        Me.TxtC08.TabIndex = 1045
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(387, 148)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(97, 20)
        Me.Label9.TabIndex = 1048
        Me.Label9.Text = "發票號碼"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC11
        '
        Me.TxtC11.ForeColor = System.Drawing.Color.Black
        Me.TxtC11.Location = New System.Drawing.Point(488, 148)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(159, 22)
        Me.TxtC11.TabIndex = 1047
        '
        'LabC15
        '
        Me.LabC15.BackColor = System.Drawing.Color.Transparent
        Me.LabC15.ForeColor = System.Drawing.Color.Black
        Me.LabC15.Location = New System.Drawing.Point(387, 120)
        Me.LabC15.Name = "LabC15"
        Me.LabC15.Size = New System.Drawing.Size(97, 20)
        Me.LabC15.TabIndex = 1049
        Me.LabC15.Text = "票據銀行"
        Me.LabC15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC15
        '
        Me.ComboC15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC15.ForeColor = System.Drawing.Color.Black
        Me.ComboC15.FormattingEnabled = True
        Me.ComboC15.Location = New System.Drawing.Point(488, 120)
        Me.ComboC15.Name = "ComboC15"
        Me.ComboC15.Size = New System.Drawing.Size(159, 24)
        Me.ComboC15.TabIndex = 1050
        '
        'LinkLabC09
        '
        Me.LinkLabC09.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC09.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC09.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC09.Location = New System.Drawing.Point(283, 120)
        Me.LinkLabC09.Name = "LinkLabC09"
        Me.LinkLabC09.Size = New System.Drawing.Size(94, 21)
        Me.LinkLabC09.TabIndex = 1051
        Me.LinkLabC09.TabStop = True
        Me.LinkLabC09.Text = "已抵扣貨款"
        Me.LinkLabC09.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabC30
        '
        Me.LinkLabC30.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC30.ForeColor = System.Drawing.Color.Black
        Me.LinkLabC30.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC30.Location = New System.Drawing.Point(490, 178)
        Me.LinkLabC30.Name = "LinkLabC30"
        Me.LinkLabC30.Size = New System.Drawing.Size(106, 21)
        Me.LinkLabC30.TabIndex = 1052
        Me.LinkLabC30.TabStop = True
        Me.LinkLabC30.Text = "廠商退款(傳)"
        Me.LinkLabC30.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmAdvancePay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(205, Byte), Integer), CType(CType(200, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1008, 778)
        Me.Controls.Add(Me.LinkLabC30)
        Me.Controls.Add(Me.LinkLabC09)
        Me.Controls.Add(Me.ComboC15)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtC11)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.Linksummons)
        Me.Controls.Add(Me.LabC16)
        Me.Controls.Add(Me.TxtC16)
        Me.Controls.Add(Me.TxtC06)
        Me.Controls.Add(Me.TxtC17)
        Me.Controls.Add(Me.LabC17)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Labelsup)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.ComboC05)
        Me.Controls.Add(Me.ComboC13)
        Me.Controls.Add(Me.ComboC03)
        Me.Controls.Add(Me.LabC03)
        Me.Controls.Add(Me.TxtC29)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.LKC02)
        Me.Controls.Add(Me.LabC15)
        Me.Controls.Add(Me.LabC13)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmAdvancePay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "預付貨款單"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Cquest As ToolStripButton
    Friend WithEvents cmdInput As ToolStripButton
    Friend WithEvents cmdHelp As ToolStripButton
    Friend WithEvents cmdClose As ToolStripButton
    Friend WithEvents CSelect As ToolStripButton
    Friend WithEvents Linksummons As LinkLabel
    Friend WithEvents LabC16 As Label
    Friend WithEvents TxtC16 As TextBox
    Friend WithEvents TxtC06 As TextBox
    Friend WithEvents TxtC17 As TextBox
    Friend WithEvents LabC17 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtC02 As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtC01 As TextBox
    Friend WithEvents LabC13 As Label
    Friend WithEvents TxtA01 As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Labelsup As Label
    Friend WithEvents cmdDelete As ToolStripButton
    Friend WithEvents cmdFirst As ToolStripButton
    Friend WithEvents myRS As BindingSource
    Friend WithEvents cmdPrevious As ToolStripButton
    Friend WithEvents DataGridView1 As DataGridView
    Friend WithEvents Timer1 As Timer
    Friend WithEvents ComboC05 As ComboBox
    Friend WithEvents ToolStripLabel1 As ToolStripLabel
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ComboC13 As ComboBox
    Friend WithEvents ComboC03 As ComboBox
    Friend WithEvents LabC03 As Label
    Friend WithEvents CReport As ToolStripButton
    Friend WithEvents TxtC29 As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents cmdNext As ToolStripButton
    Friend WithEvents cmdLast As ToolStripButton
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents cmdAdd As ToolStripButton
    Friend WithEvents cmdEdit As ToolStripButton
    Friend WithEvents cmdCancel As ToolStripButton
    Friend WithEvents cmdUpdate As ToolStripButton
    Friend WithEvents LKC02 As LinkLabel
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtC07 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtC08 As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtC11 As TextBox
    Friend WithEvents LabC15 As Label
    Friend WithEvents ComboC15 As ComboBox
    Friend WithEvents LinkLabC09 As LinkLabel
    Friend WithEvents cmdCash As ToolStripButton
    Friend WithEvents cmdCashCancel As ToolStripButton
    Friend WithEvents LinkLabC30 As LinkLabel
End Class
