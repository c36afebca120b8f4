<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemQuest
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.TxtC01 = New System.Windows.Forms.TextBox()
        Me.ComboC04 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblcount = New System.Windows.Forms.Label()
        Me.Panelx = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox2X = New System.Windows.Forms.TextBox()
        Me.TextBox1X = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBox1X = New System.Windows.Forms.ComboBox()
        Me.Labelshow1 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboC137 = New System.Windows.Forms.ComboBox()
        Me.ComboC35 = New System.Windows.Forms.ComboBox()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.linkToExcel = New System.Windows.Forms.LinkLabel()
        Me.lblOut = New System.Windows.Forms.Label()
        Me.ckStore = New System.Windows.Forms.CheckBox()
        Me.CheckBoxSHO_H = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.ComboBox_ckStore = New System.Windows.Forms.ComboBox()
        Me.linkToBarcode = New System.Windows.Forms.LinkLabel()
        Me.CheckBoxP = New System.Windows.Forms.CheckBox()
        Me.CheckBoxTOP500 = New System.Windows.Forms.CheckBox()
        Me.LinkLabel_OD = New System.Windows.Forms.LinkLabel()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.linkToLab = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panelx.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(248, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(91, 23)
        Me.Label1.TabIndex = 173
        Me.Label1.Text = "關鍵字<┘"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(525, 10)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 23)
        Me.Label9.TabIndex = 171
        Me.Label9.Text = "條碼<┘"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC30
        '
        Me.TxtC30.ForeColor = System.Drawing.Color.Black
        Me.TxtC30.Location = New System.Drawing.Point(600, 10)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(129, 22)
        Me.TxtC30.TabIndex = 175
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
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(1, 133)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(300, 256)
        Me.DataGridView1.TabIndex = 180
        '
        'G1Image
        '
        Me.G1Image.HeaderText = "G1Image"
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        Me.G1Image.ReadOnly = True
        '
        'TxtC01
        '
        Me.TxtC01.ForeColor = System.Drawing.Color.Black
        Me.TxtC01.Location = New System.Drawing.Point(342, 10)
        Me.TxtC01.Name = "TxtC01"
        Me.TxtC01.Size = New System.Drawing.Size(179, 22)
        Me.TxtC01.TabIndex = 174
        '
        'ComboC04
        '
        Me.ComboC04.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC04.ForeColor = System.Drawing.Color.Black
        Me.ComboC04.FormattingEnabled = True
        Me.ComboC04.Location = New System.Drawing.Point(90, 9)
        Me.ComboC04.Name = "ComboC04"
        Me.ComboC04.Size = New System.Drawing.Size(158, 24)
        Me.ComboC04.TabIndex = 169
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(2, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(79, 23)
        Me.Label8.TabIndex = 168
        Me.Label8.Text = "商品類別"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox1
        '
        Me.CheckBox1.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBox1.ForeColor = System.Drawing.Color.Black
        Me.CheckBox1.Location = New System.Drawing.Point(214, 415)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(102, 23)
        Me.CheckBox1.TabIndex = 177
        Me.CheckBox1.Text = "讀取圖片"
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox1.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(2, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 23)
        Me.Label2.TabIndex = 425
        Me.Label2.Text = "廠商"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(90, 41)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(158, 22)
        Me.TxtC02.TabIndex = 176
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(126, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(429, 24)
        Me.Label3.TabIndex = 429
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblcount
        '
        Me.lblcount.BackColor = System.Drawing.Color.Transparent
        Me.lblcount.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblcount.ForeColor = System.Drawing.Color.Black
        Me.lblcount.Location = New System.Drawing.Point(474, 106)
        Me.lblcount.Name = "lblcount"
        Me.lblcount.Size = New System.Drawing.Size(386, 20)
        Me.lblcount.TabIndex = 430
        Me.lblcount.Text = "有效商品總數0筆；查詢資料0筆"
        Me.lblcount.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Panelx
        '
        Me.Panelx.BackColor = System.Drawing.Color.Transparent
        Me.Panelx.Controls.Add(Me.Label5)
        Me.Panelx.Controls.Add(Me.Label4)
        Me.Panelx.Controls.Add(Me.TextBox2X)
        Me.Panelx.Controls.Add(Me.TextBox1X)
        Me.Panelx.Controls.Add(Me.Label6)
        Me.Panelx.Controls.Add(Me.ComboBox1X)
        Me.Panelx.ForeColor = System.Drawing.Color.Black
        Me.Panelx.Location = New System.Drawing.Point(249, 36)
        Me.Panelx.Name = "Panelx"
        Me.Panelx.Size = New System.Drawing.Size(389, 35)
        Me.Panelx.TabIndex = 431
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(270, 6)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(19, 23)
        Me.Label5.TabIndex = 433
        Me.Label5.Text = "~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(355, 6)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 23)
        Me.Label4.TabIndex = 432
        Me.Label4.Text = "<┘"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox2X
        '
        Me.TextBox2X.Location = New System.Drawing.Point(295, 6)
        Me.TextBox2X.Name = "TextBox2X"
        Me.TextBox2X.Size = New System.Drawing.Size(55, 22)
        Me.TextBox2X.TabIndex = 178
        '
        'TextBox1X
        '
        Me.TextBox1X.Location = New System.Drawing.Point(210, 6)
        Me.TextBox1X.Name = "TextBox1X"
        Me.TextBox1X.Size = New System.Drawing.Size(55, 22)
        Me.TextBox1X.TabIndex = 177
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 7)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 23)
        Me.Label6.TabIndex = 432
        Me.Label6.Text = "規格"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox1X
        '
        Me.ComboBox1X.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1X.FormattingEnabled = True
        Me.ComboBox1X.Location = New System.Drawing.Point(55, 5)
        Me.ComboBox1X.Name = "ComboBox1X"
        Me.ComboBox1X.Size = New System.Drawing.Size(152, 24)
        Me.ComboBox1X.TabIndex = 170
        '
        'Labelshow1
        '
        Me.Labelshow1.BackColor = System.Drawing.Color.Transparent
        Me.Labelshow1.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelshow1.ForeColor = System.Drawing.Color.DarkRed
        Me.Labelshow1.Location = New System.Drawing.Point(2, 106)
        Me.Labelshow1.Name = "Labelshow1"
        Me.Labelshow1.Size = New System.Drawing.Size(455, 20)
        Me.Labelshow1.TabIndex = 432
        Me.Labelshow1.Text = "任意列快擊2下，回主畫面"
        Me.Labelshow1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(767, 42)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 23)
        Me.Label7.TabIndex = 433
        Me.Label7.Text = "排序"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC137
        '
        Me.ComboC137.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC137.ForeColor = System.Drawing.Color.Black
        Me.ComboC137.FormattingEnabled = True
        Me.ComboC137.Location = New System.Drawing.Point(814, 40)
        Me.ComboC137.Name = "ComboC137"
        Me.ComboC137.Size = New System.Drawing.Size(144, 24)
        Me.ComboC137.TabIndex = 434
        '
        'ComboC35
        '
        Me.ComboC35.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC35.ForeColor = System.Drawing.Color.Black
        Me.ComboC35.FormattingEnabled = True
        Me.ComboC35.Location = New System.Drawing.Point(863, 8)
        Me.ComboC35.Name = "ComboC35"
        Me.ComboC35.Size = New System.Drawing.Size(95, 24)
        Me.ComboC35.TabIndex = 435
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.Transparent
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(333, 275)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 455
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'linkToExcel
        '
        Me.linkToExcel.BackColor = System.Drawing.Color.Transparent
        Me.linkToExcel.ForeColor = System.Drawing.Color.Black
        Me.linkToExcel.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.linkToExcel.Location = New System.Drawing.Point(4, 76)
        Me.linkToExcel.Name = "linkToExcel"
        Me.linkToExcel.Size = New System.Drawing.Size(44, 20)
        Me.linkToExcel.TabIndex = 551
        Me.linkToExcel.TabStop = True
        Me.linkToExcel.Text = "匯出"
        Me.linkToExcel.Visible = False
        '
        'lblOut
        '
        Me.lblOut.BackColor = System.Drawing.Color.Transparent
        Me.lblOut.ForeColor = System.Drawing.Color.Black
        Me.lblOut.Location = New System.Drawing.Point(333, 247)
        Me.lblOut.Name = "lblOut"
        Me.lblOut.Size = New System.Drawing.Size(124, 19)
        Me.lblOut.TabIndex = 552
        Me.lblOut.Text = "資料匯出中..."
        Me.lblOut.Visible = False
        '
        'ckStore
        '
        Me.ckStore.BackColor = System.Drawing.Color.Transparent
        Me.ckStore.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ckStore.ForeColor = System.Drawing.Color.Black
        Me.ckStore.Location = New System.Drawing.Point(796, 74)
        Me.ckStore.Name = "ckStore"
        Me.ckStore.Size = New System.Drawing.Size(91, 22)
        Me.ckStore.TabIndex = 553
        Me.ckStore.TabStop = False
        Me.ckStore.UseVisualStyleBackColor = False
        '
        'CheckBoxSHO_H
        '
        Me.CheckBoxSHO_H.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxSHO_H.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBoxSHO_H.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxSHO_H.Location = New System.Drawing.Point(648, 78)
        Me.CheckBoxSHO_H.Name = "CheckBoxSHO_H"
        Me.CheckBoxSHO_H.Size = New System.Drawing.Size(141, 22)
        Me.CheckBoxSHO_H.TabIndex = 910
        Me.CheckBoxSHO_H.TabStop = False
        Me.CheckBoxSHO_H.Text = "各據點狀況"
        Me.CheckBoxSHO_H.UseVisualStyleBackColor = False
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.Black
        Me.Label10.Location = New System.Drawing.Point(811, 10)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(46, 23)
        Me.Label10.TabIndex = 911
        Me.Label10.Text = "狀態"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_ckStore
        '
        Me.ComboBox_ckStore.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ckStore.ForeColor = System.Drawing.Color.Black
        Me.ComboBox_ckStore.FormattingEnabled = True
        Me.ComboBox_ckStore.Location = New System.Drawing.Point(814, 73)
        Me.ComboBox_ckStore.Name = "ComboBox_ckStore"
        Me.ComboBox_ckStore.Size = New System.Drawing.Size(144, 24)
        Me.ComboBox_ckStore.TabIndex = 912
        '
        'linkToBarcode
        '
        Me.linkToBarcode.BackColor = System.Drawing.Color.Transparent
        Me.linkToBarcode.ForeColor = System.Drawing.Color.Black
        Me.linkToBarcode.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.linkToBarcode.Location = New System.Drawing.Point(44, 76)
        Me.linkToBarcode.Name = "linkToBarcode"
        Me.linkToBarcode.Size = New System.Drawing.Size(44, 20)
        Me.linkToBarcode.TabIndex = 913
        Me.linkToBarcode.TabStop = True
        Me.linkToBarcode.Text = "條碼"
        Me.linkToBarcode.Visible = False
        '
        'CheckBoxP
        '
        Me.CheckBoxP.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxP.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBoxP.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxP.Location = New System.Drawing.Point(563, 79)
        Me.CheckBoxP.Name = "CheckBoxP"
        Me.CheckBoxP.Size = New System.Drawing.Size(79, 22)
        Me.CheckBoxP.TabIndex = 914
        Me.CheckBoxP.TabStop = False
        Me.CheckBoxP.Text = "售價表"
        Me.CheckBoxP.UseVisualStyleBackColor = False
        '
        'CheckBoxTOP500
        '
        Me.CheckBoxTOP500.AutoSize = True
        Me.CheckBoxTOP500.BackColor = System.Drawing.Color.Transparent
        Me.CheckBoxTOP500.Checked = True
        Me.CheckBoxTOP500.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxTOP500.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBoxTOP500.ForeColor = System.Drawing.Color.Black
        Me.CheckBoxTOP500.Location = New System.Drawing.Point(648, 36)
        Me.CheckBoxTOP500.Name = "CheckBoxTOP500"
        Me.CheckBoxTOP500.Size = New System.Drawing.Size(15, 14)
        Me.CheckBoxTOP500.TabIndex = 915
        Me.CheckBoxTOP500.TabStop = False
        Me.CheckBoxTOP500.UseVisualStyleBackColor = False
        '
        'LinkLabel_OD
        '
        Me.LinkLabel_OD.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel_OD.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel_OD.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LinkLabel_OD.Location = New System.Drawing.Point(767, 42)
        Me.LinkLabel_OD.Name = "LinkLabel_OD"
        Me.LinkLabel_OD.Size = New System.Drawing.Size(46, 23)
        Me.LinkLabel_OD.TabIndex = 916
        Me.LinkLabel_OD.TabStop = True
        Me.LinkLabel_OD.Text = "排序"
        Me.LinkLabel_OD.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.LinkLabel_OD.Visible = False
        '
        'CheckBox2
        '
        Me.CheckBox2.BackColor = System.Drawing.Color.Transparent
        Me.CheckBox2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.CheckBox2.ForeColor = System.Drawing.Color.Black
        Me.CheckBox2.Location = New System.Drawing.Point(648, 56)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(113, 20)
        Me.CheckBox2.TabIndex = 917
        Me.CheckBox2.TabStop = False
        Me.CheckBox2.Text = "僅列加工品"
        Me.CheckBox2.UseVisualStyleBackColor = False
        '
        'linkToLab
        '
        Me.linkToLab.BackColor = System.Drawing.Color.Transparent
        Me.linkToLab.ForeColor = System.Drawing.Color.Black
        Me.linkToLab.LinkColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.linkToLab.Location = New System.Drawing.Point(84, 76)
        Me.linkToLab.Name = "linkToLab"
        Me.linkToLab.Size = New System.Drawing.Size(44, 20)
        Me.linkToLab.TabIndex = 918
        Me.linkToLab.TabStop = True
        Me.linkToLab.Text = "商標"
        Me.linkToLab.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(665, 35)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(84, 17)
        Me.LinkLabel3.TabIndex = 919
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "商品篩選"
        '
        'frmItemQuest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Silver
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(970, 568)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.linkToLab)
        Me.Controls.Add(Me.CheckBox2)
        Me.Controls.Add(Me.CheckBoxTOP500)
        Me.Controls.Add(Me.CheckBoxSHO_H)
        Me.Controls.Add(Me.CheckBoxP)
        Me.Controls.Add(Me.linkToBarcode)
        Me.Controls.Add(Me.ComboBox_ckStore)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.ckStore)
        Me.Controls.Add(Me.lblOut)
        Me.Controls.Add(Me.linkToExcel)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.ComboC35)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ComboC137)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.TxtC01)
        Me.Controls.Add(Me.ComboC04)
        Me.Controls.Add(Me.TxtC02)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lblcount)
        Me.Controls.Add(Me.Panelx)
        Me.Controls.Add(Me.Labelshow1)
        Me.Controls.Add(Me.CheckBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LinkLabel_OD)
        Me.Controls.Add(Me.Label7)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.Color.Black
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panelx.ResumeLayout(False)
        Me.Panelx.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents TxtC01 As System.Windows.Forms.TextBox
    Friend WithEvents ComboC04 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents lblcount As System.Windows.Forms.Label
    Friend WithEvents Panelx As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox2X As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1X As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox1X As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Labelshow1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ComboC137 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC35 As System.Windows.Forms.ComboBox
    Friend WithEvents lblimg As System.Windows.Forms.Label
    Friend WithEvents linkToExcel As System.Windows.Forms.LinkLabel
    Friend WithEvents lblOut As System.Windows.Forms.Label
    Friend WithEvents ckStore As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxSHO_H As System.Windows.Forms.CheckBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_ckStore As System.Windows.Forms.ComboBox
    Friend WithEvents linkToBarcode As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBoxP As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBoxTOP500 As System.Windows.Forms.CheckBox
    Friend WithEvents LinkLabel_OD As System.Windows.Forms.LinkLabel
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents linkToLab As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
End Class
