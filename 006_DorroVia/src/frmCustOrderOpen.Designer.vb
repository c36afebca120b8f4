Partial Class frmCustOrderOpen
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.TxtC51 = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtC50 = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TxtA01 = New System.Windows.Forms.TextBox()
        Me.TxtC46 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtC49 = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.AA03 = New System.Windows.Forms.Label()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.G3Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.G3SValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3NewQty = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G3C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3C05Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G3A03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1SValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C07 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C09 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C15Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C04Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G1C22New = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.G2Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.SValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewQty = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GS2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C05Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A03 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Cancel)
        Me.GroupBox1.Controls.Add(Me.TxtC51)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.TxtC50)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.TxtA01)
        Me.GroupBox1.Controls.Add(Me.TxtC46)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtC49)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(12, 2)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(990, 92)
        Me.GroupBox1.TabIndex = 291
        Me.GroupBox1.TabStop = False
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
        Me.Button3.Location = New System.Drawing.Point(772, 21)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(97, 44)
        Me.Button3.TabIndex = 315
        Me.Button3.Text = "拆單"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Cancel
        '
        Me.Cancel.BackColor = System.Drawing.Color.Transparent
        Me.Cancel.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Cancel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel.FlatAppearance.BorderSize = 0
        Me.Cancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Cancel.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Cancel.ForeColor = System.Drawing.Color.Black
        Me.Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel.Location = New System.Drawing.Point(875, 20)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(97, 44)
        Me.Cancel.TabIndex = 314
        Me.Cancel.Text = "關閉"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'TxtC51
        '
        Me.TxtC51.Location = New System.Drawing.Point(330, 54)
        Me.TxtC51.Name = "TxtC51"
        Me.TxtC51.Size = New System.Drawing.Size(159, 22)
        Me.TxtC51.TabIndex = 309
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.Location = New System.Drawing.Point(279, 54)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 16)
        Me.Label25.TabIndex = 308
        Me.Label25.Text = "電話"
        Me.Label25.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC50
        '
        Me.TxtC50.Location = New System.Drawing.Point(582, 22)
        Me.TxtC50.Name = "TxtC50"
        Me.TxtC50.Size = New System.Drawing.Size(159, 22)
        Me.TxtC50.TabIndex = 311
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Location = New System.Drawing.Point(502, 20)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(72, 16)
        Me.Label24.TabIndex = 310
        Me.Label24.Text = "行動電話"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.Location = New System.Drawing.Point(279, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 22)
        Me.Label20.TabIndex = 312
        Me.Label20.Text = "訂金"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtA01
        '
        Me.TxtA01.Location = New System.Drawing.Point(106, 20)
        Me.TxtA01.Name = "TxtA01"
        Me.TxtA01.Size = New System.Drawing.Size(159, 22)
        Me.TxtA01.TabIndex = 305
        '
        'TxtC46
        '
        Me.TxtC46.Location = New System.Drawing.Point(330, 22)
        Me.TxtC46.Name = "TxtC46"
        Me.TxtC46.Size = New System.Drawing.Size(159, 22)
        Me.TxtC46.TabIndex = 313
        Me.TxtC46.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(18, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(80, 22)
        Me.Label4.TabIndex = 304
        Me.Label4.Text = "訂單單號"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC49
        '
        Me.TxtC49.Location = New System.Drawing.Point(106, 53)
        Me.TxtC49.Name = "TxtC49"
        Me.TxtC49.Size = New System.Drawing.Size(159, 22)
        Me.TxtC49.TabIndex = 307
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.Location = New System.Drawing.Point(18, 53)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(80, 16)
        Me.Label26.TabIndex = 306
        Me.Label26.Text = "訂購人"
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeColumns = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G2Image, Me.SValue, Me.C01, Me.C01Name, Me.Qty, Me.C02, Me.NewQty, Me.Unit, Me.C03, Me.C04, Me.C06, Me.GS1, Me.GS2, Me.C05, Me.C05Name, Me.A01, Me.A02, Me.A03})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.Location = New System.Drawing.Point(7, 99)
        Me.DataGridView2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 16
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView2.Size = New System.Drawing.Size(927, 333)
        Me.DataGridView2.TabIndex = 292
        '
        'AA03
        '
        Me.AA03.AutoSize = True
        Me.AA03.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AA03.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AA03.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.AA03.Location = New System.Drawing.Point(446, 265)
        Me.AA03.Name = "AA03"
        Me.AA03.Size = New System.Drawing.Size(184, 34)
        Me.AA03.TabIndex = 428
        Me.AA03.Text = "拆單中.........."
        Me.AA03.Visible = False
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.AllowUserToResizeColumns = False
        Me.DataGridView3.AllowUserToResizeRows = False
        Me.DataGridView3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G3Image, Me.G3SValue, Me.G3C01, Me.G3C01Name, Me.G3Qty, Me.G3C02, Me.G3NewQty, Me.G3C03, Me.G3C04, Me.G3C05, Me.G3C05Name, Me.G3A01, Me.G3A02, Me.G3A03})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView3.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView3.Location = New System.Drawing.Point(7, 440)
        Me.DataGridView3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView3.MultiSelect = False
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.RowTemplate.Height = 16
        Me.DataGridView3.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView3.Size = New System.Drawing.Size(623, 110)
        Me.DataGridView3.TabIndex = 429
        '
        'G3Image
        '
        Me.G3Image.DataPropertyName = "G3Image"
        Me.G3Image.HeaderText = "G3Image"
        Me.G3Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G3Image.Name = "G3Image"
        Me.G3Image.ReadOnly = True
        '
        'G3SValue
        '
        Me.G3SValue.DataPropertyName = "SValue"
        DataGridViewCellStyle3.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.Color.Blue
        Me.G3SValue.DefaultCellStyle = DataGridViewCellStyle3
        Me.G3SValue.HeaderText = "選取"
        Me.G3SValue.Name = "G3SValue"
        Me.G3SValue.ReadOnly = True
        '
        'G3C01
        '
        Me.G3C01.DataPropertyName = "C01"
        Me.G3C01.HeaderText = "G3C01"
        Me.G3C01.Name = "G3C01"
        Me.G3C01.ReadOnly = True
        '
        'G3C01Name
        '
        Me.G3C01Name.DataPropertyName = "C01Name"
        Me.G3C01Name.HeaderText = "G3C01Name"
        Me.G3C01Name.Name = "G3C01Name"
        Me.G3C01Name.ReadOnly = True
        '
        'G3Qty
        '
        Me.G3Qty.DataPropertyName = "Qty"
        Me.G3Qty.HeaderText = "G3Qty"
        Me.G3Qty.Name = "G3Qty"
        Me.G3Qty.ReadOnly = True
        '
        'G3C02
        '
        Me.G3C02.DataPropertyName = "C02"
        Me.G3C02.HeaderText = "G3C02"
        Me.G3C02.Name = "G3C02"
        Me.G3C02.ReadOnly = True
        '
        'G3NewQty
        '
        Me.G3NewQty.DataPropertyName = "NewQty"
        Me.G3NewQty.HeaderText = "G3NewQty"
        Me.G3NewQty.Name = "G3NewQty"
        Me.G3NewQty.ReadOnly = True
        Me.G3NewQty.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G3NewQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'G3C03
        '
        Me.G3C03.DataPropertyName = "C03"
        Me.G3C03.HeaderText = "G3C03"
        Me.G3C03.Name = "G3C03"
        Me.G3C03.ReadOnly = True
        '
        'G3C04
        '
        Me.G3C04.DataPropertyName = "C04"
        Me.G3C04.HeaderText = "G3C04"
        Me.G3C04.Name = "G3C04"
        Me.G3C04.ReadOnly = True
        '
        'G3C05
        '
        Me.G3C05.DataPropertyName = "C05"
        Me.G3C05.HeaderText = "G3C05"
        Me.G3C05.Name = "G3C05"
        Me.G3C05.ReadOnly = True
        '
        'G3C05Name
        '
        Me.G3C05Name.DataPropertyName = "C05Name"
        Me.G3C05Name.HeaderText = "G3C05Name"
        Me.G3C05Name.Name = "G3C05Name"
        Me.G3C05Name.ReadOnly = True
        '
        'G3A01
        '
        Me.G3A01.DataPropertyName = "A01"
        Me.G3A01.HeaderText = "G3A01"
        Me.G3A01.Name = "G3A01"
        Me.G3A01.ReadOnly = True
        '
        'G3A02
        '
        Me.G3A02.DataPropertyName = "A02"
        Me.G3A02.HeaderText = "G3A02"
        Me.G3A02.Name = "G3A02"
        Me.G3A02.ReadOnly = True
        '
        'G3A03
        '
        Me.G3A03.DataPropertyName = "A03"
        Me.G3A03.HeaderText = "G3A03"
        Me.G3A03.Name = "G3A03"
        Me.G3A03.ReadOnly = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1SValue, Me.G1C01, Me.G1C01Name, Me.G1C02, Me.G1C03, Me.G1C07, Me.G1C09, Me.G1C10, Me.G1C15, Me.G1C15Name, Me.G1C17, Me.G1C04, Me.G1C04Name, Me.G1C18, Me.G1C19, Me.G1C20, Me.G1C21, Me.G1C22, Me.G1C22New})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(7, 556)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 16
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(383, 99)
        Me.DataGridView1.TabIndex = 430
        '
        'G1SValue
        '
        Me.G1SValue.DataPropertyName = "SValue"
        Me.G1SValue.HeaderText = "選取"
        Me.G1SValue.Name = "G1SValue"
        Me.G1SValue.ReadOnly = True
        Me.G1SValue.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'G1C01
        '
        Me.G1C01.DataPropertyName = "C01"
        Me.G1C01.HeaderText = "G1C01"
        Me.G1C01.Name = "G1C01"
        Me.G1C01.ReadOnly = True
        '
        'G1C01Name
        '
        Me.G1C01Name.DataPropertyName = "C01Name"
        Me.G1C01Name.HeaderText = "G1C01Name"
        Me.G1C01Name.Name = "G1C01Name"
        Me.G1C01Name.ReadOnly = True
        '
        'G1C02
        '
        Me.G1C02.DataPropertyName = "C02"
        Me.G1C02.HeaderText = "G1C02"
        Me.G1C02.Name = "G1C02"
        Me.G1C02.ReadOnly = True
        '
        'G1C03
        '
        Me.G1C03.DataPropertyName = "C03"
        Me.G1C03.HeaderText = "G1C03"
        Me.G1C03.Name = "G1C03"
        Me.G1C03.ReadOnly = True
        '
        'G1C07
        '
        Me.G1C07.DataPropertyName = "C07"
        Me.G1C07.HeaderText = "G1C07"
        Me.G1C07.Name = "G1C07"
        Me.G1C07.ReadOnly = True
        '
        'G1C09
        '
        Me.G1C09.DataPropertyName = "C09"
        Me.G1C09.HeaderText = "G1C09"
        Me.G1C09.Name = "G1C09"
        Me.G1C09.ReadOnly = True
        '
        'G1C10
        '
        Me.G1C10.DataPropertyName = "C10"
        Me.G1C10.HeaderText = "G1C10"
        Me.G1C10.Name = "G1C10"
        Me.G1C10.ReadOnly = True
        '
        'G1C15
        '
        Me.G1C15.DataPropertyName = "C15"
        Me.G1C15.HeaderText = "G1C15"
        Me.G1C15.Name = "G1C15"
        Me.G1C15.ReadOnly = True
        '
        'G1C15Name
        '
        Me.G1C15Name.DataPropertyName = "C15Name"
        Me.G1C15Name.HeaderText = "G1C15Name"
        Me.G1C15Name.Name = "G1C15Name"
        Me.G1C15Name.ReadOnly = True
        '
        'G1C17
        '
        Me.G1C17.DataPropertyName = "C17"
        Me.G1C17.HeaderText = "G1C17"
        Me.G1C17.Name = "G1C17"
        Me.G1C17.ReadOnly = True
        '
        'G1C04
        '
        Me.G1C04.DataPropertyName = "C04"
        Me.G1C04.HeaderText = "G1C04"
        Me.G1C04.Name = "G1C04"
        Me.G1C04.ReadOnly = True
        '
        'G1C04Name
        '
        Me.G1C04Name.DataPropertyName = "C04Name"
        Me.G1C04Name.HeaderText = "G1C04Name"
        Me.G1C04Name.Name = "G1C04Name"
        Me.G1C04Name.ReadOnly = True
        '
        'G1C18
        '
        Me.G1C18.DataPropertyName = "C18"
        Me.G1C18.HeaderText = "G1C18"
        Me.G1C18.Name = "G1C18"
        Me.G1C18.ReadOnly = True
        '
        'G1C19
        '
        Me.G1C19.DataPropertyName = "C19"
        Me.G1C19.HeaderText = "G1C19"
        Me.G1C19.Name = "G1C19"
        Me.G1C19.ReadOnly = True
        '
        'G1C20
        '
        Me.G1C20.DataPropertyName = "C20"
        Me.G1C20.HeaderText = "G1C20"
        Me.G1C20.Name = "G1C20"
        Me.G1C20.ReadOnly = True
        '
        'G1C21
        '
        Me.G1C21.DataPropertyName = "C21"
        Me.G1C21.HeaderText = "G1C21"
        Me.G1C21.Name = "G1C21"
        Me.G1C21.ReadOnly = True
        '
        'G1C22
        '
        Me.G1C22.DataPropertyName = "C22"
        Me.G1C22.HeaderText = "G1C22"
        Me.G1C22.Name = "G1C22"
        Me.G1C22.ReadOnly = True
        '
        'G1C22New
        '
        Me.G1C22New.DataPropertyName = "C22New"
        Me.G1C22New.HeaderText = "G1C22New"
        Me.G1C22New.Name = "G1C22New"
        Me.G1C22New.ReadOnly = True
        '
        'G2Image
        '
        Me.G2Image.DataPropertyName = "G2Image"
        Me.G2Image.HeaderText = "G2Image"
        Me.G2Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G2Image.Name = "G2Image"
        Me.G2Image.ReadOnly = True
        '
        'SValue
        '
        Me.SValue.DataPropertyName = "SValue"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.Color.Blue
        Me.SValue.DefaultCellStyle = DataGridViewCellStyle5
        Me.SValue.HeaderText = "選取"
        Me.SValue.Name = "SValue"
        Me.SValue.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'C01Name
        '
        Me.C01Name.DataPropertyName = "C01Name"
        Me.C01Name.HeaderText = "C01Name"
        Me.C01Name.Name = "C01Name"
        Me.C01Name.ReadOnly = True
        '
        'Qty
        '
        Me.Qty.DataPropertyName = "Qty"
        Me.Qty.HeaderText = "Qty"
        Me.Qty.Name = "Qty"
        Me.Qty.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'NewQty
        '
        Me.NewQty.DataPropertyName = "NewQty"
        Me.NewQty.HeaderText = "NewQty"
        Me.NewQty.Name = "NewQty"
        Me.NewQty.ReadOnly = True
        Me.NewQty.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NewQty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        Me.Unit.HeaderText = "單位"
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        '
        'C03
        '
        Me.C03.DataPropertyName = "C03"
        Me.C03.HeaderText = "C03"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "C04"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "C06"
        Me.C06.Name = "C06"
        Me.C06.ReadOnly = True
        '
        'GS1
        '
        Me.GS1.DataPropertyName = "GS1"
        Me.GS1.HeaderText = "GS1"
        Me.GS1.Name = "GS1"
        Me.GS1.ReadOnly = True
        '
        'GS2
        '
        Me.GS2.DataPropertyName = "GS2"
        Me.GS2.HeaderText = "GS2"
        Me.GS2.Name = "GS2"
        Me.GS2.ReadOnly = True
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        Me.C05.ReadOnly = True
        '
        'C05Name
        '
        Me.C05Name.DataPropertyName = "C05Name"
        Me.C05Name.HeaderText = "C05Name"
        Me.C05Name.Name = "C05Name"
        Me.C05Name.ReadOnly = True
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
        'A03
        '
        Me.A03.DataPropertyName = "A03"
        Me.A03.HeaderText = "A03"
        Me.A03.Name = "A03"
        Me.A03.ReadOnly = True
        '
        'frmCustOrderOpen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(1014, 732)
        Me.Controls.Add(Me.DataGridView3)
        Me.Controls.Add(Me.AA03)
        Me.Controls.Add(Me.DataGridView2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCustOrderOpen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "訂單拆單"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TxtC49 As System.Windows.Forms.TextBox
End Class
