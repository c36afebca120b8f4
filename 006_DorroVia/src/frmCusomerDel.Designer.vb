<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCusomerDel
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
    '不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC17 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtC04R1 = New System.Windows.Forms.TextBox()
        Me.TxtC04L1 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC24 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC07 = New System.Windows.Forms.TextBox()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtA01R = New System.Windows.Forms.TextBox()
        Me.TxtA01L = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CK = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.MaskedTextBox()
        Me.TxtC04R = New System.Windows.Forms.MaskedTextBox()
        Me.TxtC20 = New System.Windows.Forms.TextBox()
        Me.Label121 = New System.Windows.Forms.Label()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.lblcount = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.btnDelAll = New System.Windows.Forms.Button()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtD2 = New System.Windows.Forms.TextBox()
        Me.txtD1 = New System.Windows.Forms.TextBox()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.txtKW = New System.Windows.Forms.TextBox()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(240, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(87, 24)
        Me.Label4.TabIndex = 232
        Me.Label4.Text = "自行編號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC17
        '
        Me.TxtC17.ForeColor = System.Drawing.Color.Black
        Me.TxtC17.Location = New System.Drawing.Point(337, 40)
        Me.TxtC17.Name = "TxtC17"
        Me.TxtC17.Size = New System.Drawing.Size(121, 22)
        Me.TxtC17.TabIndex = 231
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Location = New System.Drawing.Point(173, 441)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(93, 22)
        Me.Label9.TabIndex = 230
        Me.Label9.Text = "儲值號碼迄"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label9.Visible = False
        '
        'TxtC01R
        '
        Me.TxtC01R.Location = New System.Drawing.Point(272, 441)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01R.TabIndex = 229
        Me.TxtC01R.TabStop = False
        Me.TxtC01R.Visible = False
        '
        'TxtC01L
        '
        Me.TxtC01L.ForeColor = System.Drawing.Color.Black
        Me.TxtC01L.Location = New System.Drawing.Point(537, 40)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01L.TabIndex = 238
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(475, 40)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 22)
        Me.Label10.TabIndex = 227
        Me.Label10.Text = "卡號"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC04R1
        '
        Me.TxtC04R1.Location = New System.Drawing.Point(117, 442)
        Me.TxtC04R1.Name = "TxtC04R1"
        Me.TxtC04R1.Size = New System.Drawing.Size(50, 22)
        Me.TxtC04R1.TabIndex = 226
        Me.TxtC04R1.TabStop = False
        Me.TxtC04R1.Visible = False
        '
        'TxtC04L1
        '
        Me.TxtC04L1.Location = New System.Drawing.Point(44, 442)
        Me.TxtC04L1.Name = "TxtC04L1"
        Me.TxtC04L1.Size = New System.Drawing.Size(50, 22)
        Me.TxtC04L1.TabIndex = 225
        Me.TxtC04L1.TabStop = False
        Me.TxtC04L1.Visible = False
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(4, 71)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(90, 22)
        Me.Label7.TabIndex = 224
        Me.Label7.Text = "生日[01/31]"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ComboC24
        '
        Me.ComboC24.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC24.ForeColor = System.Drawing.Color.Black
        Me.ComboC24.FormattingEnabled = True
        Me.ComboC24.Location = New System.Drawing.Point(337, 70)
        Me.ComboC24.Name = "ComboC24"
        Me.ComboC24.Size = New System.Drawing.Size(121, 24)
        Me.ComboC24.TabIndex = 236
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(240, 70)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(87, 24)
        Me.Label6.TabIndex = 222
        Me.Label6.Text = "服務人員"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(105, 40)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 221
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(4, 40)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(90, 22)
        Me.Label5.TabIndex = 220
        Me.Label5.Text = "顧客名稱"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(240, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(87, 24)
        Me.Label2.TabIndex = 219
        Me.Label2.Text = "住宅(電)"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC07
        '
        Me.TxtC07.ForeColor = System.Drawing.Color.Black
        Me.TxtC07.Location = New System.Drawing.Point(337, 9)
        Me.TxtC07.Name = "TxtC07"
        Me.TxtC07.Size = New System.Drawing.Size(121, 22)
        Me.TxtC07.TabIndex = 218
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(105, 9)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(121, 22)
        Me.TxtC08.TabIndex = 217
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(4, 9)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(90, 22)
        Me.Label3.TabIndex = 216
        Me.Label3.Text = "行動電話"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(398, 466)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 22)
        Me.Label1.TabIndex = 215
        Me.Label1.Text = "顧客代碼迄"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label1.Visible = False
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
        Me.Button1.Location = New System.Drawing.Point(679, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(99, 84)
        Me.Button1.TabIndex = 245
        Me.Button1.Text = "查詢"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TxtA01R
        '
        Me.TxtA01R.Location = New System.Drawing.Point(497, 466)
        Me.TxtA01R.Name = "TxtA01R"
        Me.TxtA01R.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01R.TabIndex = 213
        Me.TxtA01R.TabStop = False
        Me.TxtA01R.Visible = False
        '
        'TxtA01L
        '
        Me.TxtA01L.Location = New System.Drawing.Point(264, 466)
        Me.TxtA01L.Name = "TxtA01L"
        Me.TxtA01L.Size = New System.Drawing.Size(121, 22)
        Me.TxtA01L.TabIndex = 212
        Me.TxtA01L.TabStop = False
        Me.TxtA01L.Visible = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CK})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(4, 164)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(781, 399)
        Me.DataGridView1.TabIndex = 210
        '
        'CK
        '
        Me.CK.DataPropertyName = "CK"
        Me.CK.HeaderText = "選"
        Me.CK.Name = "CK"
        Me.CK.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CK.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.White
        Me.Label8.Location = New System.Drawing.Point(165, 466)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(93, 22)
        Me.Label8.TabIndex = 211
        Me.Label8.Text = "顧客代碼起"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Label8.Visible = False
        '
        'Label111
        '
        Me.Label111.BackColor = System.Drawing.Color.Transparent
        Me.Label111.ForeColor = System.Drawing.Color.Black
        Me.Label111.Location = New System.Drawing.Point(157, 71)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(15, 22)
        Me.Label111.TabIndex = 233
        Me.Label111.Text = "~"
        Me.Label111.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC04L
        '
        Me.TxtC04L.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04L.ForeColor = System.Drawing.Color.Black
        Me.TxtC04L.Location = New System.Drawing.Point(105, 71)
        Me.TxtC04L.Mask = "00/00"
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(50, 22)
        Me.TxtC04L.TabIndex = 234
        Me.TxtC04L.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC04R
        '
        Me.TxtC04R.Culture = New System.Globalization.CultureInfo("zh-HK")
        Me.TxtC04R.ForeColor = System.Drawing.Color.Black
        Me.TxtC04R.Location = New System.Drawing.Point(176, 71)
        Me.TxtC04R.Mask = "00/00"
        Me.TxtC04R.Name = "TxtC04R"
        Me.TxtC04R.Size = New System.Drawing.Size(50, 22)
        Me.TxtC04R.TabIndex = 235
        Me.TxtC04R.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'TxtC20
        '
        Me.TxtC20.ForeColor = System.Drawing.Color.Black
        Me.TxtC20.Location = New System.Drawing.Point(537, 71)
        Me.TxtC20.Name = "TxtC20"
        Me.TxtC20.Size = New System.Drawing.Size(121, 22)
        Me.TxtC20.TabIndex = 239
        '
        'Label121
        '
        Me.Label121.BackColor = System.Drawing.Color.Transparent
        Me.Label121.ForeColor = System.Drawing.Color.Black
        Me.Label121.Location = New System.Drawing.Point(475, 71)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(52, 22)
        Me.Label121.TabIndex = 236
        Me.Label121.Text = "備註"
        Me.Label121.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC15
        '
        Me.TxtC15.ForeColor = System.Drawing.Color.Black
        Me.TxtC15.Location = New System.Drawing.Point(537, 9)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(121, 22)
        Me.TxtC15.TabIndex = 240
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(475, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(52, 22)
        Me.Label13.TabIndex = 238
        Me.Label13.Text = "地址"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblcount
        '
        Me.lblcount.BackColor = System.Drawing.Color.Transparent
        Me.lblcount.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Black
        Me.lblcount.Location = New System.Drawing.Point(344, 137)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(441, 23)
        Me.lblcount.TabIndex = 431
        Me.lblcount.Text = "顧客總數共99999筆；查詢資料共99999筆"
        Me.lblcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(17, 139)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(104, 20)
        Me.CheckBox1.TabIndex = 432
        Me.CheckBox1.TabStop = False
        Me.CheckBox1.Text = "整批選取"
        Me.CheckBox1.UseVisualStyleBackColor = False
        '
        'btnDelAll
        '
        Me.btnDelAll.BackColor = System.Drawing.Color.Transparent
        Me.btnDelAll.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnDelAll.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelAll.FlatAppearance.BorderSize = 0
        Me.btnDelAll.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelAll.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelAll.ForeColor = System.Drawing.Color.Black
        Me.btnDelAll.Location = New System.Drawing.Point(127, 132)
        Me.btnDelAll.Name = "btnDelAll"
        Me.btnDelAll.Size = New System.Drawing.Size(121, 32)
        Me.btnDelAll.TabIndex = 433
        Me.btnDelAll.Text = "整批刪除"
        Me.btnDelAll.UseVisualStyleBackColor = False
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.Controls.Add(Me.ProgressBar1)
        Me.Panel2.Controls.Add(Me.Label14)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.ForeColor = System.Drawing.Color.Black
        Me.Panel2.Location = New System.Drawing.Point(237, 211)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(319, 67)
        Me.Panel2.TabIndex = 434
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 37)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(298, 23)
        Me.ProgressBar1.TabIndex = 0
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(140, 15)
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
        Me.Label12.Location = New System.Drawing.Point(93, 14)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(33, 23)
        Me.Label12.TabIndex = 128
        Me.Label12.Text = "/"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(16, 13)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(65, 23)
        Me.Label11.TabIndex = 127
        Me.Label11.Text = "0"
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.Color.Black
        Me.TL1.Location = New System.Drawing.Point(330, 200)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(17, 18)
        Me.TL1.TabIndex = 435
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(668, 101)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 22)
        Me.Label15.TabIndex = 462
        Me.Label15.Text = "~"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtD2
        '
        Me.txtD2.ForeColor = System.Drawing.Color.Black
        Me.txtD2.Location = New System.Drawing.Point(689, 98)
        Me.txtD2.Name = "txtD2"
        Me.txtD2.Size = New System.Drawing.Size(89, 22)
        Me.txtD2.TabIndex = 461
        Me.txtD2.TabStop = False
        '
        'txtD1
        '
        Me.txtD1.ForeColor = System.Drawing.Color.Black
        Me.txtD1.Location = New System.Drawing.Point(573, 98)
        Me.txtD1.Name = "txtD1"
        Me.txtD1.Size = New System.Drawing.Size(89, 22)
        Me.txtD1.TabIndex = 460
        Me.txtD1.TabStop = False
        '
        'ckDate
        '
        Me.ckDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckDate.AutoSize = True
        Me.ckDate.BackColor = System.Drawing.Color.Transparent
        Me.ckDate.ForeColor = System.Drawing.Color.Black
        Me.ckDate.Location = New System.Drawing.Point(485, 99)
        Me.ckDate.Name = "ckDate"
        Me.ckDate.Size = New System.Drawing.Size(82, 26)
        Me.ckDate.TabIndex = 459
        Me.ckDate.Text = "建立日期"
        Me.ckDate.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(7, 103)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(95, 22)
        Me.Label17.TabIndex = 458
        Me.Label17.Text = "關鍵字 <┘"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtKW
        '
        Me.txtKW.ForeColor = System.Drawing.Color.Black
        Me.txtKW.Location = New System.Drawing.Point(105, 100)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(367, 22)
        Me.txtKW.TabIndex = 457
        '
        'frmCusomerDel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(790, 568)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.txtD2)
        Me.Controls.Add(Me.txtD1)
        Me.Controls.Add(Me.ckDate)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.btnDelAll)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.TxtC15)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TxtC20)
        Me.Controls.Add(Me.Label121)
        Me.Controls.Add(Me.TxtC04R)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.Label111)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtC17)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtC04R1)
        Me.Controls.Add(Me.TxtC04L1)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ComboC24)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtC07)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtA01R)
        Me.Controls.Add(Me.TxtA01L)
        Me.Controls.Add(Me.Label8)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCusomerDel"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "顧客資料整批刪除"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtC17 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtC04R1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC04L1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboC24 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtC07 As System.Windows.Forms.TextBox
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TxtA01R As System.Windows.Forms.TextBox
    Friend WithEvents TxtA01L As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label111 As System.Windows.Forms.Label
    Friend WithEvents TxtC04L As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtC04R As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TxtC20 As System.Windows.Forms.TextBox
    Friend WithEvents Label121 As System.Windows.Forms.Label
    Friend WithEvents TxtC15 As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents btnDelAll As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents CK As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents txtD2 As System.Windows.Forms.TextBox
    Friend WithEvents txtD1 As System.Windows.Forms.TextBox
    Friend WithEvents ckDate As System.Windows.Forms.CheckBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
End Class
