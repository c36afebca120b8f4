<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class prnPOSset1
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
		Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
		Me.lblMonth = New System.Windows.Forms.Label
		Me.Combomonth = New System.Windows.Forms.ComboBox
		Me.LabelRE = New System.Windows.Forms.Label
		Me.DataGridView1 = New System.Windows.Forms.DataGridView
		Me.Button2 = New System.Windows.Forms.Button
		Me.DL = New System.Windows.Forms.DataGridViewButtonColumn
		Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.KEY1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		Me.SET1 = New System.Windows.Forms.DataGridViewTextBoxColumn
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'lblMonth
		'
		Me.lblMonth.BackColor = System.Drawing.Color.Transparent
		Me.lblMonth.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lblMonth.ForeColor = System.Drawing.Color.Black
		Me.lblMonth.Location = New System.Drawing.Point(6, 12)
		Me.lblMonth.Name = "lblMonth"
		Me.lblMonth.Size = New System.Drawing.Size(107, 24)
		Me.lblMonth.TabIndex = 392
		Me.lblMonth.Text = "按鍵類型"
		Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'Combomonth
		'
		Me.Combomonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
		Me.Combomonth.FormattingEnabled = True
		Me.Combomonth.Location = New System.Drawing.Point(119, 12)
		Me.Combomonth.Name = "Combomonth"
		Me.Combomonth.Size = New System.Drawing.Size(155, 24)
		Me.Combomonth.TabIndex = 391
		'
		'LabelRE
		'
		Me.LabelRE.AutoSize = True
		Me.LabelRE.Location = New System.Drawing.Point(644, 9)
		Me.LabelRE.Name = "LabelRE"
		Me.LabelRE.Size = New System.Drawing.Size(15, 16)
		Me.LabelRE.TabIndex = 390
		Me.LabelRE.Text = "0"
		Me.LabelRE.Visible = False
		'
		'DataGridView1
		'
		Me.DataGridView1.AllowUserToAddRows = False
		Me.DataGridView1.AllowUserToDeleteRows = False
		Me.DataGridView1.AllowUserToResizeRows = False
		Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
		Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DL, Me.A01, Me.KEY1, Me.SET1})
		DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
		DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
		DataGridViewCellStyle13.Font = New System.Drawing.Font("Arial", 9.75!)
		DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle13.SelectionBackColor = System.Drawing.Color.White
		DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.ControlText
		DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
		Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle13
		Me.DataGridView1.Location = New System.Drawing.Point(12, 55)
		Me.DataGridView1.MultiSelect = False
		Me.DataGridView1.Name = "DataGridView1"
		Me.DataGridView1.ReadOnly = True
		Me.DataGridView1.RowTemplate.Height = 24
		Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
		Me.DataGridView1.Size = New System.Drawing.Size(647, 360)
		Me.DataGridView1.TabIndex = 389
		Me.DataGridView1.TabStop = False
		Me.DataGridView1.Visible = False
		'
		'Button2
		'
		Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.gray_icon
		Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.Button2.FlatAppearance.BorderSize = 0
		Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
		Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Button2.ForeColor = System.Drawing.Color.Black
		Me.Button2.Location = New System.Drawing.Point(537, 12)
		Me.Button2.Name = "Button2"
		Me.Button2.Size = New System.Drawing.Size(122, 37)
		Me.Button2.TabIndex = 388
		Me.Button2.Text = "關閉"
		Me.Button2.UseVisualStyleBackColor = True
		'
		'DL
		'
		Me.DL.DataPropertyName = "DL"
		Me.DL.FillWeight = 40.0!
		Me.DL.HeaderText = "刪"
		Me.DL.Name = "DL"
		Me.DL.ReadOnly = True
		Me.DL.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.DL.Width = 40
		'
		'A01
		'
		Me.A01.DataPropertyName = "A01"
		Me.A01.HeaderText = "A01"
		Me.A01.Name = "A01"
		Me.A01.ReadOnly = True
		Me.A01.Visible = False
		'
		'KEY1
		'
		Me.KEY1.DataPropertyName = "KEY1"
		Me.KEY1.FillWeight = 150.0!
		Me.KEY1.HeaderText = "按鍵"
		Me.KEY1.Name = "KEY1"
		Me.KEY1.ReadOnly = True
		Me.KEY1.Width = 150
		'
		'SET1
		'
		Me.SET1.DataPropertyName = "SET1"
		Me.SET1.FillWeight = 400.0!
		Me.SET1.HeaderText = "啟動標的"
		Me.SET1.Name = "SET1"
		Me.SET1.ReadOnly = True
		Me.SET1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
		Me.SET1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
		Me.SET1.Width = 400
		'
		'prnPOSset1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(671, 427)
		Me.Controls.Add(Me.lblMonth)
		Me.Controls.Add(Me.Combomonth)
		Me.Controls.Add(Me.LabelRE)
		Me.Controls.Add(Me.DataGridView1)
		Me.Controls.Add(Me.Button2)
		Me.Font = New System.Drawing.Font("Arial", 9.75!)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
		Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "prnPOSset1"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "已設定的快捷鍵"
		CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents lblMonth As System.Windows.Forms.Label
	Friend WithEvents Combomonth As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRE As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
	Friend WithEvents Button2 As System.Windows.Forms.Button
	Friend WithEvents DL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents KEY1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents SET1 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
