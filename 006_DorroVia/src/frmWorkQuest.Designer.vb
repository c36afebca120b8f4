<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkQuest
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
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DL = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AC02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BC02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TBType = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Orderkey = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.addhh = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.LabC08 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtC03C04 = New System.Windows.Forms.TextBox()
        Me.ComboUpType = New System.Windows.Forms.ComboBox()
        Me.txtOutD2 = New System.Windows.Forms.Label()
        Me.MaskedTextBox1 = New System.Windows.Forms.MaskedTextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.lblB = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.lblOutD = New System.Windows.Forms.Label()
        Me.txtOutD = New System.Windows.Forms.TextBox()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.panOut2 = New System.Windows.Forms.Panel()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.panOut3 = New System.Windows.Forms.Panel()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.LabOutD3 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtOutD3 = New System.Windows.Forms.TextBox()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.panOut.SuspendLayout()
        Me.panOut2.SuspendLayout()
        Me.panOut3.SuspendLayout()
        Me.SuspendLayout()
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(98, 9)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(125, 24)
        Me.ComboC43.TabIndex = 322
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(45, 9)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(43, 24)
        Me.LabC43.TabIndex = 321
        Me.LabC43.Text = "據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(10, 46)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(77, 24)
        Me.Label8.TabIndex = 313
        Me.Label8.Text = "日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L
        '
        Me.TxtC01L.Location = New System.Drawing.Point(97, 47)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(126, 22)
        Me.TxtC01L.TabIndex = 314
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(627, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(73, 50)
        Me.Button2.TabIndex = 309
        Me.Button2.Text = "取消"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(548, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 50)
        Me.Button1.TabIndex = 308
        Me.Button1.Text = "查詢"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DL, Me.C01, Me.A04, Me.C02, Me.A01, Me.A02, Me.AC02, Me.BC02, Me.TBType, Me.Orderkey, Me.addhh})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView1.Location = New System.Drawing.Point(11, 107)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(689, 339)
        Me.DataGridView1.TabIndex = 307
        '
        'DL
        '
        Me.DL.DataPropertyName = "DL"
        Me.DL.HeaderText = "刪"
        Me.DL.Name = "DL"
        Me.DL.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'A04
        '
        Me.A04.DataPropertyName = "A04"
        Me.A04.HeaderText = "A04"
        Me.A04.Name = "A04"
        Me.A04.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "A01"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        Me.A02.HeaderText = "A02"
        Me.A02.Name = "A02"
        Me.A02.ReadOnly = True
        '
        'AC02
        '
        Me.AC02.DataPropertyName = "AC02"
        Me.AC02.HeaderText = "AC02"
        Me.AC02.Name = "AC02"
        Me.AC02.ReadOnly = True
        '
        'BC02
        '
        Me.BC02.DataPropertyName = "BC02"
        Me.BC02.HeaderText = "BC02"
        Me.BC02.Name = "BC02"
        Me.BC02.ReadOnly = True
        Me.BC02.Visible = False
        '
        'TBType
        '
        Me.TBType.DataPropertyName = "TBType"
        Me.TBType.HeaderText = "TBType"
        Me.TBType.Name = "TBType"
        Me.TBType.ReadOnly = True
        Me.TBType.Visible = False
        '
        'Orderkey
        '
        Me.Orderkey.DataPropertyName = "Orderkey"
        Me.Orderkey.HeaderText = "Orderkey"
        Me.Orderkey.Name = "Orderkey"
        Me.Orderkey.ReadOnly = True
        Me.Orderkey.Visible = False
        '
        'addhh
        '
        Me.addhh.DataPropertyName = "addhh"
        Me.addhh.HeaderText = "addhh"
        Me.addhh.Name = "addhh"
        Me.addhh.ReadOnly = True
        Me.addhh.Visible = False
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(8, 79)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 423
        Me.Label6.Text = "員工碼"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC08
        '
        Me.TxtC08.ForeColor = System.Drawing.Color.Black
        Me.TxtC08.Location = New System.Drawing.Point(98, 79)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(125, 22)
        Me.TxtC08.TabIndex = 424
        '
        'LabC08
        '
        Me.LabC08.BackColor = System.Drawing.Color.Transparent
        Me.LabC08.ForeColor = System.Drawing.Color.Black
        Me.LabC08.Location = New System.Drawing.Point(229, 79)
        Me.LabC08.Name = "LabC08"
        Me.LabC08.Size = New System.Drawing.Size(127, 21)
        Me.LabC08.TabIndex = 425
        Me.LabC08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(236, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 24)
        Me.Label1.TabIndex = 426
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TxtC01R
        '
        Me.TxtC01R.Location = New System.Drawing.Point(280, 47)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(126, 22)
        Me.TxtC01R.TabIndex = 427
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel1.Location = New System.Drawing.Point(584, 83)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(56, 16)
        Me.LinkLabel1.TabIndex = 428
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "補打卡"
        '
        'panOut
        '
        Me.panOut.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.Label15)
        Me.panOut.Controls.Add(Me.TxtC03C04)
        Me.panOut.Controls.Add(Me.ComboUpType)
        Me.panOut.Controls.Add(Me.txtOutD2)
        Me.panOut.Controls.Add(Me.MaskedTextBox1)
        Me.panOut.Controls.Add(Me.TextBox1)
        Me.panOut.Controls.Add(Me.btnOut2)
        Me.panOut.Controls.Add(Me.lblB)
        Me.panOut.Controls.Add(Me.Button3)
        Me.panOut.Controls.Add(Me.lblOutD)
        Me.panOut.Controls.Add(Me.txtOutD)
        Me.panOut.Location = New System.Drawing.Point(67, 146)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(465, 263)
        Me.panOut.TabIndex = 429
        Me.panOut.Visible = False
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(3, 108)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(92, 24)
        Me.Label15.TabIndex = 436
        Me.Label15.Text = "輸入備註"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC03C04
        '
        Me.TxtC03C04.Location = New System.Drawing.Point(107, 142)
        Me.TxtC03C04.Multiline = True
        Me.TxtC03C04.Name = "TxtC03C04"
        Me.TxtC03C04.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TxtC03C04.Size = New System.Drawing.Size(242, 107)
        Me.TxtC03C04.TabIndex = 435
        '
        'ComboUpType
        '
        Me.ComboUpType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboUpType.FormattingEnabled = True
        Me.ComboUpType.Location = New System.Drawing.Point(107, 108)
        Me.ComboUpType.Name = "ComboUpType"
        Me.ComboUpType.Size = New System.Drawing.Size(133, 24)
        Me.ComboUpType.TabIndex = 434
        '
        'txtOutD2
        '
        Me.txtOutD2.AutoSize = True
        Me.txtOutD2.Location = New System.Drawing.Point(246, 42)
        Me.txtOutD2.Name = "txtOutD2"
        Me.txtOutD2.Size = New System.Drawing.Size(46, 16)
        Me.txtOutD2.TabIndex = 360
        Me.txtOutD2.Text = "Label2"
        Me.txtOutD2.Visible = False
        '
        'MaskedTextBox1
        '
        Me.MaskedTextBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MaskedTextBox1.Location = New System.Drawing.Point(246, 73)
        Me.MaskedTextBox1.Mask = "00:00:00"
        Me.MaskedTextBox1.Name = "MaskedTextBox1"
        Me.MaskedTextBox1.Size = New System.Drawing.Size(79, 26)
        Me.MaskedTextBox1.TabIndex = 359
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(109, 73)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(131, 26)
        Me.TextBox1.TabIndex = 358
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
        Me.btnOut2.Location = New System.Drawing.Point(355, 201)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(92, 48)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "確認"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'lblB
        '
        Me.lblB.BackColor = System.Drawing.Color.Transparent
        Me.lblB.ForeColor = System.Drawing.Color.Black
        Me.lblB.Location = New System.Drawing.Point(49, 73)
        Me.lblB.Name = "lblB"
        Me.lblB.Size = New System.Drawing.Size(46, 24)
        Me.lblB.TabIndex = 357
        Me.lblB.Text = "時間"
        Me.lblB.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Button3.Location = New System.Drawing.Point(429, 3)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(31, 36)
        Me.Button3.TabIndex = 354
        Me.Button3.Text = "X"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'lblOutD
        '
        Me.lblOutD.BackColor = System.Drawing.Color.Transparent
        Me.lblOutD.ForeColor = System.Drawing.Color.Black
        Me.lblOutD.Location = New System.Drawing.Point(52, 32)
        Me.lblOutD.Name = "lblOutD"
        Me.lblOutD.Size = New System.Drawing.Size(43, 24)
        Me.lblOutD.TabIndex = 212
        Me.lblOutD.Text = "員工"
        Me.lblOutD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOutD
        '
        Me.txtOutD.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutD.Location = New System.Drawing.Point(109, 32)
        Me.txtOutD.Name = "txtOutD"
        Me.txtOutD.Size = New System.Drawing.Size(131, 26)
        Me.txtOutD.TabIndex = 350
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel2.Location = New System.Drawing.Point(660, 83)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel2.TabIndex = 430
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "請假"
        '
        'panOut2
        '
        Me.panOut2.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut2.Controls.Add(Me.Label10)
        Me.panOut2.Controls.Add(Me.ComboBox4)
        Me.panOut2.Controls.Add(Me.ComboBox3)
        Me.panOut2.Controls.Add(Me.Label7)
        Me.panOut2.Controls.Add(Me.Label5)
        Me.panOut2.Controls.Add(Me.TextBox3)
        Me.panOut2.Controls.Add(Me.Label2)
        Me.panOut2.Controls.Add(Me.LinkLabel3)
        Me.panOut2.Controls.Add(Me.ComboBox1)
        Me.panOut2.Controls.Add(Me.Button5)
        Me.panOut2.Controls.Add(Me.TextBox2)
        Me.panOut2.Controls.Add(Me.Button4)
        Me.panOut2.Controls.Add(Me.Label3)
        Me.panOut2.Controls.Add(Me.Label4)
        Me.panOut2.Location = New System.Drawing.Point(206, 127)
        Me.panOut2.Name = "panOut2"
        Me.panOut2.Size = New System.Drawing.Size(369, 269)
        Me.panOut2.TabIndex = 431
        Me.panOut2.Visible = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(288, 103)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(16, 16)
        Me.Label10.TabIndex = 438
        Me.Label10.Text = "~"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ComboBox4
        '
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Location = New System.Drawing.Point(304, 100)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(55, 24)
        Me.ComboBox4.TabIndex = 437
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(232, 100)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(55, 24)
        Me.ComboBox3.TabIndex = 436
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(123, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(127, 21)
        Me.Label7.TabIndex = 435
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label7.Visible = False
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(222, 127)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(127, 21)
        Me.Label5.TabIndex = 434
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label5.Visible = False
        '
        'TextBox3
        '
        Me.TextBox3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(95, 154)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(125, 26)
        Me.TextBox3.TabIndex = 433
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(31, 156)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(46, 24)
        Me.Label2.TabIndex = 432
        Me.Label2.Text = "員工"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LinkLabel3
        '
        Me.LinkLabel3.AutoSize = True
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Location = New System.Drawing.Point(254, 53)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(72, 16)
        Me.LinkLabel3.TabIndex = 431
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "設定假別"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(95, 49)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(125, 24)
        Me.ComboBox1.TabIndex = 360
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Transparent
        Me.Button5.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button5.FlatAppearance.BorderSize = 0
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.ForeColor = System.Drawing.Color.Black
        Me.Button5.Location = New System.Drawing.Point(257, 206)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(92, 48)
        Me.Button5.TabIndex = 359
        Me.Button5.Text = "取消"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(95, 98)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(125, 26)
        Me.TextBox2.TabIndex = 358
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Transparent
        Me.Button4.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button4.FlatAppearance.BorderSize = 0
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.ForeColor = System.Drawing.Color.Black
        Me.Button4.Location = New System.Drawing.Point(159, 206)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(92, 48)
        Me.Button4.TabIndex = 353
        Me.Button4.Text = "確定"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(31, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(46, 24)
        Me.Label3.TabIndex = 357
        Me.Label3.Text = "日期"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(34, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 24)
        Me.Label4.TabIndex = 212
        Me.Label4.Text = "假別"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(236, 9)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(43, 24)
        Me.Label9.TabIndex = 432
        Me.Label9.Text = "分類"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(281, 9)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(125, 24)
        Me.ComboBox2.TabIndex = 433
        '
        'LinkLabel4
        '
        Me.LinkLabel4.AutoSize = True
        Me.LinkLabel4.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel4.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel4.Location = New System.Drawing.Point(444, 20)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel4.TabIndex = 434
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "教學"
        '
        'LinkLabel5
        '
        Me.LinkLabel5.AutoSize = True
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.Location = New System.Drawing.Point(507, 83)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(40, 16)
        Me.LinkLabel5.TabIndex = 435
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "加班"
        '
        'panOut3
        '
        Me.panOut3.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut3.Controls.Add(Me.Label14)
        Me.panOut3.Controls.Add(Me.TextBox4)
        Me.panOut3.Controls.Add(Me.Label11)
        Me.panOut3.Controls.Add(Me.LabOutD3)
        Me.panOut3.Controls.Add(Me.TextBox5)
        Me.panOut3.Controls.Add(Me.Button6)
        Me.panOut3.Controls.Add(Me.Label12)
        Me.panOut3.Controls.Add(Me.Button7)
        Me.panOut3.Controls.Add(Me.Label13)
        Me.panOut3.Controls.Add(Me.txtOutD3)
        Me.panOut3.Location = New System.Drawing.Point(66, 189)
        Me.panOut3.Name = "panOut3"
        Me.panOut3.Size = New System.Drawing.Size(465, 182)
        Me.panOut3.TabIndex = 436
        Me.panOut3.Visible = False
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(7, 68)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(89, 24)
        Me.Label14.TabIndex = 363
        Me.Label14.Text = "加班日期"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox4
        '
        Me.TextBox4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(109, 67)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(131, 26)
        Me.TextBox4.TabIndex = 362
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(246, 106)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(46, 24)
        Me.Label11.TabIndex = 361
        Me.Label11.Text = "小時"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabOutD3
        '
        Me.LabOutD3.AutoSize = True
        Me.LabOutD3.Location = New System.Drawing.Point(246, 42)
        Me.LabOutD3.Name = "LabOutD3"
        Me.LabOutD3.Size = New System.Drawing.Size(56, 16)
        Me.LabOutD3.TabIndex = 360
        Me.LabOutD3.Text = "員工碼"
        Me.LabOutD3.Visible = False
        '
        'TextBox5
        '
        Me.TextBox5.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.Location = New System.Drawing.Point(109, 103)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(131, 26)
        Me.TextBox5.TabIndex = 358
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Transparent
        Me.Button6.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button6.FlatAppearance.BorderSize = 0
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.ForeColor = System.Drawing.Color.Black
        Me.Button6.Location = New System.Drawing.Point(346, 113)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(92, 48)
        Me.Button6.TabIndex = 353
        Me.Button6.Text = "確認"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(4, 106)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 24)
        Me.Label12.TabIndex = 357
        Me.Label12.Text = "加班時數"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Transparent
        Me.Button7.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button7.FlatAppearance.BorderSize = 0
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.ForeColor = System.Drawing.Color.Black
        Me.Button7.Location = New System.Drawing.Point(429, 3)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(31, 36)
        Me.Button7.TabIndex = 354
        Me.Button7.Text = "X"
        Me.Button7.UseVisualStyleBackColor = False
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(52, 32)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(43, 24)
        Me.Label13.TabIndex = 212
        Me.Label13.Text = "員工"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtOutD3
        '
        Me.txtOutD3.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtOutD3.Location = New System.Drawing.Point(109, 32)
        Me.txtOutD3.Name = "txtOutD3"
        Me.txtOutD3.Size = New System.Drawing.Size(131, 26)
        Me.txtOutD3.TabIndex = 350
        '
        'frmWorkQuest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(712, 459)
        Me.Controls.Add(Me.panOut2)
        Me.Controls.Add(Me.panOut3)
        Me.Controls.Add(Me.panOut)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.LinkLabel4)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtC08)
        Me.Controls.Add(Me.LabC08)
        Me.Controls.Add(Me.ComboC43)
        Me.Controls.Add(Me.LabC43)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWorkQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "刷卡紀錄查詢"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        Me.panOut2.ResumeLayout(False)
        Me.panOut2.PerformLayout()
        Me.panOut3.ResumeLayout(False)
        Me.panOut3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ComboC43 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC43 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents LabC08 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents panOut As System.Windows.Forms.Panel
    Friend WithEvents btnOut2 As System.Windows.Forms.Button
    Friend WithEvents lblB As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents lblOutD As System.Windows.Forms.Label
    Friend WithEvents txtOutD As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtOutD2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents panOut2 As System.Windows.Forms.Panel
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel4 As System.Windows.Forms.LinkLabel
    Friend WithEvents ComboUpType As System.Windows.Forms.ComboBox
    Friend WithEvents TxtC03C04 As System.Windows.Forms.TextBox
    Friend WithEvents DL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A04 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AC02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BC02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TBType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Orderkey As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents addhh As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents panOut3 As System.Windows.Forms.Panel
    Friend WithEvents LabOutD3 As System.Windows.Forms.Label
    Friend WithEvents TextBox5 As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtOutD3 As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
End Class
