<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemList9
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
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.LabelRE = New System.Windows.Forms.Label()
        Me.Combomonth = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C02N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amt1 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Amt2 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Expiredday = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C02, Me.C02N, Me.Amt1, Me.Amt2, Me.Qty, Me.Expiredday})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(0, 47)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(601, 203)
        Me.DataGridView1.TabIndex = 399
        Me.DataGridView1.TabStop = False
        '
        'lblMonth
        '
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.ForeColor = System.Drawing.Color.Black
        Me.lblMonth.Location = New System.Drawing.Point(5, 12)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(125, 24)
        Me.lblMonth.TabIndex = 402
        Me.lblMonth.Text = "應付帳款到期"
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'LabelRE
        '
        Me.LabelRE.AutoSize = True
        Me.LabelRE.Location = New System.Drawing.Point(5, 262)
        Me.LabelRE.Name = "LabelRE"
        Me.LabelRE.Size = New System.Drawing.Size(15, 16)
        Me.LabelRE.TabIndex = 400
        Me.LabelRE.Text = "0"
        Me.LabelRE.Visible = False
        '
        'Combomonth
        '
        Me.Combomonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combomonth.FormattingEnabled = True
        Me.Combomonth.Location = New System.Drawing.Point(137, 12)
        Me.Combomonth.Name = "Combomonth"
        Me.Combomonth.Size = New System.Drawing.Size(136, 24)
        Me.Combomonth.TabIndex = 401
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(490, 256)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 29)
        Me.Button2.TabIndex = 398
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "C02"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'C02N
        '
        Me.C02N.DataPropertyName = "C02N"
        Me.C02N.HeaderText = "姓名"
        Me.C02N.Name = "C02N"
        Me.C02N.ReadOnly = True
        '
        'Amt1
        '
        Me.Amt1.DataPropertyName = "Amt1"
        Me.Amt1.HeaderText = "未到期帳款"
        Me.Amt1.Name = "Amt1"
        Me.Amt1.ReadOnly = True
        Me.Amt1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Amt1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Amt2
        '
        Me.Amt2.DataPropertyName = "Amt2"
        Me.Amt2.HeaderText = "已到期帳款"
        Me.Amt2.Name = "Amt2"
        Me.Amt2.ReadOnly = True
        Me.Amt2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Amt2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Qty
        '
        Me.Qty.DataPropertyName = "Qty"
        Me.Qty.HeaderText = "帳款期限(日)"
        Me.Qty.Name = "Qty"
        Me.Qty.ReadOnly = True
        '
        'Expiredday
        '
        Me.Expiredday.DataPropertyName = "Expiredday"
        Me.Expiredday.HeaderText = "已超過幾日"
        Me.Expiredday.Name = "Expiredday"
        Me.Expiredday.ReadOnly = True
        '
        'frmItemList9
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(610, 297)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.LabelRE)
        Me.Controls.Add(Me.Combomonth)
        Me.Controls.Add(Me.Button2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemList9"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmItemList9"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents LabelRE As System.Windows.Forms.Label
    Friend WithEvents Combomonth As System.Windows.Forms.ComboBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amt1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Amt2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Expiredday As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
