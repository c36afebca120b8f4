Partial Class frmARToReverseAll
    Inherits System.Windows.Forms.Form

    'NOTE: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.ckDate = New System.Windows.Forms.CheckBox()
        Me.btnPay = New System.Windows.Forms.Button()
        Me.lblSumM = New System.Windows.Forms.Label()
        Me.ComboC43 = New System.Windows.Forms.ComboBox()
        Me.LabC43 = New System.Windows.Forms.Label()
        Me.ComType = New System.Windows.Forms.ComboBox()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtC03 = New System.Windows.Forms.TextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.LinkLabC15 = New System.Windows.Forms.LinkLabel()
        Me.TxtC15 = New System.Windows.Forms.TextBox()
        Me.LabC15 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtC14 = New System.Windows.Forms.TextBox()
        Me.LabC05 = New System.Windows.Forms.LinkLabel()
        Me.TxtC11 = New System.Windows.Forms.TextBox()
        Me.LabC11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ComboC05 = New System.Windows.Forms.ComboBox()
        Me.TxtC04 = New System.Windows.Forms.TextBox()
        Me.LabC04 = New System.Windows.Forms.Label()
        Me.LabelCUSMSG = New System.Windows.Forms.Label()
        Me.TxtC12 = New System.Windows.Forms.TextBox()
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC09 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC10 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.DGV1 = New System.Windows.Forms.DataGridView()
        Me.SV = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.G2D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.退貨單號 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.退貨日期 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.可折抵金額 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.顧客 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn6 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TxtG5C08 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtG5C03 = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtG5C04 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtG5A02 = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.DataGridView5 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.DataGridView8 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.DataGridView9 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewButtonColumn7 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.panPay = New System.Windows.Forms.Panel()
        Me.LabelCOUNT1 = New System.Windows.Forms.Label()
        Me.btnPM = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtM = New System.Windows.Forms.TextBox()
        Me.btnBC = New System.Windows.Forms.Button()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel4 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.lblSumMB = New System.Windows.Forms.Label()
        Me.ComboC13 = New System.Windows.Forms.ComboBox()
        Me.LabC13 = New System.Windows.Forms.Label()
        Me.TxtC01R2 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtC01L2 = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.txtKW2 = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DGV4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01x = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel6 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.ComType3 = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Lab訂金應收 = New System.Windows.Forms.Label()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.TxtC01R3 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtC01L3 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtKW3 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DGV6 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn3 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.LinkLabel7 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel8 = New System.Windows.Forms.LinkLabel()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Lab_其他收入 = New System.Windows.Forms.Label()
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.TxtC01R4 = New System.Windows.Forms.TextBox()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.TxtC01L4 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtKW4 = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.DGV7 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewButtonColumn4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.panPay.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.DGV6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.DGV7, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.TxtC01L)
        Me.GroupBox1.Controls.Add(Me.ckDate)
        Me.GroupBox1.Controls.Add(Me.btnPay)
        Me.GroupBox1.Controls.Add(Me.lblSumM)
        Me.GroupBox1.Controls.Add(Me.ComboC43)
        Me.GroupBox1.Controls.Add(Me.LabC43)
        Me.GroupBox1.Controls.Add(Me.ComType)
        Me.GroupBox1.Controls.Add(Me.TxtC01R)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.txtKW)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(0, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(995, 116)
        Me.GroupBox1.TabIndex = 291
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "請先將要 收款 的「銷售單據」找出"
        '
        'TxtC01L
        '
        Me.TxtC01L.Location = New System.Drawing.Point(100, 19)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(95, 22)
        Me.TxtC01L.TabIndex = 552
        '
        'ckDate
        '
        Me.ckDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckDate.BackColor = System.Drawing.Color.Transparent
        Me.ckDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ckDate.Checked = True
        Me.ckDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDate.FlatAppearance.BorderSize = 0
        Me.ckDate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ckDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDate.ForeColor = System.Drawing.Color.DarkBlue
        Me.ckDate.Location = New System.Drawing.Point(8, 19)
        Me.ckDate.Name = "ckDate"
        Me.ckDate.Size = New System.Drawing.Size(90, 26)
        Me.ckDate.TabIndex = 551
        Me.ckDate.Text = "交易日期"
        Me.ckDate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ckDate.UseVisualStyleBackColor = False
        '
        'btnPay
        '
        Me.btnPay.BackColor = System.Drawing.Color.Transparent
        Me.btnPay.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPay.FlatAppearance.BorderSize = 0
        Me.btnPay.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPay.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPay.ForeColor = System.Drawing.Color.Black
        Me.btnPay.Location = New System.Drawing.Point(789, 70)
        Me.btnPay.Name = "btnPay"
        Me.btnPay.Size = New System.Drawing.Size(187, 33)
        Me.btnPay.TabIndex = 306
        Me.btnPay.Text = "更改收款金額"
        Me.btnPay.UseVisualStyleBackColor = False
        Me.btnPay.Visible = False
        '
        'lblSumM
        '
        Me.lblSumM.BackColor = System.Drawing.Color.Transparent
        Me.lblSumM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumM.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumM.Location = New System.Drawing.Point(414, 52)
        Me.lblSumM.Name = "lblSumM"
        Me.lblSumM.Size = New System.Drawing.Size(411, 24)
        Me.lblSumM.TabIndex = 305
        Me.lblSumM.Text = "應收：9999　已收：9999　未收：9999"
        Me.lblSumM.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC43
        '
        Me.ComboC43.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC43.FormattingEnabled = True
        Me.ComboC43.Location = New System.Drawing.Point(640, 19)
        Me.ComboC43.Name = "ComboC43"
        Me.ComboC43.Size = New System.Drawing.Size(185, 24)
        Me.ComboC43.TabIndex = 304
        '
        'LabC43
        '
        Me.LabC43.BackColor = System.Drawing.Color.Transparent
        Me.LabC43.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC43.ForeColor = System.Drawing.Color.Black
        Me.LabC43.Location = New System.Drawing.Point(585, 19)
        Me.LabC43.Name = "LabC43"
        Me.LabC43.Size = New System.Drawing.Size(47, 24)
        Me.LabC43.TabIndex = 303
        Me.LabC43.Text = "據點"
        Me.LabC43.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComType
        '
        Me.ComType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComType.FormattingEnabled = True
        Me.ComType.Location = New System.Drawing.Point(417, 19)
        Me.ComType.Name = "ComType"
        Me.ComType.Size = New System.Drawing.Size(159, 24)
        Me.ComType.TabIndex = 302
        '
        'TxtC01R
        '
        Me.TxtC01R.Location = New System.Drawing.Point(227, 20)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(95, 22)
        Me.TxtC01R.TabIndex = 212
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Transparent
        Me.Button3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button3.FlatAppearance.BorderSize = 0
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.ForeColor = System.Drawing.Color.Black
        Me.Button3.Location = New System.Drawing.Point(848, 20)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(128, 53)
        Me.Button3.TabIndex = 300
        Me.Button3.Text = "查詢"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(8, 19)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(81, 23)
        Me.Label8.TabIndex = 210
        Me.Label8.Text = "交易日期"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(204, 19)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW
        '
        Me.txtKW.Location = New System.Drawing.Point(100, 52)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(236, 22)
        Me.txtKW.TabIndex = 215
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 51)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(86, 23)
        Me.Label2.TabIndex = 214
        Me.Label2.Text = "關鍵字<┘"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(97, 80)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(373, 24)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "(姓名、電話、單號、備註、顧客資訊)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(330, 19)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(80, 24)
        Me.Label15.TabIndex = 301
        Me.Label15.Text = "收款方式"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 43)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(99, 23)
        Me.Label4.TabIndex = 292
        Me.Label4.Text = "現金收款"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(103, 43)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(89, 22)
        Me.TxtC02.TabIndex = 293
        Me.TxtC02.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(844, 69)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(81, 23)
        Me.Label5.TabIndex = 294
        Me.Label5.Text = "現金折扣"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'TxtC03
        '
        Me.TxtC03.Location = New System.Drawing.Point(901, 69)
        Me.TxtC03.Name = "TxtC03"
        Me.TxtC03.Size = New System.Drawing.Size(89, 22)
        Me.TxtC03.TabIndex = 295
        Me.TxtC03.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.TxtC03.Visible = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.LinkLabC15)
        Me.GroupBox2.Controls.Add(Me.TxtC15)
        Me.GroupBox2.Controls.Add(Me.LabC15)
        Me.GroupBox2.Controls.Add(Me.Label22)
        Me.GroupBox2.Controls.Add(Me.TxtC14)
        Me.GroupBox2.Controls.Add(Me.LabC05)
        Me.GroupBox2.Controls.Add(Me.TxtC11)
        Me.GroupBox2.Controls.Add(Me.LabC11)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.ComboC05)
        Me.GroupBox2.Controls.Add(Me.TxtC04)
        Me.GroupBox2.Controls.Add(Me.LabC04)
        Me.GroupBox2.Controls.Add(Me.LabelCUSMSG)
        Me.GroupBox2.Controls.Add(Me.TxtC12)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.TxtC01)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TxtC09)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.TxtC10)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.TxtC02)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.TxtC03)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, 398)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(996, 120)
        Me.GroupBox2.TabIndex = 296
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "收款 xxxx 總額"
        '
        'LinkLabC15
        '
        Me.LinkLabC15.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabC15.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabC15.Location = New System.Drawing.Point(197, 92)
        Me.LinkLabC15.Name = "LinkLabC15"
        Me.LinkLabC15.Size = New System.Drawing.Size(319, 24)
        Me.LinkLabC15.TabIndex = 330
        Me.LinkLabC15.TabStop = True
        Me.LinkLabC15.Text = "以勾選【以預收顧客】選擇沖抵預收款"
        Me.LinkLabC15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TxtC15
        '
        Me.TxtC15.Location = New System.Drawing.Point(103, 92)
        Me.TxtC15.Name = "TxtC15"
        Me.TxtC15.Size = New System.Drawing.Size(89, 22)
        Me.TxtC15.TabIndex = 329
        Me.TxtC15.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC15
        '
        Me.LabC15.BackColor = System.Drawing.Color.Transparent
        Me.LabC15.ForeColor = System.Drawing.Color.Black
        Me.LabC15.Location = New System.Drawing.Point(0, 92)
        Me.LabC15.Name = "LabC15"
        Me.LabC15.Size = New System.Drawing.Size(99, 23)
        Me.LabC15.TabIndex = 328
        Me.LabC15.Text = "沖預收貨款"
        Me.LabC15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(413, 43)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(15, 23)
        Me.Label22.TabIndex = 318
        Me.Label22.Text = "/"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC14
        '
        Me.TxtC14.Location = New System.Drawing.Point(430, 43)
        Me.TxtC14.Name = "TxtC14"
        Me.TxtC14.Size = New System.Drawing.Size(89, 22)
        Me.TxtC14.TabIndex = 317
        Me.TxtC14.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC05
        '
        Me.LabC05.BackColor = System.Drawing.Color.Transparent
        Me.LabC05.LinkColor = System.Drawing.Color.Navy
        Me.LabC05.Location = New System.Drawing.Point(514, 67)
        Me.LabC05.Name = "LabC05"
        Me.LabC05.Size = New System.Drawing.Size(123, 22)
        Me.LabC05.TabIndex = 316
        Me.LabC05.TabStop = True
        Me.LabC05.Text = "收款銀行"
        Me.LabC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC11
        '
        Me.TxtC11.Location = New System.Drawing.Point(323, 67)
        Me.TxtC11.Name = "TxtC11"
        Me.TxtC11.Size = New System.Drawing.Size(89, 22)
        Me.TxtC11.TabIndex = 315
        Me.TxtC11.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC11
        '
        Me.LabC11.BackColor = System.Drawing.Color.Transparent
        Me.LabC11.ForeColor = System.Drawing.Color.Black
        Me.LabC11.Location = New System.Drawing.Point(215, 67)
        Me.LabC11.Name = "LabC11"
        Me.LabC11.Size = New System.Drawing.Size(107, 23)
        Me.LabC11.TabIndex = 314
        Me.LabC11.Text = "支票收款"
        Me.LabC11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.blue_icon01
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(854, 37)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(128, 53)
        Me.Button1.TabIndex = 301
        Me.Button1.Text = "確認收款"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'ComboC05
        '
        Me.ComboC05.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC05.FormattingEnabled = True
        Me.ComboC05.Location = New System.Drawing.Point(639, 67)
        Me.ComboC05.Name = "ComboC05"
        Me.ComboC05.Size = New System.Drawing.Size(206, 24)
        Me.ComboC05.TabIndex = 313
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(103, 67)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(89, 22)
        Me.TxtC04.TabIndex = 311
        Me.TxtC04.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'LabC04
        '
        Me.LabC04.BackColor = System.Drawing.Color.Transparent
        Me.LabC04.ForeColor = System.Drawing.Color.Black
        Me.LabC04.Location = New System.Drawing.Point(0, 67)
        Me.LabC04.Name = "LabC04"
        Me.LabC04.Size = New System.Drawing.Size(99, 23)
        Me.LabC04.TabIndex = 310
        Me.LabC04.Text = "匯款收款"
        Me.LabC04.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelCUSMSG
        '
        Me.LabelCUSMSG.BackColor = System.Drawing.Color.Transparent
        Me.LabelCUSMSG.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelCUSMSG.ForeColor = System.Drawing.Color.Maroon
        Me.LabelCUSMSG.Location = New System.Drawing.Point(737, 43)
        Me.LabelCUSMSG.Name = "LabelCUSMSG"
        Me.LabelCUSMSG.Size = New System.Drawing.Size(103, 24)
        Me.LabelCUSMSG.TabIndex = 309
        Me.LabelCUSMSG.Text = "應付"
        Me.LabelCUSMSG.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LabelCUSMSG.Visible = False
        '
        'TxtC12
        '
        Me.TxtC12.Location = New System.Drawing.Point(639, 43)
        Me.TxtC12.Name = "TxtC12"
        Me.TxtC12.Size = New System.Drawing.Size(89, 22)
        Me.TxtC12.TabIndex = 305
        Me.TxtC12.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TxtC01
        '
        Me.TxtC01.Location = New System.Drawing.Point(103, 19)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(89, 22)
        Me.TxtC01.TabIndex = 303
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(0, 22)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(99, 23)
        Me.Label9.TabIndex = 302
        Me.Label9.Text = "收款日"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC09
        '
        Me.TxtC09.Location = New System.Drawing.Point(323, 19)
        Me.TxtC09.Name = "TxtC09"
        Me.TxtC09.Size = New System.Drawing.Size(521, 22)
        Me.TxtC09.TabIndex = 299
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(215, 18)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(107, 24)
        Me.Label7.TabIndex = 298
        Me.Label7.Text = "說明"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC10
        '
        Me.TxtC10.Location = New System.Drawing.Point(323, 43)
        Me.TxtC10.Name = "TxtC10"
        Me.TxtC10.Size = New System.Drawing.Size(89, 22)
        Me.TxtC10.TabIndex = 297
        Me.TxtC10.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(194, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(128, 23)
        Me.Label6.TabIndex = 296
        Me.Label6.Text = "認列支出/收入"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(521, 43)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(115, 23)
        Me.Label10.TabIndex = 304
        Me.Label10.Text = "銷售退回折抵"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DGV1
        '
        Me.DGV1.AllowUserToAddRows = False
        Me.DGV1.AllowUserToDeleteRows = False
        Me.DGV1.AllowUserToResizeColumns = False
        Me.DGV1.AllowUserToResizeRows = False
        Me.DGV1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SV, Me.A01})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DGV1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV1.Location = New System.Drawing.Point(3, 126)
        Me.DGV1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV1.MultiSelect = False
        Me.DGV1.Name = "DGV1"
        Me.DGV1.RowTemplate.Height = 24
        Me.DGV1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV1.Size = New System.Drawing.Size(992, 228)
        Me.DGV1.TabIndex = 297
        '
        'SV
        '
        Me.SV.DataPropertyName = "SV"
        Me.SV.HeaderText = "SV"
        Me.SV.Name = "SV"
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "銷售單據"
        Me.A01.Name = "A01"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel2.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel2.Location = New System.Drawing.Point(75, 130)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel2.TabIndex = 299
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "取消"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel1.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel1.Location = New System.Drawing.Point(26, 130)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel1.TabIndex = 298
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "全選"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage8)
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Location = New System.Drawing.Point(1, 524)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1009, 209)
        Me.TabControl1.TabIndex = 300
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Gray
        Me.TabPage1.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(1001, 171)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "收款不足，差額認列支出"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2D})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(3, 0)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(249, 203)
        Me.DataGridView2.TabIndex = 56
        '
        'G2D
        '
        Me.G2D.DataPropertyName = "G2D"
        Me.G2D.HeaderText = "G2D"
        Me.G2D.Name = "G2D"
        Me.G2D.ReadOnly = True
        Me.G2D.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G2D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Gray
        Me.TabPage2.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage2.Controls.Add(Me.DataGridView3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(1001, 168)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "銷售退回折抵"
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn1, Me.退貨單號, Me.退貨日期, Me.可折抵金額, Me.顧客, Me.DataGridViewButtonColumn6})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView3.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView3.Location = New System.Drawing.Point(3, 0)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowTemplate.Height = 24
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView3.Size = New System.Drawing.Size(150, 224)
        Me.DataGridView3.TabIndex = 57
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.DataPropertyName = "G3D"
        Me.DataGridViewButtonColumn1.HeaderText = "G3D"
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.ReadOnly = True
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        '退貨單號
        '
        Me.退貨單號.DataPropertyName = "A01"
        Me.退貨單號.HeaderText = "G3A01"
        Me.退貨單號.Name = "退貨單號"
        Me.退貨單號.ReadOnly = True
        '
        '退貨日期
        '
        Me.退貨日期.DataPropertyName = "C01"
        Me.退貨日期.HeaderText = "G3C01"
        Me.退貨日期.Name = "退貨日期"
        Me.退貨日期.ReadOnly = True
        '
        '可折抵金額
        '
        Me.可折抵金額.DataPropertyName = "C37"
        Me.可折抵金額.HeaderText = "G3C37"
        Me.可折抵金額.Name = "可折抵金額"
        Me.可折抵金額.ReadOnly = True
        '
        '顧客
        '
        Me.顧客.DataPropertyName = "C04N"
        Me.顧客.HeaderText = "G3C04N"
        Me.顧客.Name = "顧客"
        Me.顧客.ReadOnly = True
        '
        'DataGridViewButtonColumn6
        '
        Me.DataGridViewButtonColumn6.DataPropertyName = "G3L"
        Me.DataGridViewButtonColumn6.HeaderText = "G3L"
        Me.DataGridViewButtonColumn6.Name = "DataGridViewButtonColumn6"
        Me.DataGridViewButtonColumn6.ReadOnly = True
        Me.DataGridViewButtonColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewButtonColumn6.Text = "查看"
        Me.DataGridViewButtonColumn6.UseColumnTextForButtonValue = True
        '
        'TabPage5
        '
        Me.TabPage5.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage5.Controls.Add(Me.TxtG5C08)
        Me.TabPage5.Controls.Add(Me.Label20)
        Me.TabPage5.Controls.Add(Me.TxtG5C03)
        Me.TabPage5.Controls.Add(Me.Label19)
        Me.TabPage5.Controls.Add(Me.TxtG5C04)
        Me.TabPage5.Controls.Add(Me.Label18)
        Me.TabPage5.Controls.Add(Me.TxtG5A02)
        Me.TabPage5.Controls.Add(Me.Label17)
        Me.TabPage5.Controls.Add(Me.Button4)
        Me.TabPage5.Controls.Add(Me.DataGridView5)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(1001, 171)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "以支票收款"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'TxtG5C08
        '
        Me.TxtG5C08.ForeColor = System.Drawing.Color.Black
        Me.TxtG5C08.Location = New System.Drawing.Point(88, 6)
        Me.TxtG5C08.Name = "TxtG5C08"
        Me.TxtG5C08.Size = New System.Drawing.Size(119, 22)
        Me.TxtG5C08.TabIndex = 415
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(9, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(76, 24)
        Me.Label20.TabIndex = 414
        Me.Label20.Text = "支票金額"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtG5C03
        '
        Me.TxtG5C03.ForeColor = System.Drawing.Color.Black
        Me.TxtG5C03.Location = New System.Drawing.Point(777, 79)
        Me.TxtG5C03.Name = "TxtG5C03"
        Me.TxtG5C03.Size = New System.Drawing.Size(119, 22)
        Me.TxtG5C03.TabIndex = 413
        Me.TxtG5C03.Visible = False
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.Location = New System.Drawing.Point(649, 79)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(125, 24)
        Me.Label19.TabIndex = 412
        Me.Label19.Text = "支票到期日"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label19.Visible = False
        '
        'TxtG5C04
        '
        Me.TxtG5C04.ForeColor = System.Drawing.Color.Black
        Me.TxtG5C04.Location = New System.Drawing.Point(322, 8)
        Me.TxtG5C04.Name = "TxtG5C04"
        Me.TxtG5C04.Size = New System.Drawing.Size(119, 22)
        Me.TxtG5C04.TabIndex = 411
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.Location = New System.Drawing.Point(213, 8)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(106, 24)
        Me.Label18.TabIndex = 410
        Me.Label18.Text = "支票兌現日"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtG5A02
        '
        Me.TxtG5A02.ForeColor = System.Drawing.Color.Black
        Me.TxtG5A02.Location = New System.Drawing.Point(88, 29)
        Me.TxtG5A02.Name = "TxtG5A02"
        Me.TxtG5A02.Size = New System.Drawing.Size(119, 22)
        Me.TxtG5A02.TabIndex = 409
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Location = New System.Drawing.Point(9, 29)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(76, 24)
        Me.Label17.TabIndex = 408
        Me.Label17.Text = "支票號碼"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleRight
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
        Me.Button4.Location = New System.Drawing.Point(447, 8)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(101, 43)
        Me.Button4.TabIndex = 403
        Me.Button4.Text = "新增支票"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'DataGridView5
        '
        Me.DataGridView5.AllowUserToAddRows = False
        Me.DataGridView5.AllowUserToDeleteRows = False
        Me.DataGridView5.AllowUserToResizeRows = False
        Me.DataGridView5.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView5.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn2})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView5.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView5.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView5.Location = New System.Drawing.Point(3, 55)
        Me.DataGridView5.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView5.MultiSelect = False
        Me.DataGridView5.Name = "DataGridView5"
        Me.DataGridView5.ReadOnly = True
        Me.DataGridView5.RowTemplate.Height = 24
        Me.DataGridView5.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView5.Size = New System.Drawing.Size(593, 150)
        Me.DataGridView5.TabIndex = 57
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.DataPropertyName = "G5D"
        Me.DataGridViewButtonColumn2.HeaderText = "G5D"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.ReadOnly = True
        Me.DataGridViewButtonColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TabPage8
        '
        Me.TabPage8.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage8.Controls.Add(Me.DataGridView8)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(1001, 171)
        Me.TabPage8.TabIndex = 3
        Me.TabPage8.Text = "收款溢收，溢收認列收入"
        Me.TabPage8.UseVisualStyleBackColor = True
        '
        'DataGridView8
        '
        Me.DataGridView8.AllowUserToAddRows = False
        Me.DataGridView8.AllowUserToDeleteRows = False
        Me.DataGridView8.AllowUserToResizeRows = False
        Me.DataGridView8.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView8.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn5})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView8.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridView8.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView8.Location = New System.Drawing.Point(3, 0)
        Me.DataGridView8.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView8.MultiSelect = False
        Me.DataGridView8.Name = "DataGridView8"
        Me.DataGridView8.ReadOnly = True
        Me.DataGridView8.RowTemplate.Height = 24
        Me.DataGridView8.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView8.Size = New System.Drawing.Size(249, 203)
        Me.DataGridView8.TabIndex = 57
        '
        'DataGridViewButtonColumn5
        '
        Me.DataGridViewButtonColumn5.DataPropertyName = "G2D"
        Me.DataGridViewButtonColumn5.HeaderText = "G2D"
        Me.DataGridViewButtonColumn5.Name = "DataGridViewButtonColumn5"
        Me.DataGridViewButtonColumn5.ReadOnly = True
        Me.DataGridViewButtonColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TabPage9
        '
        Me.TabPage9.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage9.Controls.Add(Me.DataGridView9)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(1001, 180)
        Me.TabPage9.TabIndex = 4
        Me.TabPage9.Text = "以預收貸款收款"
        Me.TabPage9.UseVisualStyleBackColor = True
        '
        'DataGridView9
        '
        Me.DataGridView9.AllowUserToAddRows = False
        Me.DataGridView9.AllowUserToDeleteRows = False
        Me.DataGridView9.AllowUserToResizeRows = False
        Me.DataGridView9.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView9.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewButtonColumn7})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView9.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView9.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView9.Location = New System.Drawing.Point(3, 4)
        Me.DataGridView9.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView9.MultiSelect = False
        Me.DataGridView9.Name = "DataGridView9"
        Me.DataGridView9.ReadOnly = True
        Me.DataGridView9.RowTemplate.Height = 24
        Me.DataGridView9.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView9.Size = New System.Drawing.Size(407, 157)
        Me.DataGridView9.TabIndex = 418
        '
        'DataGridViewButtonColumn7
        '
        Me.DataGridViewButtonColumn7.DataPropertyName = "G9D"
        Me.DataGridViewButtonColumn7.HeaderText = "G9D"
        Me.DataGridViewButtonColumn7.Name = "DataGridViewButtonColumn7"
        Me.DataGridViewButtonColumn7.ReadOnly = True
        Me.DataGridViewButtonColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Location = New System.Drawing.Point(1, 0)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1009, 392)
        Me.TabControl2.TabIndex = 57
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Gray
        Me.TabPage3.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage3.Controls.Add(Me.panPay)
        Me.TabPage3.Controls.Add(Me.LinkLabel2)
        Me.TabPage3.Controls.Add(Me.LinkLabel1)
        Me.TabPage3.Controls.Add(Me.GroupBox1)
        Me.TabPage3.Controls.Add(Me.DGV1)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(1001, 363)
        Me.TabPage3.TabIndex = 1
        Me.TabPage3.Text = "銷售單(向顧客收款)"
        '
        'panPay
        '
        Me.panPay.BackgroundImage = My.Resources.Resources.bg1
        Me.panPay.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panPay.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panPay.Controls.Add(Me.LabelCOUNT1)
        Me.panPay.Controls.Add(Me.btnPM)
        Me.panPay.Controls.Add(Me.Label16)
        Me.panPay.Controls.Add(Me.txtM)
        Me.panPay.Controls.Add(Me.btnBC)
        Me.panPay.Location = New System.Drawing.Point(671, 146)
        Me.panPay.Name = "panPay"
        Me.panPay.Size = New System.Drawing.Size(305, 165)
        Me.panPay.TabIndex = 432
        Me.panPay.Visible = False
        '
        'LabelCOUNT1
        '
        Me.LabelCOUNT1.BackColor = System.Drawing.Color.Transparent
        Me.LabelCOUNT1.ForeColor = System.Drawing.Color.Black
        Me.LabelCOUNT1.Location = New System.Drawing.Point(28, 94)
        Me.LabelCOUNT1.Name = "LabelCOUNT1"
        Me.LabelCOUNT1.Size = New System.Drawing.Size(106, 24)
        Me.LabelCOUNT1.TabIndex = 358
        Me.LabelCOUNT1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnPM
        '
        Me.btnPM.BackColor = System.Drawing.Color.Transparent
        Me.btnPM.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnPM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPM.FlatAppearance.BorderSize = 0
        Me.btnPM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPM.ForeColor = System.Drawing.Color.Black
        Me.btnPM.Location = New System.Drawing.Point(140, 81)
        Me.btnPM.Name = "btnPM"
        Me.btnPM.Size = New System.Drawing.Size(114, 41)
        Me.btnPM.TabIndex = 357
        Me.btnPM.Text = "確定"
        Me.btnPM.UseVisualStyleBackColor = False
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Location = New System.Drawing.Point(28, 41)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(106, 24)
        Me.Label16.TabIndex = 355
        Me.Label16.Text = "本次共收款"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtM
        '
        Me.txtM.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtM.Location = New System.Drawing.Point(140, 37)
        Me.txtM.Name = "txtM"
        Me.txtM.Size = New System.Drawing.Size(114, 29)
        Me.txtM.TabIndex = 356
        '
        'btnBC
        '
        Me.btnBC.BackColor = System.Drawing.Color.Transparent
        Me.btnBC.BackgroundImage = My.Resources.Resources.gray_icon
        Me.btnBC.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnBC.FlatAppearance.BorderSize = 0
        Me.btnBC.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnBC.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBC.ForeColor = System.Drawing.Color.Black
        Me.btnBC.Location = New System.Drawing.Point(269, -4)
        Me.btnBC.Name = "btnBC"
        Me.btnBC.Size = New System.Drawing.Size(31, 36)
        Me.btnBC.TabIndex = 354
        Me.btnBC.Text = "X"
        Me.btnBC.UseVisualStyleBackColor = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.Gray
        Me.TabPage4.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage4.Controls.Add(Me.LinkLabel3)
        Me.TabPage4.Controls.Add(Me.LinkLabel4)
        Me.TabPage4.Controls.Add(Me.GroupBox3)
        Me.TabPage4.Controls.Add(Me.DGV4)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(1001, 363)
        Me.TabPage4.TabIndex = 2
        Me.TabPage4.Text = "進貨退回(廠商退款)"
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel3.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel3.Location = New System.Drawing.Point(74, 105)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel3.TabIndex = 301
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "取消"
        '
        'LinkLabel4
        '
        Me.LinkLabel4.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel4.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel4.Location = New System.Drawing.Point(26, 105)
        Me.LinkLabel4.Name = "LinkLabel4"
        Me.LinkLabel4.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel4.TabIndex = 300
        Me.LinkLabel4.TabStop = True
        Me.LinkLabel4.Text = "全選"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox3.Controls.Add(Me.lblSumMB)
        Me.GroupBox3.Controls.Add(Me.ComboC13)
        Me.GroupBox3.Controls.Add(Me.LabC13)
        Me.GroupBox3.Controls.Add(Me.TxtC01R2)
        Me.GroupBox3.Controls.Add(Me.Button2)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.TxtC01L2)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtKW2)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Black
        Me.GroupBox3.Location = New System.Drawing.Point(0, 3)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(995, 92)
        Me.GroupBox3.TabIndex = 298
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "請先將要 退款 的「進貨退回」單據找出"
        '
        'lblSumMB
        '
        Me.lblSumMB.BackColor = System.Drawing.Color.Transparent
        Me.lblSumMB.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSumMB.ForeColor = System.Drawing.Color.Maroon
        Me.lblSumMB.Location = New System.Drawing.Point(644, 52)
        Me.lblSumMB.Name = "lblSumMB"
        Me.lblSumMB.Size = New System.Drawing.Size(177, 24)
        Me.lblSumMB.TabIndex = 307
        Me.lblSumMB.Text = "應退：9999　"
        Me.lblSumMB.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC13
        '
        Me.ComboC13.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC13.FormattingEnabled = True
        Me.ComboC13.Location = New System.Drawing.Point(409, 19)
        Me.ComboC13.Name = "ComboC13"
        Me.ComboC13.Size = New System.Drawing.Size(174, 24)
        Me.ComboC13.TabIndex = 306
        '
        'LabC13
        '
        Me.LabC13.BackColor = System.Drawing.Color.Transparent
        Me.LabC13.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC13.ForeColor = System.Drawing.Color.Black
        Me.LabC13.Location = New System.Drawing.Point(349, 19)
        Me.LabC13.Name = "LabC13"
        Me.LabC13.Size = New System.Drawing.Size(51, 24)
        Me.LabC13.TabIndex = 305
        Me.LabC13.Text = "據點"
        Me.LabC13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R2
        '
        Me.TxtC01R2.Location = New System.Drawing.Point(235, 20)
        Me.TxtC01R2.Name = "TxtC01R2"
        Me.TxtC01R2.Size = New System.Drawing.Size(105, 22)
        Me.TxtC01R2.TabIndex = 212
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
        Me.Button2.Location = New System.Drawing.Point(848, 20)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(128, 53)
        Me.Button2.TabIndex = 300
        Me.Button2.Text = "查詢"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.Location = New System.Drawing.Point(8, 19)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(81, 23)
        Me.Label11.TabIndex = 210
        Me.Label11.Text = "退貨日期"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L2
        '
        Me.TxtC01L2.Location = New System.Drawing.Point(98, 20)
        Me.TxtC01L2.Name = "TxtC01L2"
        Me.TxtC01L2.Size = New System.Drawing.Size(105, 22)
        Me.TxtC01L2.TabIndex = 211
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.Location = New System.Drawing.Point(213, 19)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(15, 24)
        Me.Label12.TabIndex = 213
        Me.Label12.Text = "~"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW2
        '
        Me.txtKW2.Location = New System.Drawing.Point(98, 53)
        Me.txtKW2.Name = "txtKW2"
        Me.txtKW2.Size = New System.Drawing.Size(242, 22)
        Me.txtKW2.TabIndex = 215
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(8, 52)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(81, 23)
        Me.Label13.TabIndex = 214
        Me.Label13.Text = "關鍵字<┘"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(349, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(244, 24)
        Me.Label14.TabIndex = 215
        Me.Label14.Text = "(廠商、電話、單號、備註)"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV4
        '
        Me.DGV4.AllowUserToAddRows = False
        Me.DGV4.AllowUserToDeleteRows = False
        Me.DGV4.AllowUserToResizeColumns = False
        Me.DGV4.AllowUserToResizeRows = False
        Me.DGV4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.A01x})
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DGV4.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV4.Location = New System.Drawing.Point(3, 101)
        Me.DGV4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV4.MultiSelect = False
        Me.DGV4.Name = "DGV4"
        Me.DGV4.RowTemplate.Height = 24
        Me.DGV4.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV4.Size = New System.Drawing.Size(992, 251)
        Me.DGV4.TabIndex = 299
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "SV"
        Me.DataGridViewTextBoxColumn1.HeaderText = "SV"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'A01x
        '
        Me.A01x.DataPropertyName = "A01"
        Me.A01x.HeaderText = "進貨退回"
        Me.A01x.Name = "A01x"
        '
        'TabPage6
        '
        Me.TabPage6.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage6.Controls.Add(Me.LinkLabel5)
        Me.TabPage6.Controls.Add(Me.LinkLabel6)
        Me.TabPage6.Controls.Add(Me.GroupBox4)
        Me.TabPage6.Controls.Add(Me.DGV6)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(1001, 363)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "訂單(訂金收款)"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(74, 108)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel5.TabIndex = 303
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "取消"
        '
        'LinkLabel6
        '
        Me.LinkLabel6.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel6.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel6.Location = New System.Drawing.Point(26, 108)
        Me.LinkLabel6.Name = "LinkLabel6"
        Me.LinkLabel6.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel6.TabIndex = 302
        Me.LinkLabel6.TabStop = True
        Me.LinkLabel6.Text = "全選"
        '
        'GroupBox4
        '
        Me.GroupBox4.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox4.BackgroundImage = My.Resources.Resources.Ez_Invtry1
        Me.GroupBox4.Controls.Add(Me.ComType3)
        Me.GroupBox4.Controls.Add(Me.Label21)
        Me.GroupBox4.Controls.Add(Me.Lab訂金應收)
        Me.GroupBox4.Controls.Add(Me.ComboC63)
        Me.GroupBox4.Controls.Add(Me.LabC63)
        Me.GroupBox4.Controls.Add(Me.TxtC01R3)
        Me.GroupBox4.Controls.Add(Me.Button5)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.TxtC01L3)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.txtKW3)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Black
        Me.GroupBox4.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(995, 92)
        Me.GroupBox4.TabIndex = 300
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "請先將要 收款訂金 的「訂單」單據找出"
        '
        'ComType3
        '
        Me.ComType3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComType3.FormattingEnabled = True
        Me.ComType3.Location = New System.Drawing.Point(434, 20)
        Me.ComType3.Name = "ComType3"
        Me.ComType3.Size = New System.Drawing.Size(159, 24)
        Me.ComType3.TabIndex = 309
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Location = New System.Drawing.Point(347, 20)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(80, 24)
        Me.Label21.TabIndex = 308
        Me.Label21.Text = "收款方式"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lab訂金應收
        '
        Me.Lab訂金應收.BackColor = System.Drawing.Color.Transparent
        Me.Lab訂金應收.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab訂金應收.ForeColor = System.Drawing.Color.Maroon
        Me.Lab訂金應收.Location = New System.Drawing.Point(644, 52)
        Me.Lab訂金應收.Name = "Lab訂金應收"
        Me.Lab訂金應收.Size = New System.Drawing.Size(177, 24)
        Me.Lab訂金應收.TabIndex = 307
        Me.Lab訂金應收.Text = "應收：9999　"
        Me.Lab訂金應收.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(647, 20)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(174, 24)
        Me.ComboC63.TabIndex = 306
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(587, 20)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(51, 24)
        Me.LabC63.TabIndex = 305
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R3
        '
        Me.TxtC01R3.Location = New System.Drawing.Point(235, 20)
        Me.TxtC01R3.Name = "TxtC01R3"
        Me.TxtC01R3.Size = New System.Drawing.Size(105, 22)
        Me.TxtC01R3.TabIndex = 212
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
        Me.Button5.Location = New System.Drawing.Point(848, 20)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(128, 53)
        Me.Button5.TabIndex = 300
        Me.Button5.Text = "查詢"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Location = New System.Drawing.Point(8, 19)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(81, 23)
        Me.Label23.TabIndex = 210
        Me.Label23.Text = "訂單日期"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L3
        '
        Me.TxtC01L3.Location = New System.Drawing.Point(98, 20)
        Me.TxtC01L3.Name = "TxtC01L3"
        Me.TxtC01L3.Size = New System.Drawing.Size(105, 22)
        Me.TxtC01L3.TabIndex = 211
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(213, 19)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(15, 24)
        Me.Label24.TabIndex = 213
        Me.Label24.Text = "~"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW3
        '
        Me.txtKW3.Location = New System.Drawing.Point(98, 53)
        Me.txtKW3.Name = "txtKW3"
        Me.txtKW3.Size = New System.Drawing.Size(242, 22)
        Me.txtKW3.TabIndex = 215
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(8, 52)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(81, 23)
        Me.Label25.TabIndex = 214
        Me.Label25.Text = "關鍵字<┘"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(349, 52)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(285, 24)
        Me.Label26.TabIndex = 215
        Me.Label26.Text = "(姓名、電話、單號、備註、顧客資訊)"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV6
        '
        Me.DGV6.AllowUserToAddRows = False
        Me.DGV6.AllowUserToDeleteRows = False
        Me.DGV6.AllowUserToResizeColumns = False
        Me.DGV6.AllowUserToResizeRows = False
        Me.DGV6.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV6.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV6.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2, Me.DataGridViewButtonColumn3})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV6.DefaultCellStyle = DataGridViewCellStyle8
        Me.DGV6.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV6.Location = New System.Drawing.Point(6, 105)
        Me.DGV6.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV6.MultiSelect = False
        Me.DGV6.Name = "DGV6"
        Me.DGV6.RowTemplate.Height = 24
        Me.DGV6.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV6.Size = New System.Drawing.Size(992, 251)
        Me.DGV6.TabIndex = 301
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "SV"
        Me.DataGridViewTextBoxColumn2.HeaderText = "SV"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.DataPropertyName = "A01"
        Me.DataGridViewButtonColumn3.HeaderText = "訂單"
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.Gray
        Me.TabPage7.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.TabPage7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage7.Controls.Add(Me.LinkLabel7)
        Me.TabPage7.Controls.Add(Me.LinkLabel8)
        Me.TabPage7.Controls.Add(Me.GroupBox5)
        Me.TabPage7.Controls.Add(Me.DGV7)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Size = New System.Drawing.Size(1001, 363)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "其他收入"
        '
        'LinkLabel7
        '
        Me.LinkLabel7.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel7.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel7.Location = New System.Drawing.Point(77, 109)
        Me.LinkLabel7.Name = "LinkLabel7"
        Me.LinkLabel7.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel7.TabIndex = 305
        Me.LinkLabel7.TabStop = True
        Me.LinkLabel7.Text = "取消"
        '
        'LinkLabel8
        '
        Me.LinkLabel8.BackColor = System.Drawing.SystemColors.ControlLight
        Me.LinkLabel8.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel8.Location = New System.Drawing.Point(29, 109)
        Me.LinkLabel8.Name = "LinkLabel8"
        Me.LinkLabel8.Size = New System.Drawing.Size(40, 20)
        Me.LinkLabel8.TabIndex = 304
        Me.LinkLabel8.TabStop = True
        Me.LinkLabel8.Text = "全選"
        '
        'GroupBox5
        '
        Me.GroupBox5.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox5.Controls.Add(Me.Lab_其他收入)
        Me.GroupBox5.Controls.Add(Me.ComboC04)
        Me.GroupBox5.Controls.Add(Me.Label27)
        Me.GroupBox5.Controls.Add(Me.TxtC01R4)
        Me.GroupBox5.Controls.Add(Me.Button6)
        Me.GroupBox5.Controls.Add(Me.Label28)
        Me.GroupBox5.Controls.Add(Me.TxtC01L4)
        Me.GroupBox5.Controls.Add(Me.Label29)
        Me.GroupBox5.Controls.Add(Me.txtKW4)
        Me.GroupBox5.Controls.Add(Me.Label30)
        Me.GroupBox5.Controls.Add(Me.Label31)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Black
        Me.GroupBox5.Location = New System.Drawing.Point(3, 7)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(995, 92)
        Me.GroupBox5.TabIndex = 302
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "請先將要 收款 的「其他收入」單據找出"
        '
        'Lab_其他收入
        '
        Me.Lab_其他收入.BackColor = System.Drawing.Color.Transparent
        Me.Lab_其他收入.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lab_其他收入.ForeColor = System.Drawing.Color.Maroon
        Me.Lab_其他收入.Location = New System.Drawing.Point(644, 52)
        Me.Lab_其他收入.Name = "Lab_其他收入"
        Me.Lab_其他收入.Size = New System.Drawing.Size(177, 24)
        Me.Lab_其他收入.TabIndex = 307
        Me.Lab_其他收入.Text = "應收：9999　"
        Me.Lab_其他收入.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(409, 19)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(174, 24)
        Me.ComboC04.TabIndex = 306
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.Location = New System.Drawing.Point(349, 19)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(51, 24)
        Me.Label27.TabIndex = 305
        Me.Label27.Text = "據點"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01R4
        '
        Me.TxtC01R4.Location = New System.Drawing.Point(235, 20)
        Me.TxtC01R4.Name = "TxtC01R4"
        Me.TxtC01R4.Size = New System.Drawing.Size(105, 22)
        Me.TxtC01R4.TabIndex = 212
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
        Me.Button6.Location = New System.Drawing.Point(848, 20)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(128, 53)
        Me.Button6.TabIndex = 300
        Me.Button6.Text = "查詢"
        Me.Button6.UseVisualStyleBackColor = False
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Location = New System.Drawing.Point(8, 19)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(81, 23)
        Me.Label28.TabIndex = 210
        Me.Label28.Text = "收入日期"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC01L4
        '
        Me.TxtC01L4.Location = New System.Drawing.Point(98, 20)
        Me.TxtC01L4.Name = "TxtC01L4"
        Me.TxtC01L4.Size = New System.Drawing.Size(105, 22)
        Me.TxtC01L4.TabIndex = 211
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.Location = New System.Drawing.Point(213, 19)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(15, 24)
        Me.Label29.TabIndex = 213
        Me.Label29.Text = "~"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtKW4
        '
        Me.txtKW4.Location = New System.Drawing.Point(98, 53)
        Me.txtKW4.Name = "txtKW4"
        Me.txtKW4.Size = New System.Drawing.Size(242, 22)
        Me.txtKW4.TabIndex = 215
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Location = New System.Drawing.Point(8, 52)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(81, 23)
        Me.Label30.TabIndex = 214
        Me.Label30.Text = "關鍵字<┘"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(349, 52)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(244, 24)
        Me.Label31.TabIndex = 215
        Me.Label31.Text = "(顧客、電話、單號、顧客資訊)"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'DGV7
        '
        Me.DGV7.AllowUserToAddRows = False
        Me.DGV7.AllowUserToDeleteRows = False
        Me.DGV7.AllowUserToResizeColumns = False
        Me.DGV7.AllowUserToResizeRows = False
        Me.DGV7.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGV7.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DGV7.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewButtonColumn4})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGV7.DefaultCellStyle = DataGridViewCellStyle9
        Me.DGV7.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGV7.Location = New System.Drawing.Point(6, 105)
        Me.DGV7.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DGV7.MultiSelect = False
        Me.DGV7.Name = "DGV7"
        Me.DGV7.RowTemplate.Height = 24
        Me.DGV7.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DGV7.Size = New System.Drawing.Size(992, 251)
        Me.DGV7.TabIndex = 303
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "SV"
        Me.DataGridViewTextBoxColumn3.HeaderText = "SV"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.DataPropertyName = "A01"
        Me.DataGridViewButtonColumn4.HeaderText = "其他收入"
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        '
        'Timer1
        '
        Me.Timer1.Interval = 3000
        '
        'frmARToReverseAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1014, 736)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmARToReverseAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "整批收款"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.DGV1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.DataGridView5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage8.ResumeLayout(False)
        CType(Me.DataGridView8, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        CType(Me.DataGridView9, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.panPay.ResumeLayout(False)
        Me.panPay.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DGV4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.DGV6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.DGV7, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
