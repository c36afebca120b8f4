<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDailySaleSaleCode2Edit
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.G1D = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.G1Image = New System.Windows.Forms.DataGridViewImageColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A02Name = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.lblimg = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TL1 = New System.Windows.Forms.Label()
        Me.Labeltax1 = New System.Windows.Forms.Label()
        Me.LKC03 = New System.Windows.Forms.LinkLabel()
        Me.LabelC274 = New System.Windows.Forms.Label()
        Me.ComboC274 = New System.Windows.Forms.ComboBox()
        Me.ComboC275 = New System.Windows.Forms.ComboBox()
        Me.LabelC275 = New System.Windows.Forms.Label()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.G1D, Me.G1Image, Me.A01, Me.A02, Me.A02Name, Me.C01})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(-2, 124)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(785, 397)
        Me.DataGridView1.TabIndex = 301
        '
        'G1D
        '
        Me.G1D.DataPropertyName = "G1D"
        Me.G1D.HeaderText = "G1D"
        Me.G1D.Name = "G1D"
        Me.G1D.ReadOnly = True
        '
        'G1Image
        '
        Me.G1Image.DataPropertyName = "G1Image"
        Me.G1Image.HeaderText = "G1Image"
        Me.G1Image.ImageLayout = System.Windows.Forms.DataGridViewImageCellLayout.Stretch
        Me.G1Image.Name = "G1Image"
        Me.G1Image.ReadOnly = True
        Me.G1Image.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.G1Image.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "A01"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        Me.A01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.A01.Visible = False
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.A02.DefaultCellStyle = DataGridViewCellStyle2
        Me.A02.HeaderText = "A02"
        Me.A02.Name = "A02"
        Me.A02.ReadOnly = True
        Me.A02.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'A02Name
        '
        Me.A02Name.DataPropertyName = "A02Name"
        Me.A02Name.HeaderText = "A02Name"
        Me.A02Name.Name = "A02Name"
        Me.A02Name.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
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
        Me.Cancel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Cancel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Cancel.Location = New System.Drawing.Point(527, 62)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(125, 55)
        Me.Cancel.TabIndex = 302
        Me.Cancel.Text = "儲存關閉"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'lblimg
        '
        Me.lblimg.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.lblimg.ForeColor = System.Drawing.Color.Black
        Me.lblimg.Location = New System.Drawing.Point(72, 197)
        Me.lblimg.Name = "lblimg"
        Me.lblimg.Size = New System.Drawing.Size(124, 19)
        Me.lblimg.TabIndex = 447
        Me.lblimg.Text = "圖片讀取中..."
        Me.lblimg.Visible = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(25, Byte), Integer))
        Me.Button1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Button1.Location = New System.Drawing.Point(658, 62)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(125, 55)
        Me.Button1.TabIndex = 448
        Me.Button1.Text = "不儲存關閉"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'TL1
        '
        Me.TL1.AutoSize = True
        Me.TL1.BackColor = System.Drawing.Color.DarkGray
        Me.TL1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.TL1.Location = New System.Drawing.Point(384, 261)
        Me.TL1.Name = "TL1"
        Me.TL1.Size = New System.Drawing.Size(17, 18)
        Me.TL1.TabIndex = 449
        Me.TL1.Text = "0"
        Me.TL1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TL1.Visible = False
        '
        'Labeltax1
        '
        Me.Labeltax1.BackColor = System.Drawing.Color.Transparent
        Me.Labeltax1.ForeColor = System.Drawing.Color.Black
        Me.Labeltax1.Location = New System.Drawing.Point(6, 99)
        Me.Labeltax1.Name = "Labeltax1"
        Me.Labeltax1.Size = New System.Drawing.Size(314, 22)
        Me.Labeltax1.TabIndex = 450
        Me.Labeltax1.Text = "共 0 筆"
        Me.Labeltax1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKC03
        '
        Me.LKC03.BackColor = System.Drawing.Color.Transparent
        Me.LKC03.ForeColor = System.Drawing.Color.Black
        Me.LKC03.LinkColor = System.Drawing.Color.Navy
        Me.LKC03.Location = New System.Drawing.Point(447, 96)
        Me.LKC03.Name = "LKC03"
        Me.LKC03.Size = New System.Drawing.Size(74, 21)
        Me.LKC03.TabIndex = 578
        Me.LKC03.TabStop = True
        Me.LKC03.Text = "排序重整"
        Me.LKC03.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelC274
        '
        Me.LabelC274.BackColor = System.Drawing.Color.Transparent
        Me.LabelC274.ForeColor = System.Drawing.Color.Black
        Me.LabelC274.Location = New System.Drawing.Point(7, 12)
        Me.LabelC274.Name = "LabelC274"
        Me.LabelC274.Size = New System.Drawing.Size(158, 22)
        Me.LabelC274.TabIndex = 653
        Me.LabelC274.Text = "以按鈕方式輸入商品"
        Me.LabelC274.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC274
        '
        Me.ComboC274.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC274.FormattingEnabled = True
        Me.ComboC274.Location = New System.Drawing.Point(171, 12)
        Me.ComboC274.Name = "ComboC274"
        Me.ComboC274.Size = New System.Drawing.Size(180, 24)
        Me.ComboC274.TabIndex = 652
        '
        'ComboC275
        '
        Me.ComboC275.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC275.FormattingEnabled = True
        Me.ComboC275.Location = New System.Drawing.Point(171, 42)
        Me.ComboC275.Name = "ComboC275"
        Me.ComboC275.Size = New System.Drawing.Size(180, 24)
        Me.ComboC275.TabIndex = 654
        '
        'LabelC275
        '
        Me.LabelC275.BackColor = System.Drawing.Color.Transparent
        Me.LabelC275.ForeColor = System.Drawing.Color.Black
        Me.LabelC275.Location = New System.Drawing.Point(7, 42)
        Me.LabelC275.Name = "LabelC275"
        Me.LabelC275.Size = New System.Drawing.Size(158, 22)
        Me.LabelC275.TabIndex = 655
        Me.LabelC275.Text = "商品輸入畫面呈現"
        Me.LabelC275.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'frmDailySaleSaleCode2Edit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(790, 537)
        Me.Controls.Add(Me.LabelC275)
        Me.Controls.Add(Me.ComboC275)
        Me.Controls.Add(Me.LabelC274)
        Me.Controls.Add(Me.ComboC274)
        Me.Controls.Add(Me.LKC03)
        Me.Controls.Add(Me.Labeltax1)
        Me.Controls.Add(Me.TL1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.lblimg)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDailySaleSaleCode2Edit"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "商品快捷設定"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents lblimg As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents G1D As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents G1Image As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TL1 As System.Windows.Forms.Label
    Friend WithEvents Labeltax1 As System.Windows.Forms.Label
    Friend WithEvents LKC03 As System.Windows.Forms.LinkLabel
    Friend WithEvents LabelC274 As System.Windows.Forms.Label
    Friend WithEvents ComboC274 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC275 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelC275 As System.Windows.Forms.Label
End Class
