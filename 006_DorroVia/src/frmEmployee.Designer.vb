Partial Class frmEmployee
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboC17 = New System.Windows.Forms.ComboBox()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.TxtC28 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtC22 = New System.Windows.Forms.TextBox()
        Me.ComboC16 = New System.Windows.Forms.ComboBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.ComboC15 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboC08 = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboC25 = New System.Windows.Forms.ComboBox()
        Me.TypeName = New System.Windows.Forms.Label()
        Me.TxtC05 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtC18 = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TxtC23 = New System.Windows.Forms.TextBox()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtC26 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtC19 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtC27 = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtC06 = New System.Windows.Forms.TextBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtC20 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC13 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboC29 = New System.Windows.Forms.ComboBox()
        Me.ComboC01 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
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
        Me.ckC30 = New System.Windows.Forms.CheckBox()
        Me.LinkAdd = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.ComboC31 = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.txtC32 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtC33 = New System.Windows.Forms.TextBox()
        Me.lKC705C1 = New System.Windows.Forms.LinkLabel()
        Me.LabelMSG = New System.Windows.Forms.Label()
        Me.TimerMSG = New System.Windows.Forms.Timer(Me.components)
        Me.btnItem = New System.Windows.Forms.Button()
        Me.LinkLabelEMPid = New System.Windows.Forms.LinkLabel()
        Me.linkToExcel = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(891, 283)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(89, 73)
        Me.Button2.TabIndex = 204
        Me.Button2.Text = "復職"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(798, 284)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(89, 72)
        Me.Button1.TabIndex = 203
        Me.Button1.Text = "離職"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ComboC17
        '
        Me.ComboC17.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC17.ForeColor = System.Drawing.Color.Black
        Me.ComboC17.FormattingEnabled = True
        Me.ComboC17.Location = New System.Drawing.Point(862, 124)
        Me.ComboC17.Name = "ComboC17"
        Me.ComboC17.Size = New System.Drawing.Size(47, 24)
        Me.ComboC17.TabIndex = 201
        Me.ComboC17.TabStop = False
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(567, 507)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(121, 24)
        Me.ComboA02.TabIndex = 200
        Me.ComboA02.TabStop = False
        Me.ComboA02.Visible = False
        '
        'TxtC28
        '
        Me.TxtC28.ForeColor = System.Drawing.Color.Black
        Me.TxtC28.Location = New System.Drawing.Point(92, 313)
        Me.TxtC28.Multiline = True
        Me.TxtC28.Name = "TxtC28"
        Me.TxtC28.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC28.Size = New System.Drawing.Size(691, 45)
        Me.TxtC28.TabIndex = 201
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(6, 313)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(80, 20)
        Me.Label28.TabIndex = 198
        Me.Label28.Text = "備註"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(555, 235)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(80, 18)
        Me.Label27.TabIndex = 196
        Me.Label27.Text = "離職日"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC22
        '
        Me.TxtC22.ForeColor = System.Drawing.Color.Black
        Me.TxtC22.Location = New System.Drawing.Point(640, 234)
        Me.TxtC22.Name = "TxtC22"
        Me.TxtC22.Size = New System.Drawing.Size(143, 22)
        Me.TxtC22.TabIndex = 199
        '
        'ComboC16
        '
        Me.ComboC16.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC16.ForeColor = System.Drawing.Color.Black
        Me.ComboC16.FormattingEnabled = True
        Me.ComboC16.Location = New System.Drawing.Point(640, 123)
        Me.ComboC16.Name = "ComboC16"
        Me.ComboC16.Size = New System.Drawing.Size(143, 24)
        Me.ComboC16.TabIndex = 195
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(557, 123)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 18)
        Me.Label26.TabIndex = 194
        Me.Label26.Text = "健教生"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC15
        '
        Me.ComboC15.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC15.ForeColor = System.Drawing.Color.Black
        Me.ComboC15.FormattingEnabled = True
        Me.ComboC15.Location = New System.Drawing.Point(357, 507)
        Me.ComboC15.Name = "ComboC15"
        Me.ComboC15.Size = New System.Drawing.Size(121, 24)
        Me.ComboC15.TabIndex = 193
        Me.ComboC15.TabStop = False
        Me.ComboC15.Visible = False
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(266, 507)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(88, 16)
        Me.Label25.TabIndex = 192
        Me.Label25.Text = "不計薪資"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label25.Visible = False
        '
        'ComboC09
        '
        Me.ComboC09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC09.ForeColor = System.Drawing.Color.Black
        Me.ComboC09.FormattingEnabled = True
        Me.ComboC09.Location = New System.Drawing.Point(862, 96)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC09.Size = New System.Drawing.Size(118, 24)
        Me.ComboC09.TabIndex = 191
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(776, 98)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(80, 18)
        Me.Label24.TabIndex = 190
        Me.Label24.Text = "學歷碼"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC08
        '
        Me.ComboC08.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC08.ForeColor = System.Drawing.Color.Black
        Me.ComboC08.FormattingEnabled = True
        Me.ComboC08.Location = New System.Drawing.Point(640, 96)
        Me.ComboC08.Name = "ComboC08"
        Me.ComboC08.Size = New System.Drawing.Size(143, 24)
        Me.ComboC08.TabIndex = 189
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(557, 96)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(80, 18)
        Me.Label23.TabIndex = 188
        Me.Label23.Text = "資歷"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC25
        '
        Me.ComboC25.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC25.ForeColor = System.Drawing.Color.Black
        Me.ComboC25.FormattingEnabled = True
        Me.ComboC25.Location = New System.Drawing.Point(567, 474)
        Me.ComboC25.Name = "ComboC25"
        Me.ComboC25.Size = New System.Drawing.Size(121, 24)
        Me.ComboC25.TabIndex = 187
        Me.ComboC25.TabStop = False
        Me.ComboC25.Visible = False
        '
        'TypeName
        '
        Me.TypeName.BackColor = System.Drawing.Color.Transparent
        Me.TypeName.ForeColor = System.Drawing.Color.Black
        Me.TypeName.Location = New System.Drawing.Point(476, 477)
        Me.TypeName.Name = "TypeName"
        Me.TypeName.Size = New System.Drawing.Size(88, 16)
        Me.TypeName.TabIndex = 186
        Me.TypeName.Text = "虛擬人員"
        Me.TypeName.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.TypeName.Visible = False
        '
        'TxtC05
        '
        Me.TxtC05.ForeColor = System.Drawing.Color.Black
        Me.TxtC05.Location = New System.Drawing.Point(92, 123)
        Me.TxtC05.Name = "TxtC05"
        Me.TxtC05.Size = New System.Drawing.Size(143, 22)
        Me.TxtC05.TabIndex = 185
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(6, 209)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(80, 20)
        Me.Label22.TabIndex = 183
        Me.Label22.Text = "任職日"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC18
        '
        Me.TxtC18.ForeColor = System.Drawing.Color.Black
        Me.TxtC18.Location = New System.Drawing.Point(92, 235)
        Me.TxtC18.Name = "TxtC18"
        Me.TxtC18.Size = New System.Drawing.Size(143, 22)
        Me.TxtC18.TabIndex = 182
        Me.TxtC18.TabStop = False
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(6, 236)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 20)
        Me.Label21.TabIndex = 181
        Me.Label21.Text = "建立日"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC23
        '
        Me.TxtC23.ForeColor = System.Drawing.Color.Black
        Me.TxtC23.Location = New System.Drawing.Point(92, 206)
        Me.TxtC23.Name = "TxtC23"
        Me.TxtC23.Size = New System.Drawing.Size(143, 22)
        Me.TxtC23.TabIndex = 197
        '
        'TxtC04
        '
        Me.TxtC04.ForeColor = System.Drawing.Color.Black
        Me.TxtC04.Location = New System.Drawing.Point(640, 68)
        Me.TxtC04.MaxLength = 20
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(143, 22)
        Me.TxtC04.TabIndex = 152
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(557, 69)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 18)
        Me.Label20.TabIndex = 179
        Me.Label20.Text = "身份證號"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC26
        '
        Me.TxtC26.ForeColor = System.Drawing.Color.Black
        Me.TxtC26.Location = New System.Drawing.Point(92, 96)
        Me.TxtC26.Name = "TxtC26"
        Me.TxtC26.Size = New System.Drawing.Size(143, 22)
        Me.TxtC26.TabIndex = 155
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(776, 127)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(80, 18)
        Me.Label18.TabIndex = 177
        Me.Label18.Text = "計時人員"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC19
        '
        Me.TxtC19.ForeColor = System.Drawing.Color.Black
        Me.TxtC19.Location = New System.Drawing.Point(329, 235)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(143, 22)
        Me.TxtC19.TabIndex = 176
        Me.TxtC19.TabStop = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(244, 237)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 18)
        Me.Label17.TabIndex = 175
        Me.Label17.Text = "修改日"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC27
        '
        Me.TxtC27.ForeColor = System.Drawing.Color.Black
        Me.TxtC27.Location = New System.Drawing.Point(558, 446)
        Me.TxtC27.Name = "TxtC27"
        Me.TxtC27.Size = New System.Drawing.Size(121, 22)
        Me.TxtC27.TabIndex = 174
        Me.TxtC27.TabStop = False
        Me.TxtC27.Visible = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(467, 446)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(88, 16)
        Me.Label16.TabIndex = 173
        Me.Label16.Text = "顯示代碼"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label16.Visible = False
        '
        'TxtC03
        '
        Me.TxtC03.ForeColor = System.Drawing.Color.Black
        Me.TxtC03.Location = New System.Drawing.Point(862, 68)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(118, 22)
        Me.TxtC03.TabIndex = 172
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(776, 71)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 18)
        Me.Label15.TabIndex = 171
        Me.Label15.Text = "生日"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC12
        '
        Me.TxtC12.ForeColor = System.Drawing.Color.Black
        Me.TxtC12.Location = New System.Drawing.Point(92, 178)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(143, 22)
        Me.TxtC12.TabIndex = 192
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(6, 181)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(80, 20)
        Me.Label14.TabIndex = 169
        Me.Label14.Text = "底薪"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC06
        '
        Me.TxtC06.ForeColor = System.Drawing.Color.Black
        Me.TxtC06.Location = New System.Drawing.Point(329, 123)
        Me.TxtC06.Name = "TxtC06"
        Me.TxtC06.Size = New System.Drawing.Size(143, 22)
        Me.TxtC06.TabIndex = 186
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(329, 96)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(143, 22)
        Me.TxtC02.TabIndex = 167
        '
        'TxtC10
        '
        Me.TxtC10.ForeColor = System.Drawing.Color.Black
        Me.TxtC10.Location = New System.Drawing.Point(92, 262)
        Me.TxtC10.Multiline = True
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC10.Size = New System.Drawing.Size(691, 48)
        Me.TxtC10.TabIndex = 15
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(6, 262)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(80, 20)
        Me.Label13.TabIndex = 165
        Me.Label13.Text = "經歷"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC20
        '
        Me.TxtC20.ForeColor = System.Drawing.Color.Black
        Me.TxtC20.Location = New System.Drawing.Point(135, 566)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(143, 22)
        Me.TxtC20.TabIndex = 164
        Me.TxtC20.TabStop = False
        Me.TxtC20.Visible = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(49, 569)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(80, 16)
        Me.Label12.TabIndex = 163
        Me.Label12.Text = "建檔帳號"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label12.Visible = False
        '
        'TxtC14
        '
        Me.TxtC14.ForeColor = System.Drawing.Color.Black
        Me.TxtC14.Location = New System.Drawing.Point(640, 206)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(143, 22)
        Me.TxtC14.TabIndex = 198
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(555, 206)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(80, 18)
        Me.Label11.TabIndex = 161
        Me.Label11.Text = "戶名"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC13
        '
        Me.TxtC13.ForeColor = System.Drawing.Color.Black
        Me.TxtC13.Location = New System.Drawing.Point(640, 177)
        Me.TxtC13.Name = "TxtC13"
        Me.TxtC13.Size = New System.Drawing.Size(340, 22)
        Me.TxtC13.TabIndex = 196
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(0, 364)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(586, 83)
        Me.DataGridView1.TabIndex = 1
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(557, 180)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(80, 18)
        Me.Label10.TabIndex = 159
        Me.Label10.Text = "帳號"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC11
        '
        Me.TxtC11.ForeColor = System.Drawing.Color.Black
        Me.TxtC11.Location = New System.Drawing.Point(126, 477)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(121, 22)
        Me.TxtC11.TabIndex = 158
        Me.TxtC11.TabStop = False
        Me.TxtC11.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(40, 477)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(80, 16)
        Me.Label5.TabIndex = 157
        Me.Label5.Text = "抽成公式"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label5.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(481, 507)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 16)
        Me.Label1.TabIndex = 145
        Me.Label1.Text = "店點代號"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(238, 123)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(80, 19)
        Me.Label9.TabIndex = 155
        Me.Label9.Text = "行動電話"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(238, 96)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(80, 19)
        Me.Label8.TabIndex = 154
        Me.Label8.Text = "簡稱"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 123)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 153
        Me.Label7.Text = "電話號碼"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(6, 68)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 20)
        Me.Label2.TabIndex = 146
        Me.Label2.Text = "員工碼"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC29
        '
        Me.ComboC29.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC29.ForeColor = System.Drawing.Color.Black
        Me.ComboC29.FormattingEnabled = True
        Me.ComboC29.Location = New System.Drawing.Point(586, 477)
        Me.ComboC29.Name = "ComboC29"
        Me.ComboC29.Size = New System.Drawing.Size(121, 24)
        Me.ComboC29.TabIndex = 205
        Me.ComboC29.TabStop = False
        Me.ComboC29.Visible = False
        '
        'ComboC01
        '
        Me.ComboC01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC01.ForeColor = System.Drawing.Color.Black
        Me.ComboC01.FormattingEnabled = True
        Me.ComboC01.Location = New System.Drawing.Point(329, 68)
        Me.ComboC01.Name = "ComboC01"
        Me.ComboC01.Size = New System.Drawing.Size(143, 24)
        Me.ComboC01.TabIndex = 151
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 96)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 20)
        Me.Label6.TabIndex = 152
        Me.Label6.Text = "真實姓名"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtA01
        '
        Me.TxtA01.ForeColor = System.Drawing.Color.Black
        Me.TxtA01.Location = New System.Drawing.Point(92, 68)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(143, 22)
        Me.TxtA01.TabIndex = 147
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(92, 151)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(380, 22)
        Me.TxtC07.TabIndex = 190
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 154)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 20)
        Me.Label4.TabIndex = 149
        Me.Label4.Text = "地址"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(238, 68)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 19)
        Me.Label3.TabIndex = 148
        Me.Label3.Text = "職稱代碼"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.PageBG002
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator2, Me.cmdFirst, Me.cmdPrevious, Me.cmdNext, Me.cmdLast, Me.ToolStripSeparator1, Me.cmdAdd, Me.cmdEdit, Me.cmdCancel, Me.cmdUpdate, Me.cmdDelete, Me.CSelect, Me.Cquest, Me.cmdHelp, Me.cmdClose})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1014, 62)
        Me.ToolStrip1.TabIndex = 207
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
        Me.cmdPrevious.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdNext.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdLast.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdAdd.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdEdit.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdCancel.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdDelete.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.CSelect.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.Cquest.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Cquest.ForeColor = System.Drawing.Color.White
        Me.Cquest.Image = My.Resources.Resources.report_magnify
        Me.Cquest.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.Cquest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.Cquest.Name = "Cquest"
        Me.Cquest.Size = New System.Drawing.Size(40, 59)
        Me.Cquest.Tag = "1"
        Me.Cquest.Text = "離職"
        Me.Cquest.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'cmdHelp
        '
        Me.cmdHelp.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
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
        Me.cmdClose.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.cmdClose.ForeColor = System.Drawing.Color.White
        Me.cmdClose.Image = My.Resources.Resources.door_in
        Me.cmdClose.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdClose.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(40, 59)
        Me.cmdClose.Text = "關閉"
        Me.cmdClose.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        '
        'ckC30
        '
        Me.ckC30.AutoSize = True
        Me.ckC30.BackColor = System.Drawing.Color.Transparent
        Me.ckC30.ForeColor = System.Drawing.Color.Black
        Me.ckC30.Location = New System.Drawing.Point(915, 127)
        Me.ckC30.Name = "ckC30"
        Me.ckC30.Size = New System.Drawing.Size(75, 20)
        Me.ckC30.TabIndex = 211
        Me.ckC30.Text = "可預約"
        Me.ckC30.UseVisualStyleBackColor = False
        '
        'LinkAdd
        '
        Me.LinkAdd.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkAdd.AutoSize = True
        Me.LinkAdd.BackColor = System.Drawing.Color.Transparent
        Me.LinkAdd.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkAdd.ForeColor = System.Drawing.Color.Black
        Me.LinkAdd.LinkColor = System.Drawing.Color.Navy
        Me.LinkAdd.Location = New System.Drawing.Point(478, 71)
        Me.LinkAdd.Name = "LinkAdd"
        Me.LinkAdd.Size = New System.Drawing.Size(72, 16)
        Me.LinkAdd.TabIndex = 608
        Me.LinkAdd.TabStop = True
        Me.LinkAdd.Text = "新增職稱"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.ActiveLinkColor = System.Drawing.Color.Red
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(478, 209)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(72, 16)
        Me.LinkLabel1.TabIndex = 611
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "新增部門"
        '
        'ComboC31
        '
        Me.ComboC31.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC31.ForeColor = System.Drawing.Color.Black
        Me.ComboC31.FormattingEnabled = True
        Me.ComboC31.Location = New System.Drawing.Point(329, 206)
        Me.ComboC31.Name = "ComboC31"
        Me.ComboC31.Size = New System.Drawing.Size(143, 24)
        Me.ComboC31.TabIndex = 610
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(245, 207)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(80, 18)
        Me.Label19.TabIndex = 609
        Me.Label19.Text = "部門"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtC32
        '
        Me.txtC32.ForeColor = System.Drawing.Color.Black
        Me.txtC32.Location = New System.Drawing.Point(640, 151)
        Me.txtC32.Name = "txtC32"
        Me.txtC32.Size = New System.Drawing.Size(340, 22)
        Me.txtC32.TabIndex = 613
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(554, 151)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(80, 18)
        Me.Label29.TabIndex = 612
        Me.Label29.Text = "Email"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC33
        '
        Me.TxtC33.Location = New System.Drawing.Point(329, 178)
        Me.TxtC33.Name = "TxtC33"
        Me.TxtC33.Size = New System.Drawing.Size(143, 22)
        Me.TxtC33.TabIndex = 614
        '
        'lKC705C1
        '
        Me.lKC705C1.BackColor = System.Drawing.Color.Transparent
        Me.lKC705C1.LinkColor = System.Drawing.Color.Navy
        Me.lKC705C1.Location = New System.Drawing.Point(249, 176)
        Me.lKC705C1.Name = "lKC705C1"
        Me.lKC705C1.Size = New System.Drawing.Size(76, 19)
        Me.lKC705C1.TabIndex = 615
        Me.lKC705C1.TabStop = True
        Me.lKC705C1.Text = "員工卡號"
        Me.lKC705C1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelMSG
        '
        Me.LabelMSG.AutoSize = True
        Me.LabelMSG.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LabelMSG.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelMSG.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelMSG.ForeColor = System.Drawing.Color.Black
        Me.LabelMSG.Location = New System.Drawing.Point(374, 247)
        Me.LabelMSG.Name = "LabelMSG"
        Me.LabelMSG.Size = New System.Drawing.Size(190, 31)
        Me.LabelMSG.TabIndex = 616
        Me.LabelMSG.Text = "請掃描卡片條碼"
        Me.LabelMSG.Visible = False
        '
        'TimerMSG
        '
        Me.TimerMSG.Interval = 3000
        '
        'btnItem
        '
        Me.btnItem.BackColor = System.Drawing.Color.Transparent
        Me.btnItem.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnItem.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnItem.FlatAppearance.BorderSize = 0
        Me.btnItem.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnItem.ForeColor = System.Drawing.Color.Black
        Me.btnItem.Location = New System.Drawing.Point(798, 213)
        Me.btnItem.Name = "btnItem"
        Me.btnItem.Size = New System.Drawing.Size(182, 61)
        Me.btnItem.TabIndex = 617
        Me.btnItem.Text = "員工所屬據點"
        Me.btnItem.UseVisualStyleBackColor = False
        '
        'LinkLabelEMPid
        '
        Me.LinkLabelEMPid.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelEMPid.ForeColor = System.Drawing.Color.Black
        Me.LinkLabelEMPid.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelEMPid.Location = New System.Drawing.Point(-11, 68)
        Me.LinkLabelEMPid.Name = "LinkLabelEMPid"
        Me.LinkLabelEMPid.Size = New System.Drawing.Size(97, 20)
        Me.LinkLabelEMPid.TabIndex = 929
        Me.LinkLabelEMPid.TabStop = True
        Me.LinkLabelEMPid.Text = "員工代碼"
        Me.LinkLabelEMPid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabelEMPid.Visible = False
        '
        'linkToExcel
        '
        Me.linkToExcel.BackColor = System.Drawing.Color.Transparent
        Me.linkToExcel.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.linkToExcel.Location = New System.Drawing.Point(6, 341)
        Me.linkToExcel.Name = "linkToExcel"
        Me.linkToExcel.Size = New System.Drawing.Size(46, 20)
        Me.linkToExcel.TabIndex = 930
        Me.linkToExcel.TabStop = True
        Me.linkToExcel.Text = "匯出"
        '
        'frmEmployee
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.linkToExcel)
        Me.Controls.Add(Me.LinkLabelEMPid)
        Me.Controls.Add(Me.lKC705C1)
        Me.Controls.Add(Me.btnItem)
        Me.Controls.Add(Me.LabelMSG)
        Me.Controls.Add(Me.TxtC33)
        Me.Controls.Add(Me.txtC32)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.ComboC31)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.LinkAdd)
        Me.Controls.Add(Me.ckC30)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.ComboC17)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.TxtC28)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.TxtC22)
        Me.Controls.Add(Me.ComboC16)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.ComboC15)
        Me.Controls.Add(Me.Label25)
        Me.Controls.Add(Me.ComboC09)
        Me.Controls.Add(Me.ComboC08)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TypeName)
        Me.Controls.Add(Me.TxtC05)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.TxtC18)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TxtC23)
        Me.Controls.Add(Me.TxtC04)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TxtC26)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.TxtC19)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtC27)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.TxtC03)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.TxtC12)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TxtC06)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.TxtC10)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtC14)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtC13)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtC11)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboC29)
        Me.Controls.Add(Me.ComboC01)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtA01)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboC25)
        Me.Controls.Add(Me.TxtC20)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label24)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frmEmployee"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Employee"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
