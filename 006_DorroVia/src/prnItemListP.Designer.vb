<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prnItemListP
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
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.CheckLine = New System.Windows.Forms.CheckBox()
        Me.TxtItem = New System.Windows.Forms.TextBox()
        Me.TL = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SNum = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.lblPrice = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboSales = New System.Windows.Forms.ComboBox()
        Me.lblSMonth = New System.Windows.Forms.Label()
        Me.lblEMonth = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Labelps2 = New System.Windows.Forms.Label()
        Me.Labelps1 = New System.Windows.Forms.Label()
        Me.TxtC30 = New System.Windows.Forms.TextBox()
        Me.cmdShowCard = New System.Windows.Forms.Button()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CheckLine
        '
        Me.CheckLine.BackColor = System.Drawing.Color.Transparent
        Me.CheckLine.Checked = True
        Me.CheckLine.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckLine.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckLine.ForeColor = System.Drawing.Color.White
        Me.CheckLine.Location = New System.Drawing.Point(1289, 520)
        Me.CheckLine.Name = "CheckLine"
        Me.CheckLine.Size = New System.Drawing.Size(145, 22)
        Me.CheckLine.TabIndex = 356
        Me.CheckLine.Text = "分頁異常請打勾"
        Me.CheckLine.UseVisualStyleBackColor = False
        Me.CheckLine.Visible = False
        '
        'TxtItem
        '
        Me.TxtItem.Location = New System.Drawing.Point(12, 5)
        Me.TxtItem.Name = "TxtItem"
        Me.TxtItem.ReadOnly = True
        Me.TxtItem.Size = New System.Drawing.Size(104, 22)
        Me.TxtItem.TabIndex = 256
        '
        'TL
        '
        Me.TL.BackColor = System.Drawing.Color.Transparent
        Me.TL.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TL.ForeColor = System.Drawing.Color.Navy
        Me.TL.Location = New System.Drawing.Point(15, 33)
        Me.TL.Name = "TL"
        Me.TL.Size = New System.Drawing.Size(420, 24)
        Me.TL.TabIndex = 257
        Me.TL.Text = "商品代號"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.A01, Me.A01N, Me.SNum, Me.C01, Me.C03, Me.C04})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.Location = New System.Drawing.Point(5, 57)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(430, 320)
        Me.DataGridView1.TabIndex = 384
        Me.DataGridView1.TabStop = False
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "據點代碼"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        Me.A01.Visible = False
        '
        'A01N
        '
        Me.A01N.DataPropertyName = "據點"
        Me.A01N.HeaderText = "據點"
        Me.A01N.Name = "A01N"
        Me.A01N.ReadOnly = True
        '
        'SNum
        '
        Me.SNum.DataPropertyName = "SNum"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.SNum.DefaultCellStyle = DataGridViewCellStyle3
        Me.SNum.HeaderText = "?月銷售量"
        Me.SNum.Name = "SNum"
        Me.SNum.ReadOnly = True
        Me.SNum.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SNum.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C01
        '
        Me.C01.DataPropertyName = "庫存量"
        Me.C01.HeaderText = "庫存量"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'C03
        '
        Me.C03.DataPropertyName = "訂單未出"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.C03.DefaultCellStyle = DataGridViewCellStyle6
        Me.C03.HeaderText = "訂單未出"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "採購未到"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        Me.C04.DefaultCellStyle = DataGridViewCellStyle4
        Me.C04.HeaderText = "採購未到"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'lblPrice
        '
        Me.lblPrice.BackColor = System.Drawing.Color.Transparent
        Me.lblPrice.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrice.ForeColor = System.Drawing.Color.Black
        Me.lblPrice.Location = New System.Drawing.Point(121, 5)
        Me.lblPrice.Name = "lblPrice"
        Me.lblPrice.Size = New System.Drawing.Size(259, 24)
        Me.lblPrice.TabIndex = 469
        Me.lblPrice.Text = "售價 :"
        Me.lblPrice.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(2, 384)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 24)
        Me.Label4.TabIndex = 471
        Me.Label4.Text = "銷量計算"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ComboSales
        '
        Me.ComboSales.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboSales.ForeColor = System.Drawing.Color.Black
        Me.ComboSales.FormattingEnabled = True
        Me.ComboSales.Location = New System.Drawing.Point(82, 384)
        Me.ComboSales.Name = "ComboSales"
        Me.ComboSales.Size = New System.Drawing.Size(87, 24)
        Me.ComboSales.TabIndex = 472
        '
        'lblSMonth
        '
        Me.lblSMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblSMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSMonth.ForeColor = System.Drawing.Color.Black
        Me.lblSMonth.Location = New System.Drawing.Point(177, 384)
        Me.lblSMonth.Name = "lblSMonth"
        Me.lblSMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblSMonth.TabIndex = 476
        Me.lblSMonth.Text = "2000/01/01"
        Me.lblSMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblEMonth
        '
        Me.lblEMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblEMonth.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEMonth.ForeColor = System.Drawing.Color.Black
        Me.lblEMonth.Location = New System.Drawing.Point(282, 384)
        Me.lblEMonth.Name = "lblEMonth"
        Me.lblEMonth.Size = New System.Drawing.Size(83, 24)
        Me.lblEMonth.TabIndex = 477
        Me.lblEMonth.Text = "2000/01/01"
        Me.lblEMonth.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(258, 384)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(17, 24)
        Me.Label5.TabIndex = 478
        Me.Label5.Text = "~"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Labelps2
        '
        Me.Labelps2.BackColor = System.Drawing.Color.Transparent
        Me.Labelps2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelps2.ForeColor = System.Drawing.Color.Navy
        Me.Labelps2.Location = New System.Drawing.Point(52, 415)
        Me.Labelps2.Name = "Labelps2"
        Me.Labelps2.Size = New System.Drawing.Size(31, 25)
        Me.Labelps2.TabIndex = 480
        Me.Labelps2.Text = "ps1"
        Me.Labelps2.Visible = False
        '
        'Labelps1
        '
        Me.Labelps1.BackColor = System.Drawing.Color.Transparent
        Me.Labelps1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Labelps1.ForeColor = System.Drawing.Color.Navy
        Me.Labelps1.Location = New System.Drawing.Point(15, 415)
        Me.Labelps1.Name = "Labelps1"
        Me.Labelps1.Size = New System.Drawing.Size(31, 25)
        Me.Labelps1.TabIndex = 479
        Me.Labelps1.Text = "ps1"
        Me.Labelps1.Visible = False
        '
        'TxtC30
        '
        Me.TxtC30.Location = New System.Drawing.Point(732, 437)
        Me.TxtC30.Name = "TxtC30"
        Me.TxtC30.Size = New System.Drawing.Size(27, 22)
        Me.TxtC30.TabIndex = 474
        '
        'cmdShowCard
        '
        Me.cmdShowCard.BackgroundImage = My.Resources.Resources.gray_icon
        Me.cmdShowCard.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdShowCard.FlatAppearance.BorderSize = 0
        Me.cmdShowCard.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdShowCard.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdShowCard.ForeColor = System.Drawing.Color.Black
        Me.cmdShowCard.Location = New System.Drawing.Point(386, 4)
        Me.cmdShowCard.Name = "cmdShowCard"
        Me.cmdShowCard.Size = New System.Drawing.Size(45, 32)
        Me.cmdShowCard.TabIndex = 481
        Me.cmdShowCard.TabStop = False
        Me.cmdShowCard.Text = "X"
        Me.cmdShowCard.UseVisualStyleBackColor = True
        '
        'prnItemListP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(481, 531)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdShowCard)
        Me.Controls.Add(Me.Labelps2)
        Me.Controls.Add(Me.Labelps1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lblEMonth)
        Me.Controls.Add(Me.lblSMonth)
        Me.Controls.Add(Me.lblPrice)
        Me.Controls.Add(Me.TxtC30)
        Me.Controls.Add(Me.ComboSales)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TL)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.CheckLine)
        Me.Controls.Add(Me.TxtItem)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Location = New System.Drawing.Point(500, 300)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "prnItemListP"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "商品各據點狀況"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckLine As System.Windows.Forms.CheckBox
    Friend WithEvents TxtItem As System.Windows.Forms.TextBox
    Friend WithEvents TL As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblPrice As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ComboSales As System.Windows.Forms.ComboBox
    Friend WithEvents lblSMonth As System.Windows.Forms.Label
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNum As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents lblEMonth As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Labelps2 As System.Windows.Forms.Label
    Friend WithEvents Labelps1 As System.Windows.Forms.Label
    Friend WithEvents TxtC30 As System.Windows.Forms.TextBox
    Friend WithEvents cmdShowCard As System.Windows.Forms.Button

End Class
