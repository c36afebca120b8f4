<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmItemList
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
    '請勿使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01N = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.C03 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.C04 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.ColQuest = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.LabelRE = New System.Windows.Forms.Label()
        Me.lblMonth = New System.Windows.Forms.Label()
        Me.Combomonth = New System.Windows.Forms.ComboBox()
        Me.LinkLabmsg = New System.Windows.Forms.LinkLabel()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(197, 253)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(95, 29)
        Me.Button2.TabIndex = 380
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.A01, Me.A01N, Me.C03, Me.C04, Me.ColQuest})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridView1.Location = New System.Drawing.Point(8, 44)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(284, 203)
        Me.DataGridView1.TabIndex = 384
        Me.DataGridView1.TabStop = False
        Me.DataGridView1.Visible = False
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
        'C03
        '
        Me.C03.DataPropertyName = "訂單未出"
        Me.C03.HeaderText = "訂單未出(單據量)"
        Me.C03.Name = "C03"
        Me.C03.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "採購未到"
        Me.C04.HeaderText = "採購未到(單據量)"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        '
        'ColQuest
        '
        Me.ColQuest.DataPropertyName = "Quest"
        Me.ColQuest.HeaderText = "ColQuest"
        Me.ColQuest.Name = "ColQuest"
        Me.ColQuest.ReadOnly = True
        Me.ColQuest.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ColQuest.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'LabelRE
        '
        Me.LabelRE.AutoSize = True
        Me.LabelRE.Location = New System.Drawing.Point(176, 266)
        Me.LabelRE.Name = "LabelRE"
        Me.LabelRE.Size = New System.Drawing.Size(15, 16)
        Me.LabelRE.TabIndex = 385
        Me.LabelRE.Text = "0"
        Me.LabelRE.Visible = False
        '
        'lblMonth
        '
        Me.lblMonth.BackColor = System.Drawing.Color.Transparent
        Me.lblMonth.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMonth.ForeColor = System.Drawing.Color.Black
        Me.lblMonth.Location = New System.Drawing.Point(60, 9)
        Me.lblMonth.Name = "lblMonth"
        Me.lblMonth.Size = New System.Drawing.Size(107, 24)
        Me.lblMonth.TabIndex = 387
        Me.lblMonth.Text = "訂單未出時間"
        Me.lblMonth.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Combomonth
        '
        Me.Combomonth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combomonth.FormattingEnabled = True
        Me.Combomonth.Location = New System.Drawing.Point(173, 9)
        Me.Combomonth.Name = "Combomonth"
        Me.Combomonth.Size = New System.Drawing.Size(117, 24)
        Me.Combomonth.TabIndex = 386
        '
        'LinkLabmsg
        '
        Me.LinkLabmsg.AutoSize = True
        Me.LinkLabmsg.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabmsg.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabmsg.Location = New System.Drawing.Point(6, 262)
        Me.LinkLabmsg.Name = "LinkLabmsg"
        Me.LinkLabmsg.Size = New System.Drawing.Size(88, 16)
        Me.LinkLabmsg.TabIndex = 465
        Me.LinkLabmsg.TabStop = True
        Me.LinkLabmsg.Text = "清除折價券"
        Me.LinkLabmsg.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frmItemList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(304, 287)
        Me.Controls.Add(Me.LinkLabmsg)
        Me.Controls.Add(Me.lblMonth)
        Me.Controls.Add(Me.Combomonth)
        Me.Controls.Add(Me.LabelRE)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.DataGridView1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmItemList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "訂單尚未出貨表"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LabelRE As System.Windows.Forms.Label
    Friend WithEvents lblMonth As System.Windows.Forms.Label
    Friend WithEvents Combomonth As System.Windows.Forms.ComboBox
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C03 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents ColQuest As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents LinkLabmsg As System.Windows.Forms.LinkLabel
End Class
