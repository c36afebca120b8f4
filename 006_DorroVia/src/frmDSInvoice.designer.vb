Partial Class frmDSInvoice
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtC03 = New System.Windows.Forms.TextBox()
        Me.txtC01 = New System.Windows.Forms.TextBox()
        Me.txtC12 = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblC06 = New System.Windows.Forms.Label()
        Me.lblC07 = New System.Windows.Forms.Label()
        Me.lbltotal = New System.Windows.Forms.Label()
        Me.btn3IV = New System.Windows.Forms.Button()
        Me.txtC09 = New System.Windows.Forms.TextBox()
        Me.LabelTAX1 = New System.Windows.Forms.Label()
        Me.LabDayTime = New System.Windows.Forms.Label()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.發票機設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.整批作業ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.發票記錄ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.無銷售發票ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.開立發票ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.作廢發票ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.電子發票取號ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.其他功能ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.發票取消開立ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.發票取消作廢ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.教學ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.二聯發票設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.二聯發票教學ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.三聯發票設定ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.三聯發票教學ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btnS = New System.Windows.Forms.Button()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.LabelC19 = New System.Windows.Forms.Label()
        Me.TxtC19 = New System.Windows.Forms.TextBox()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.CheckBoxprnList = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMail = New System.Windows.Forms.CheckBox()
        Me.LinkLabMail = New System.Windows.Forms.LinkLabel()
        Me.btn3IV_2 = New System.Windows.Forms.Button()
        Me.txtC22 = New System.Windows.Forms.TextBox()
        Me.TxtVoidMsg = New System.Windows.Forms.TextBox()
        Me.LabVoid = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnmail = New System.Windows.Forms.Button()
        Me.btnprn2 = New System.Windows.Forms.Button()
        Me.btn3IVRet = New System.Windows.Forms.Button()
        Me.lbldiscount = New System.Windows.Forms.Label()
        Me.Labdiscount = New System.Windows.Forms.Label()
        Me.btn3IVRetPrn = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.LinkAdd = New System.Windows.Forms.LinkLabel()
        Me.LinkDel = New System.Windows.Forms.LinkLabel()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.btn3IV_3 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(8, 89)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(101, 24)
        Me.LabC02.TabIndex = 174
        Me.LabC02.Text = "買受人名稱"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.Location = New System.Drawing.Point(115, 90)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(305, 22)
        Me.TxtC02.TabIndex = 173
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
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(4, 120)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(535, 186)
        Me.DataGridView1.TabIndex = 175
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(8, 33)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 24)
        Me.Label2.TabIndex = 176
        Me.Label2.Text = "統一編號"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtC03
        '
        Me.txtC03.Location = New System.Drawing.Point(115, 34)
        Me.txtC03.Name = "txtC03"
        Me.txtC03.Size = New System.Drawing.Size(131, 22)
        Me.txtC03.TabIndex = 177
        '
        'txtC01
        '
        Me.txtC01.Location = New System.Drawing.Point(115, 63)
        Me.txtC01.Name = "txtC01"
        Me.txtC01.Size = New System.Drawing.Size(80, 22)
        Me.txtC01.TabIndex = 179
        '
        'txtC12
        '
        Me.txtC12.Location = New System.Drawing.Point(198, 63)
        Me.txtC12.Name = "txtC12"
        Me.txtC12.Size = New System.Drawing.Size(82, 22)
        Me.txtC12.TabIndex = 181
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(14, 409)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 24)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "銷售額："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 440)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 24)
        Me.Label6.TabIndex = 183
        Me.Label6.Text = "營業稅："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 471)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 24)
        Me.Label7.TabIndex = 184
        Me.Label7.Text = "含稅總計："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC06
        '
        Me.lblC06.BackColor = System.Drawing.Color.Transparent
        Me.lblC06.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC06.ForeColor = System.Drawing.Color.Black
        Me.lblC06.Location = New System.Drawing.Point(127, 409)
        Me.lblC06.Name = "lblC06"
        Me.lblC06.Size = New System.Drawing.Size(95, 24)
        Me.lblC06.TabIndex = 185
        Me.lblC06.Text = "0"
        Me.lblC06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblC07
        '
        Me.lblC07.BackColor = System.Drawing.Color.Transparent
        Me.lblC07.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC07.ForeColor = System.Drawing.Color.Black
        Me.lblC07.Location = New System.Drawing.Point(127, 440)
        Me.lblC07.Name = "lblC07"
        Me.lblC07.Size = New System.Drawing.Size(95, 24)
        Me.lblC07.TabIndex = 186
        Me.lblC07.Text = "0"
        Me.lblC07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbltotal
        '
        Me.lbltotal.BackColor = System.Drawing.Color.Transparent
        Me.lbltotal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.ForeColor = System.Drawing.Color.Black
        Me.lbltotal.Location = New System.Drawing.Point(127, 471)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(95, 24)
        Me.lbltotal.TabIndex = 187
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btn3IV
        '
        Me.btn3IV.BackColor = System.Drawing.Color.Transparent
        Me.btn3IV.BackgroundImage = My.Resources.black_icon2
        Me.btn3IV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IV.FlatAppearance.BorderSize = 0
        Me.btn3IV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IV.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3IV.ForeColor = System.Drawing.Color.Black
        Me.btn3IV.Location = New System.Drawing.Point(439, 465)
        Me.btn3IV.Name = "btn3IV"
        Me.btn3IV.Size = New System.Drawing.Size(100, 55)
        Me.btn3IV.TabIndex = 205
        Me.btn3IV.Text = "確認開立"
        Me.btn3IV.UseVisualStyleBackColor = False
        '
        'txtC09
        '
        Me.txtC09.Location = New System.Drawing.Point(34, 313)
        Me.txtC09.Multiline = True
        Me.txtC09.Name = "txtC09"
        Me.txtC09.Size = New System.Drawing.Size(505, 87)
        Me.txtC09.TabIndex = 208
        '
        'LabelTAX1
        '
        Me.LabelTAX1.BackColor = System.Drawing.Color.Transparent
        Me.LabelTAX1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.LabelTAX1.ForeColor = System.Drawing.Color.Navy
        Me.LabelTAX1.Location = New System.Drawing.Point(439, 89)
        Me.LabelTAX1.Name = "LabelTAX1"
        Me.LabelTAX1.Size = New System.Drawing.Size(82, 24)
        Me.LabelTAX1.TabIndex = 209
        Me.LabelTAX1.Text = "發票日期"
        Me.LabelTAX1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabDayTime
        '
        Me.LabDayTime.BackColor = System.Drawing.Color.Transparent
        Me.LabDayTime.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDayTime.ForeColor = System.Drawing.Color.Black
        Me.LabDayTime.Location = New System.Drawing.Point(8, 62)
        Me.LabDayTime.Name = "LabDayTime"
        Me.LabDayTime.Size = New System.Drawing.Size(101, 24)
        Me.LabDayTime.TabIndex = 421
        Me.LabDayTime.Text = "發票時間"
        Me.LabDayTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_B39
        '
        Me.lbl_B39.AutoSize = True
        Me.lbl_B39.BackColor = System.Drawing.Color.Transparent
        Me.lbl_B39.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lbl_B39.Location = New System.Drawing.Point(205, 272)
        Me.lbl_B39.Name = "lbl_B39"
        Me.lbl_B39.Size = New System.Drawing.Size(119, 23)
        Me.lbl_B39.TabIndex = 422
        Me.lbl_B39.Text = "01234--56789--"
        Me.lbl_B39.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbl_B39.UseCompatibleTextRendering = True
        Me.lbl_B39.Visible = False
        '
        'PrintDocument1
        '
        Me.PrintDocument1.DocumentName = "列印帳單"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.發票機設定ToolStripMenuItem, Me.整批作業ToolStripMenuItem, Me.發票記錄ToolStripMenuItem, Me.無銷售發票ToolStripMenuItem, Me.電子發票取號ToolStripMenuItem, Me.其他功能ToolStripMenuItem, Me.教學ToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(542, 24)
        Me.MenuStrip1.TabIndex = 424
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '發票機設定ToolStripMenuItem
        '
        Me.發票機設定ToolStripMenuItem.Name = "發票機設定ToolStripMenuItem"
        Me.發票機設定ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.發票機設定ToolStripMenuItem.Text = "發票設定"
        '
        '整批作業ToolStripMenuItem
        '
        Me.整批作業ToolStripMenuItem.Name = "整批作業ToolStripMenuItem"
        Me.整批作業ToolStripMenuItem.Size = New System.Drawing.Size(91, 20)
        Me.整批作業ToolStripMenuItem.Text = "發票整批開立"
        '
        '發票記錄ToolStripMenuItem
        '
        Me.發票記錄ToolStripMenuItem.Name = "發票記錄ToolStripMenuItem"
        Me.發票記錄ToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.發票記錄ToolStripMenuItem.Text = "發票明細表"
        '
        '無銷售發票ToolStripMenuItem
        '
        Me.無銷售發票ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.開立發票ToolStripMenuItem, Me.作廢發票ToolStripMenuItem})
        Me.無銷售發票ToolStripMenuItem.Name = "無銷售發票ToolStripMenuItem"
        Me.無銷售發票ToolStripMenuItem.Size = New System.Drawing.Size(79, 20)
        Me.無銷售發票ToolStripMenuItem.Text = "無銷售發票"
        '
        '開立發票ToolStripMenuItem
        '
        Me.開立發票ToolStripMenuItem.Name = "開立發票ToolStripMenuItem"
        Me.開立發票ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.開立發票ToolStripMenuItem.Text = "無銷售開立發票"
        '
        '作廢發票ToolStripMenuItem
        '
        Me.作廢發票ToolStripMenuItem.Name = "作廢發票ToolStripMenuItem"
        Me.作廢發票ToolStripMenuItem.Size = New System.Drawing.Size(158, 22)
        Me.作廢發票ToolStripMenuItem.Text = "無銷售作廢發票"
        '
        '電子發票取號ToolStripMenuItem
        '
        Me.電子發票取號ToolStripMenuItem.Name = "電子發票取號ToolStripMenuItem"
        Me.電子發票取號ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.電子發票取號ToolStripMenuItem.Text = "匯入字軌"
        Me.電子發票取號ToolStripMenuItem.Visible = False
        '
        '其他功能ToolStripMenuItem
        '
        Me.其他功能ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.發票取消開立ToolStripMenuItem, Me.發票取消作廢ToolStripMenuItem})
        Me.其他功能ToolStripMenuItem.Name = "其他功能ToolStripMenuItem"
        Me.其他功能ToolStripMenuItem.Size = New System.Drawing.Size(67, 20)
        Me.其他功能ToolStripMenuItem.Text = "其他功能"
        '
        '發票取消開立ToolStripMenuItem
        '
        Me.發票取消開立ToolStripMenuItem.Name = "發票取消開立ToolStripMenuItem"
        Me.發票取消開立ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.發票取消開立ToolStripMenuItem.Text = "發票取消開立"
        '
        '發票取消作廢ToolStripMenuItem
        '
        Me.發票取消作廢ToolStripMenuItem.Name = "發票取消作廢ToolStripMenuItem"
        Me.發票取消作廢ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.發票取消作廢ToolStripMenuItem.Text = "發票取消作廢"
        '
        '教學ToolStripMenuItem
        '
        Me.教學ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.二聯發票設定ToolStripMenuItem, Me.二聯發票教學ToolStripMenuItem, Me.三聯發票設定ToolStripMenuItem, Me.三聯發票教學ToolStripMenuItem})
        Me.教學ToolStripMenuItem.Name = "教學ToolStripMenuItem"
        Me.教學ToolStripMenuItem.Size = New System.Drawing.Size(43, 20)
        Me.教學ToolStripMenuItem.Text = "教學"
        '
        '二聯發票設定ToolStripMenuItem
        '
        Me.二聯發票設定ToolStripMenuItem.Name = "二聯發票設定ToolStripMenuItem"
        Me.二聯發票設定ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.二聯發票設定ToolStripMenuItem.Text = "二聯發票使用設定"
        '
        '二聯發票教學ToolStripMenuItem
        '
        Me.二聯發票教學ToolStripMenuItem.Name = "二聯發票教學ToolStripMenuItem"
        Me.二聯發票教學ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.二聯發票教學ToolStripMenuItem.Text = "二聯發票開立教學"
        '
        '三聯發票設定ToolStripMenuItem
        '
        Me.三聯發票設定ToolStripMenuItem.Name = "三聯發票設定ToolStripMenuItem"
        Me.三聯發票設定ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.三聯發票設定ToolStripMenuItem.Text = "三聯發票使用設定"
        '
        '三聯發票教學ToolStripMenuItem
        '
        Me.三聯發票教學ToolStripMenuItem.Name = "三聯發票教學ToolStripMenuItem"
        Me.三聯發票教學ToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.三聯發票教學ToolStripMenuItem.Text = "三聯發票開立教學"
        '
        'btnS
        '
        Me.btnS.BackColor = System.Drawing.Color.Transparent
        Me.btnS.BackgroundImage = My.Resources.black_icon2
        Me.btnS.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnS.FlatAppearance.BorderSize = 0
        Me.btnS.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnS.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btnS.ForeColor = System.Drawing.Color.Black
        Me.btnS.Location = New System.Drawing.Point(240, 465)
        Me.btnS.Name = "btnS"
        Me.btnS.Size = New System.Drawing.Size(50, 55)
        Me.btnS.TabIndex = 430
        Me.btnS.Text = "儲值發票"
        Me.btnS.UseVisualStyleBackColor = False
        '
        'TxtC04L
        '
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(127, 125)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L.TabIndex = 431
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "明細"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'LabelC19
        '
        Me.LabelC19.BackColor = System.Drawing.Color.Transparent
        Me.LabelC19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC19.ForeColor = System.Drawing.Color.Black
        Me.LabelC19.Location = New System.Drawing.Point(297, 33)
        Me.LabelC19.Name = "LabelC19"
        Me.LabelC19.Size = New System.Drawing.Size(90, 24)
        Me.LabelC19.TabIndex = 432
        Me.LabelC19.Text = "發票號碼"
        Me.LabelC19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC19
        '
        Me.TxtC19.Location = New System.Drawing.Point(393, 34)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(131, 22)
        Me.TxtC19.TabIndex = 433
        '
        'lblmsg
        '
        Me.lblmsg.BackColor = System.Drawing.Color.Transparent
        Me.lblmsg.Location = New System.Drawing.Point(202, 212)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(158, 19)
        Me.lblmsg.TabIndex = 447
        Me.lblmsg.Text = "電子發票開立中..."
        Me.lblmsg.Visible = False
        '
        'btnprn
        '
        Me.btnprn.BackColor = System.Drawing.Color.Transparent
        Me.btnprn.BackgroundImage = My.Resources.black_icon2
        Me.btnprn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnprn.FlatAppearance.BorderSize = 0
        Me.btnprn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnprn.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprn.ForeColor = System.Drawing.Color.Black
        Me.btnprn.Location = New System.Drawing.Point(377, 403)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(84, 30)
        Me.btnprn.TabIndex = 448
        Me.btnprn.Tag = "A"
        Me.btnprn.Text = "補印副本"
        Me.btnprn.UseVisualStyleBackColor = False
        '
        'CheckBoxprnList
        '
        Me.CheckBoxprnList.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxprnList.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxprnList.Location = New System.Drawing.Point(250, 434)
        Me.CheckBoxprnList.Name = "CheckBoxprnList"
        Me.CheckBoxprnList.Size = New System.Drawing.Size(125, 20)
        Me.CheckBoxprnList.TabIndex = 449
        Me.CheckBoxprnList.Text = "印出發票明細"
        Me.CheckBoxprnList.UseVisualStyleBackColor = False
        '
        'CheckBoxMail
        '
        Me.CheckBoxMail.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMail.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxMail.Location = New System.Drawing.Point(250, 407)
        Me.CheckBoxMail.Name = "CheckBoxMail"
        Me.CheckBoxMail.Size = New System.Drawing.Size(125, 20)
        Me.CheckBoxMail.TabIndex = 450
        Me.CheckBoxMail.Text = "eMail交付客戶"
        Me.CheckBoxMail.UseVisualStyleBackColor = False
        Me.CheckBoxMail.Visible = False
        '
        'LinkLabMail
        '
        Me.LinkLabMail.AutoSize = True
        Me.LinkLabMail.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabMail.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabMail.Location = New System.Drawing.Point(267, 409)
        Me.LinkLabMail.Name = "LinkLabMail"
        Me.LinkLabMail.Size = New System.Drawing.Size(105, 16)
        Me.LinkLabMail.TabIndex = 451
        Me.LinkLabMail.TabStop = True
        Me.LinkLabMail.Text = "EMail交付客戶"
        Me.LinkLabMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn3IV_2
        '
        Me.btn3IV_2.BackColor = System.Drawing.Color.Transparent
        Me.btn3IV_2.BackgroundImage = My.Resources.black_icon2
        Me.btn3IV_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IV_2.FlatAppearance.BorderSize = 0
        Me.btn3IV_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IV_2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btn3IV_2.ForeColor = System.Drawing.Color.Black
        Me.btn3IV_2.Location = New System.Drawing.Point(348, 465)
        Me.btn3IV_2.Name = "btn3IV_2"
        Me.btn3IV_2.Size = New System.Drawing.Size(50, 55)
        Me.btn3IV_2.TabIndex = 452
        Me.btn3IV_2.Text = "載具開立"
        Me.btn3IV_2.UseVisualStyleBackColor = False
        '
        'txtC22
        '
        Me.txtC22.Location = New System.Drawing.Point(571, 120)
        Me.txtC22.Name = "txtC22"
        Me.txtC22.Size = New System.Drawing.Size(131, 22)
        Me.txtC22.TabIndex = 453
        Me.txtC22.Visible = False
        '
        'TxtVoidMsg
        '
        Me.TxtVoidMsg.Location = New System.Drawing.Point(321, 313)
        Me.TxtVoidMsg.Multiline = True
        Me.TxtVoidMsg.Name = "TxtVoidMsg"
        Me.TxtVoidMsg.Size = New System.Drawing.Size(200, 87)
        Me.TxtVoidMsg.TabIndex = 455
        Me.TxtVoidMsg.Visible = False
        '
        'LabVoid
        '
        Me.LabVoid.BackColor = System.Drawing.Color.Transparent
        Me.LabVoid.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabVoid.ForeColor = System.Drawing.Color.Black
        Me.LabVoid.Location = New System.Drawing.Point(295, 313)
        Me.LabVoid.Name = "LabVoid"
        Me.LabVoid.Size = New System.Drawing.Size(23, 86)
        Me.LabVoid.TabIndex = 454
        Me.LabVoid.Text = "作廢原因"
        Me.LabVoid.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LabVoid.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(7, 313)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(23, 86)
        Me.Label4.TabIndex = 207
        Me.Label4.Text = "發票備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(401, 465)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(36, 55)
        Me.Button1.TabIndex = 456
        Me.Button1.Text = "手開"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'btnmail
        '
        Me.btnmail.BackColor = System.Drawing.Color.Transparent
        Me.btnmail.BackgroundImage = My.Resources.black_icon2
        Me.btnmail.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnmail.FlatAppearance.BorderSize = 0
        Me.btnmail.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnmail.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnmail.ForeColor = System.Drawing.Color.Black
        Me.btnmail.Location = New System.Drawing.Point(467, 403)
        Me.btnmail.Name = "btnmail"
        Me.btnmail.Size = New System.Drawing.Size(72, 30)
        Me.btnmail.TabIndex = 457
        Me.btnmail.Tag = "B"
        Me.btnmail.Text = "補寄"
        Me.btnmail.UseVisualStyleBackColor = False
        '
        'btnprn2
        '
        Me.btnprn2.BackColor = System.Drawing.Color.Transparent
        Me.btnprn2.BackgroundImage = My.Resources.black_icon2
        Me.btnprn2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnprn2.FlatAppearance.BorderSize = 0
        Me.btnprn2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnprn2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprn2.ForeColor = System.Drawing.Color.Black
        Me.btnprn2.Location = New System.Drawing.Point(377, 434)
        Me.btnprn2.Name = "btnprn2"
        Me.btnprn2.Size = New System.Drawing.Size(84, 30)
        Me.btnprn2.TabIndex = 458
        Me.btnprn2.Tag = "C"
        Me.btnprn2.Text = "紙本列印"
        Me.btnprn2.UseVisualStyleBackColor = False
        '
        'btn3IVRet
        '
        Me.btn3IVRet.BackColor = System.Drawing.Color.Transparent
        Me.btn3IVRet.BackgroundImage = My.Resources.black_icon2
        Me.btn3IVRet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IVRet.FlatAppearance.BorderSize = 0
        Me.btn3IVRet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IVRet.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3IVRet.ForeColor = System.Drawing.Color.Black
        Me.btn3IVRet.Location = New System.Drawing.Point(298, 525)
        Me.btn3IVRet.Name = "btn3IVRet"
        Me.btn3IVRet.Size = New System.Drawing.Size(141, 55)
        Me.btn3IVRet.TabIndex = 459
        Me.btn3IVRet.Text = "折讓"
        Me.btn3IVRet.UseVisualStyleBackColor = False
        Me.btn3IVRet.Visible = False
        '
        'lbldiscount
        '
        Me.lbldiscount.BackColor = System.Drawing.Color.Transparent
        Me.lbldiscount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbldiscount.ForeColor = System.Drawing.Color.Black
        Me.lbldiscount.Location = New System.Drawing.Point(127, 500)
        Me.lbldiscount.Name = "lbldiscount"
        Me.lbldiscount.Size = New System.Drawing.Size(95, 24)
        Me.lbldiscount.TabIndex = 461
        Me.lbldiscount.Text = "0"
        Me.lbldiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbldiscount.Visible = False
        '
        'Labdiscount
        '
        Me.Labdiscount.BackColor = System.Drawing.Color.Transparent
        Me.Labdiscount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labdiscount.ForeColor = System.Drawing.Color.Black
        Me.Labdiscount.Location = New System.Drawing.Point(14, 500)
        Me.Labdiscount.Name = "Labdiscount"
        Me.Labdiscount.Size = New System.Drawing.Size(95, 24)
        Me.Labdiscount.TabIndex = 460
        Me.Labdiscount.Text = "折讓金額："
        Me.Labdiscount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Labdiscount.Visible = False
        '
        'btn3IVRetPrn
        '
        Me.btn3IVRetPrn.BackColor = System.Drawing.Color.Transparent
        Me.btn3IVRetPrn.BackgroundImage = My.Resources.black_icon2
        Me.btn3IVRetPrn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IVRetPrn.FlatAppearance.BorderSize = 0
        Me.btn3IVRetPrn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IVRetPrn.Font = New System.Drawing.Font("微軟正黑體", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btn3IVRetPrn.ForeColor = System.Drawing.Color.Black
        Me.btn3IVRetPrn.Location = New System.Drawing.Point(467, 434)
        Me.btn3IVRetPrn.Name = "btn3IVRetPrn"
        Me.btn3IVRetPrn.Size = New System.Drawing.Size(72, 30)
        Me.btn3IVRetPrn.TabIndex = 462
        Me.btn3IVRetPrn.Tag = "B"
        Me.btn3IVRetPrn.Text = "折讓證明"
        Me.btn3IVRetPrn.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton1.Location = New System.Drawing.Point(323, 64)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton1.TabIndex = 463
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "正常開立"
        Me.RadioButton1.UseVisualStyleBackColor = False
        Me.RadioButton1.UseWaitCursor = True
        Me.RadioButton1.Visible = False
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.BackColor = System.Drawing.Color.Transparent
        Me.RadioButton2.Location = New System.Drawing.Point(431, 64)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(90, 20)
        Me.RadioButton2.TabIndex = 464
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "額外開立"
        Me.RadioButton2.UseVisualStyleBackColor = False
        Me.RadioButton2.UseWaitCursor = True
        Me.RadioButton2.Visible = False
        '
        'LinkAdd
        '
        Me.LinkAdd.AutoSize = True
        Me.LinkAdd.BackColor = System.Drawing.Color.Transparent
        Me.LinkAdd.LinkColor = System.Drawing.Color.Navy
        Me.LinkAdd.Location = New System.Drawing.Point(206, 125)
        Me.LinkAdd.Name = "LinkAdd"
        Me.LinkAdd.Size = New System.Drawing.Size(40, 16)
        Me.LinkAdd.TabIndex = 465
        Me.LinkAdd.TabStop = True
        Me.LinkAdd.Text = "新增"
        Me.LinkAdd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkAdd.Visible = False
        '
        'LinkDel
        '
        Me.LinkDel.AutoSize = True
        Me.LinkDel.BackColor = System.Drawing.Color.Transparent
        Me.LinkDel.LinkColor = System.Drawing.Color.Navy
        Me.LinkDel.Location = New System.Drawing.Point(245, 125)
        Me.LinkDel.Name = "LinkDel"
        Me.LinkDel.Size = New System.Drawing.Size(40, 16)
        Me.LinkDel.TabIndex = 466
        Me.LinkDel.TabStop = True
        Me.LinkDel.Text = "刪除"
        Me.LinkDel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LinkDel.Visible = False
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(543, 121)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(535, 186)
        Me.DataGridView2.TabIndex = 467
        '
        'btn3IV_3
        '
        Me.btn3IV_3.BackColor = System.Drawing.Color.Transparent
        Me.btn3IV_3.BackgroundImage = My.Resources.black_icon2
        Me.btn3IV_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IV_3.FlatAppearance.BorderSize = 0
        Me.btn3IV_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IV_3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btn3IV_3.ForeColor = System.Drawing.Color.Black
        Me.btn3IV_3.Location = New System.Drawing.Point(294, 465)
        Me.btn3IV_3.Name = "btn3IV_3"
        Me.btn3IV_3.Size = New System.Drawing.Size(50, 55)
        Me.btn3IV_3.TabIndex = 468
        Me.btn3IV_3.Text = "會員載具"
        Me.btn3IV_3.UseVisualStyleBackColor = False
        '
        'frmDSInvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(542, 546)
        Me.Controls.Add(Me.btn3IV_3)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.LinkDel)
        Me.Controls.Add(Me.LinkAdd)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.btn3IVRetPrn)
        Me.Controls.Add(Me.lbldiscount)
        Me.Controls.Add(Me.Labdiscount)
        Me.Controls.Add(Me.btn3IVRet)
        Me.Controls.Add(Me.btn3IV)
        Me.Controls.Add(Me.btnprn2)
        Me.Controls.Add(Me.btnmail)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.txtC09)
        Me.Controls.Add(Me.TxtVoidMsg)
        Me.Controls.Add(Me.LabVoid)
        Me.Controls.Add(Me.txtC22)
        Me.Controls.Add(Me.btn3IV_2)
        Me.Controls.Add(Me.LinkLabMail)
        Me.Controls.Add(Me.CheckBoxMail)
        Me.Controls.Add(Me.CheckBoxprnList)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.TxtC19)
        Me.Controls.Add(Me.LabelC19)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.LabDayTime)
        Me.Controls.Add(Me.LabelTAX1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lbltotal)
        Me.Controls.Add(Me.lblC07)
        Me.Controls.Add(Me.lblC06)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtC12)
        Me.Controls.Add(Me.txtC01)
        Me.Controls.Add(Me.txtC03)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.btnS)
        Me.Controls.Add(Me.btnprn)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDSInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "開立發票"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtC03 As System.Windows.Forms.TextBox
    Friend WithEvents txtC01 As System.Windows.Forms.TextBox
    Friend WithEvents txtC12 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblC06 As System.Windows.Forms.Label
    Friend WithEvents lblC07 As System.Windows.Forms.Label
    Friend WithEvents lbltotal As System.Windows.Forms.Label
    Friend WithEvents btn3IV As System.Windows.Forms.Button
    Friend WithEvents txtC09 As System.Windows.Forms.TextBox
    Friend WithEvents LabelTAX1 As System.Windows.Forms.Label
    Public WithEvents LabDayTime As System.Windows.Forms.Label
    Public WithEvents lbl_B39 As System.Windows.Forms.Label
    Friend WithEvents PrintDocument1 As System.Drawing.Printing.PrintDocument
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 發票機設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 整批作業ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 發票記錄ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 教學ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 二聯發票設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 二聯發票教學ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 三聯發票設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 三聯發票教學ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnS As System.Windows.Forms.Button
    Friend WithEvents TxtC04L As System.Windows.Forms.LinkLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents LabelC19 As System.Windows.Forms.Label
    Friend WithEvents TxtC19 As System.Windows.Forms.TextBox
    Friend WithEvents lblmsg As System.Windows.Forms.Label
    Friend WithEvents btnprn As System.Windows.Forms.Button
    Friend WithEvents CheckBoxprnList As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxMail As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabMail As System.Windows.Forms.LinkLabel
    Friend WithEvents btn3IV_2 As System.Windows.Forms.Button
    Friend WithEvents txtC22 As System.Windows.Forms.TextBox
    Friend WithEvents TxtVoidMsg As System.Windows.Forms.TextBox
    Friend WithEvents LabVoid As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnmail As System.Windows.Forms.Button
    Friend WithEvents btnprn2 As System.Windows.Forms.Button
    Friend WithEvents btn3IVRet As System.Windows.Forms.Button
    Friend WithEvents lbldiscount As System.Windows.Forms.Label
    Friend WithEvents Labdiscount As System.Windows.Forms.Label
    Friend WithEvents btn3IVRetPrn As System.Windows.Forms.Button
    Friend WithEvents 無銷售發票ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 開立發票ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 作廢發票ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 電子發票取號ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 其他功能ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 發票取消開立ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 發票取消作廢ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents LinkAdd As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkDel As System.Windows.Forms.LinkLabel
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents btn3IV_3 As System.Windows.Forms.Button
End Class
