Partial Class frmDSInvoiceSaveM
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label1 = New System.Windows.Forms.Label()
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
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtC09 = New System.Windows.Forms.TextBox()
        Me.LabDayTime = New System.Windows.Forms.Label()
        Me.lbl_B39 = New System.Windows.Forms.Label()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboC164 = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtC310 = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.lblstate = New System.Windows.Forms.Label()
        Me.TxtC04L = New System.Windows.Forms.LinkLabel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.TxtC19 = New System.Windows.Forms.TextBox()
        Me.LabelC19 = New System.Windows.Forms.Label()
        Me.btnprn = New System.Windows.Forms.Button()
        Me.lblmsg = New System.Windows.Forms.Label()
        Me.CheckBoxprnList = New System.Windows.Forms.CheckBox()
        Me.CheckBoxMail = New System.Windows.Forms.CheckBox()
        Me.LinkLabMail = New System.Windows.Forms.LinkLabel()
        Me.btn3IV_2 = New System.Windows.Forms.Button()
        Me.txtC22 = New System.Windows.Forms.TextBox()
        Me.btn3IV_3 = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        'Label1
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(15, 156)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(101, 24)
        Me.Label1.TabIndex = 174
        Me.Label1.Text = "買受人名稱"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC02
        Me.TxtC02.Location = New System.Drawing.Point(122, 157)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(305, 22)
        Me.TxtC02.TabIndex = 173
        'DataGridView1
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
        Me.DataGridView1.Location = New System.Drawing.Point(4, 186)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(517, 109)
        Me.DataGridView1.TabIndex = 175
        'Label2
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(15, 97)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 24)
        Me.Label2.TabIndex = 176
        Me.Label2.Text = "統一編號"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtC03
        Me.txtC03.Location = New System.Drawing.Point(122, 98)
        Me.txtC03.Name = "txtC03"
        Me.txtC03.Size = New System.Drawing.Size(131, 22)
        Me.txtC03.TabIndex = 177
        'txtC01
        Me.txtC01.Location = New System.Drawing.Point(122, 127)
        Me.txtC01.Name = "txtC01"
        Me.txtC01.Size = New System.Drawing.Size(80, 22)
        Me.txtC01.TabIndex = 179
        'txtC12
        Me.txtC12.Location = New System.Drawing.Point(205, 127)
        Me.txtC12.Name = "txtC12"
        Me.txtC12.Size = New System.Drawing.Size(75, 22)
        Me.txtC12.TabIndex = 181
        'Label5
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(14, 403)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(95, 24)
        Me.Label5.TabIndex = 182
        Me.Label5.Text = "銷售額："
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label6
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(14, 436)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(95, 24)
        Me.Label6.TabIndex = 183
        Me.Label6.Text = "營業稅："
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'Label7
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(14, 469)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(95, 24)
        Me.Label7.TabIndex = 184
        Me.Label7.Text = "含稅總計："
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblC06
        Me.lblC06.BackColor = System.Drawing.Color.Transparent
        Me.lblC06.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC06.ForeColor = System.Drawing.Color.Black
        Me.lblC06.Location = New System.Drawing.Point(127, 403)
        Me.lblC06.Name = "lblC06"
        Me.lblC06.Size = New System.Drawing.Size(95, 24)
        Me.lblC06.TabIndex = 185
        Me.lblC06.Text = "0"
        Me.lblC06.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblC07
        Me.lblC07.BackColor = System.Drawing.Color.Transparent
        Me.lblC07.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblC07.ForeColor = System.Drawing.Color.Black
        Me.lblC07.Location = New System.Drawing.Point(127, 436)
        Me.lblC07.Name = "lblC07"
        Me.lblC07.Size = New System.Drawing.Size(95, 24)
        Me.lblC07.TabIndex = 186
        Me.lblC07.Text = "0"
        Me.lblC07.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lbltotal
        Me.lbltotal.BackColor = System.Drawing.Color.Transparent
        Me.lbltotal.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltotal.ForeColor = System.Drawing.Color.Black
        Me.lbltotal.Location = New System.Drawing.Point(127, 469)
        Me.lbltotal.Name = "lbltotal"
        Me.lbltotal.Size = New System.Drawing.Size(95, 24)
        Me.lbltotal.TabIndex = 187
        Me.lbltotal.Text = "0"
        Me.lbltotal.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btn3IV
        Me.btn3IV.BackColor = System.Drawing.Color.Transparent
        Me.btn3IV.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btn3IV.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IV.FlatAppearance.BorderSize = 0
        Me.btn3IV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IV.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn3IV.ForeColor = System.Drawing.Color.Black
        Me.btn3IV.Location = New System.Drawing.Point(409, 451)
        Me.btn3IV.Name = "btn3IV"
        Me.btn3IV.Size = New System.Drawing.Size(105, 56)
        Me.btn3IV.TabIndex = 205
        Me.btn3IV.Text = "確認開立"
        Me.btn3IV.UseVisualStyleBackColor = False
        'Label4
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(30, 300)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 24)
        Me.Label4.TabIndex = 207
        Me.Label4.Text = "發票備註"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtC09
        Me.txtC09.Location = New System.Drawing.Point(115, 302)
        Me.txtC09.Multiline = True
        Me.txtC09.Name = "txtC09"
        Me.txtC09.Size = New System.Drawing.Size(406, 87)
        Me.txtC09.TabIndex = 208
        'LabDayTime
        Me.LabDayTime.BackColor = System.Drawing.Color.Transparent
        Me.LabDayTime.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabDayTime.ForeColor = System.Drawing.Color.Black
        Me.LabDayTime.Location = New System.Drawing.Point(15, 126)
        Me.LabDayTime.Name = "LabDayTime"
        Me.LabDayTime.Size = New System.Drawing.Size(101, 24)
        Me.LabDayTime.TabIndex = 421
        Me.LabDayTime.Text = "發票時間"
        Me.LabDayTime.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lbl_B39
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
        'PrintDocument1
        Me.PrintDocument1.DocumentName = "列印帳單"
        'GroupBox1
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboC164)
        Me.GroupBox1.Controls.Add(Me.Label15)
        Me.GroupBox1.Controls.Add(Me.txtC310)
        Me.GroupBox1.Controls.Add(Me.Label14)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(16, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(500, 73)
        Me.GroupBox1.TabIndex = 430
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "儲值發票設定"
        'ComboC164
        Me.ComboC164.FormattingEnabled = True
        Me.ComboC164.Location = New System.Drawing.Point(68, 30)
        Me.ComboC164.Name = "ComboC164"
        Me.ComboC164.Size = New System.Drawing.Size(95, 24)
        Me.ComboC164.TabIndex = 433
        'Label15
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.Location = New System.Drawing.Point(6, 28)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(56, 24)
        Me.Label15.TabIndex = 432
        Me.Label15.Text = "金額"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'txtC310
        Me.txtC310.Location = New System.Drawing.Point(259, 32)
        Me.txtC310.Name = "txtC310"
        Me.txtC310.Size = New System.Drawing.Size(220, 22)
        Me.txtC310.TabIndex = 431
        'Label14
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Location = New System.Drawing.Point(169, 31)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(84, 24)
        Me.Label14.TabIndex = 430
        Me.Label14.Text = "項目名稱"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'lblstate
        Me.lblstate.BackColor = System.Drawing.Color.Transparent
        Me.lblstate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.lblstate.ForeColor = System.Drawing.Color.Navy
        Me.lblstate.Location = New System.Drawing.Point(286, 126)
        Me.lblstate.Name = "lblstate"
        Me.lblstate.Size = New System.Drawing.Size(82, 24)
        Me.lblstate.TabIndex = 435
        Me.lblstate.Text = "未開立"
        Me.lblstate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'TxtC04L
        Me.TxtC04L.AutoSize = True
        Me.TxtC04L.BackColor = System.Drawing.Color.Transparent
        Me.TxtC04L.LinkColor = System.Drawing.Color.Navy
        Me.TxtC04L.Location = New System.Drawing.Point(112, 191)
        Me.TxtC04L.Name = "TxtC04L"
        Me.TxtC04L.Size = New System.Drawing.Size(40, 16)
        Me.TxtC04L.TabIndex = 437
        Me.TxtC04L.TabStop = True
        Me.TxtC04L.Text = "明細"
        Me.TxtC04L.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'Timer1
        Me.Timer1.Interval = 1000
        'TxtC19
        Me.TxtC19.Location = New System.Drawing.Point(351, 98)
        Me.TxtC19.Name = "TxtC19"
        Me.TxtC19.Size = New System.Drawing.Size(131, 22)
        Me.TxtC19.TabIndex = 439
        'LabelC19
        Me.LabelC19.BackColor = System.Drawing.Color.Transparent
        Me.LabelC19.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelC19.ForeColor = System.Drawing.Color.Black
        Me.LabelC19.Location = New System.Drawing.Point(255, 97)
        Me.LabelC19.Name = "LabelC19"
        Me.LabelC19.Size = New System.Drawing.Size(90, 24)
        Me.LabelC19.TabIndex = 438
        Me.LabelC19.Text = "發票號碼"
        Me.LabelC19.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'btnprn
        Me.btnprn.BackColor = System.Drawing.Color.Transparent
        Me.btnprn.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnprn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnprn.FlatAppearance.BorderSize = 0
        Me.btnprn.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnprn.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnprn.ForeColor = System.Drawing.Color.Black
        Me.btnprn.Location = New System.Drawing.Point(409, 394)
        Me.btnprn.Name = "btnprn"
        Me.btnprn.Size = New System.Drawing.Size(105, 33)
        Me.btnprn.TabIndex = 449
        Me.btnprn.Text = "補印"
        Me.btnprn.UseVisualStyleBackColor = False
        'lblmsg
        Me.lblmsg.BackColor = System.Drawing.Color.Transparent
        Me.lblmsg.Location = New System.Drawing.Point(187, 208)
        Me.lblmsg.Name = "lblmsg"
        Me.lblmsg.Size = New System.Drawing.Size(158, 19)
        Me.lblmsg.TabIndex = 450
        Me.lblmsg.Text = "電子發票開立中..."
        Me.lblmsg.Visible = False
        'CheckBoxprnList
        Me.CheckBoxprnList.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxprnList.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxprnList.Location = New System.Drawing.Point(280, 423)
        Me.CheckBoxprnList.Name = "CheckBoxprnList"
        Me.CheckBoxprnList.Size = New System.Drawing.Size(125, 20)
        Me.CheckBoxprnList.TabIndex = 451
        Me.CheckBoxprnList.Text = "印出發票明細"
        Me.CheckBoxprnList.UseVisualStyleBackColor = False
        'CheckBoxMail
        Me.CheckBoxMail.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxMail.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxMail.Location = New System.Drawing.Point(280, 398)
        Me.CheckBoxMail.Name = "CheckBoxMail"
        Me.CheckBoxMail.Size = New System.Drawing.Size(125, 20)
        Me.CheckBoxMail.TabIndex = 452
        Me.CheckBoxMail.Text = "eMail交付客戶"
        Me.CheckBoxMail.UseVisualStyleBackColor = False
        'LinkLabMail
        Me.LinkLabMail.AutoSize = True
        Me.LinkLabMail.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabMail.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabMail.Location = New System.Drawing.Point(296, 398)
        Me.LinkLabMail.Name = "LinkLabMail"
        Me.LinkLabMail.Size = New System.Drawing.Size(103, 16)
        Me.LinkLabMail.TabIndex = 453
        Me.LinkLabMail.TabStop = True
        Me.LinkLabMail.Text = "eMail交付客戶"
        Me.LinkLabMail.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'btn3IV_2
        Me.btn3IV_2.BackColor = System.Drawing.Color.Transparent
        Me.btn3IV_2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btn3IV_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IV_2.FlatAppearance.BorderSize = 0
        Me.btn3IV_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IV_2.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btn3IV_2.ForeColor = System.Drawing.Color.Black
        Me.btn3IV_2.Location = New System.Drawing.Point(341, 451)
        Me.btn3IV_2.Name = "btn3IV_2"
        Me.btn3IV_2.Size = New System.Drawing.Size(62, 56)
        Me.btn3IV_2.TabIndex = 454
        Me.btn3IV_2.Text = "載具開立"
        Me.btn3IV_2.UseVisualStyleBackColor = False
        'txtC22
        Me.txtC22.Location = New System.Drawing.Point(386, 126)
        Me.txtC22.Name = "txtC22"
        Me.txtC22.Size = New System.Drawing.Size(131, 22)
        Me.txtC22.TabIndex = 455
        Me.txtC22.Visible = False
        'btn3IV_3
        Me.btn3IV_3.BackColor = System.Drawing.Color.Transparent
        Me.btn3IV_3.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btn3IV_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn3IV_3.FlatAppearance.BorderSize = 0
        Me.btn3IV_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btn3IV_3.Font = New System.Drawing.Font("微軟正黑體", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.btn3IV_3.ForeColor = System.Drawing.Color.Black
        Me.btn3IV_3.Location = New System.Drawing.Point(274, 451)
        Me.btn3IV_3.Name = "btn3IV_3"
        Me.btn3IV_3.Size = New System.Drawing.Size(62, 56)
        Me.btn3IV_3.TabIndex = 469
        Me.btn3IV_3.Text = "會員載具"
        Me.btn3IV_3.UseVisualStyleBackColor = False
        'frmDSInvoiceSaveM
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(529, 513)
        Me.Controls.Add(Me.btn3IV_3)
        Me.Controls.Add(Me.txtC22)
        Me.Controls.Add(Me.btn3IV_2)
        Me.Controls.Add(Me.LinkLabMail)
        Me.Controls.Add(Me.CheckBoxMail)
        Me.Controls.Add(Me.CheckBoxprnList)
        Me.Controls.Add(Me.lblmsg)
        Me.Controls.Add(Me.btnprn)
        Me.Controls.Add(Me.TxtC19)
        Me.Controls.Add(Me.LabelC19)
        Me.Controls.Add(Me.TxtC04L)
        Me.Controls.Add(Me.lblstate)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lbl_B39)
        Me.Controls.Add(Me.LabDayTime)
        Me.Controls.Add(Me.txtC09)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.btn3IV)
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
        Me.Controls.Add(Me.Label1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDSInvoiceSaveM"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "儲值發票"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtC03 As System.Windows.Forms.TextBox
    Friend WithEvents txtC01 As System.Windows.Forms.TextBox
    Friend WithEvents txtC12 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label

End Class
