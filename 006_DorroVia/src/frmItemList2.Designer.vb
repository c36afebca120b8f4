<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemList2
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
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.Combomonth = New System.Windows.Forms.ComboBox()
        Me.LabelRE = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.C63 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.可出貨 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.缺貨 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.已列印 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.訂單狀況 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C預計超過 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.LinkLabelOrder = New System.Windows.Forms.LinkLabel()
        Me.LinkLabWHall = New System.Windows.Forms.LinkLabel()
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
        Me.lblMonth.Text = "訂單未出時間"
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
        Me.LabelRE.Location = New System.Drawing.Point(257, 256)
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
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.C63, Me.A01N, Me.C03, Me.C04, Me.可出貨, Me.缺貨, Me.已列印, Me.訂單狀況, Me.C預計超過})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(2, 47)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(570, 203)
        Me.DataGridView1.TabIndex = 389
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
        '
        'C63
        '
        Me.C63.DataPropertyName = "C63"
        Me.C63.HeaderText = "C63"
        Me.C63.Name = "C63"
        Me.C63.ReadOnly = True
        '
        'A01N
        '
        Me.A01N.DataPropertyName = "據點"
        Me.A01N.HeaderText = "據點"
        Me.A01N.Name = "A01N"
        Me.A01N.ReadOnly = True
        '
        'C03
        '
        Me.C03.DataPropertyName = "訂單未出"
        Me.C03.HeaderText = "訂單未出"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        Me.C03.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'C04
        '
        Me.C04.DataPropertyName = "缺貨商品數"
        Me.C04.HeaderText = "缺貨商品數"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        '可出貨
        '
        Me.可出貨.DataPropertyName = "可出貨"
        Me.可出貨.HeaderText = "可出貨"
        Me.可出貨.Name = "可出貨"
        Me.可出貨.ReadOnly = True
        '
        '缺貨
        '
        Me.缺貨.DataPropertyName = "缺貨"
        Me.缺貨.HeaderText = "缺貨"
        Me.缺貨.Name = "缺貨"
        Me.缺貨.ReadOnly = True
        '
        '已列印
        '
        Me.已列印.DataPropertyName = "已列印"
        Me.已列印.HeaderText = "已列印"
        Me.已列印.Name = "已列印"
        Me.已列印.ReadOnly = True
        '
        '訂單狀況
        '
        Me.訂單狀況.DataPropertyName = "訂單狀況"
        Me.訂單狀況.HeaderText = "訂單狀況"
        Me.訂單狀況.Name = "訂單狀況"
        Me.訂單狀況.ReadOnly = True
        '
        'C預計超過
        '
        Me.C預計超過.DataPropertyName = "預計超過"
        Me.C預計超過.HeaderText = "預計超過"
        Me.C預計超過.Name = "C預計超過"
        Me.C預計超過.ReadOnly = True
        Me.C預計超過.Visible = False
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(477, 256)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 29)
        Me.Button2.TabIndex = 388
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'LinkLabelOrder
        '
        Me.LinkLabelOrder.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabelOrder.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabelOrder.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabelOrder.Location = New System.Drawing.Point(465, 12)
        Me.LinkLabelOrder.Name = "LinkLabelOrder"
        Me.LinkLabelOrder.Size = New System.Drawing.Size(107, 25)
        Me.LinkLabelOrder.TabIndex = 558
        Me.LinkLabelOrder.TabStop = True
        Me.LinkLabelOrder.Text = "訂單相關報表"
        Me.LinkLabelOrder.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LinkLabWHall
        '
        Me.LinkLabWHall.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabWHall.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabWHall.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabWHall.Location = New System.Drawing.Point(323, 12)
        Me.LinkLabWHall.Name = "LinkLabWHall"
        Me.LinkLabWHall.Size = New System.Drawing.Size(107, 25)
        Me.LinkLabWHall.TabIndex = 559
        Me.LinkLabWHall.TabStop = True
        Me.LinkLabWHall.Text = "全據點檢視"
        Me.LinkLabWHall.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmItemList2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(584, 294)
        Me.Controls.Add(Me.LinkLabWHall)
        Me.Controls.Add(Me.LinkLabelOrder)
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
        Me.Name = "frmItemList2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "訂單未出貨(單據筆數)"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents Combomonth As System.Windows.Forms.ComboBox
    Friend WithEvents LabelRE As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents LinkLabelOrder As System.Windows.Forms.LinkLabel
    Friend WithEvents C63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 可出貨 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 缺貨 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 已列印 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 訂單狀況 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C預計超過 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LinkLabWHall As System.Windows.Forms.LinkLabel
End Class
