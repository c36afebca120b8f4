<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmACMainPay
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
        Me.身份類別 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.身份名稱 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.餘額提醒 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.到期提醒 = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.身份類別, Me.身份名稱, Me.餘額提醒, Me.到期提醒})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(1, 4)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(450, 438)
        Me.DataGridView1.TabIndex = 936
        '
        '身份類別
        '
        Me.身份類別.DataPropertyName = "身份類別"
        Me.身份類別.HeaderText = "身份類別"
        Me.身份類別.Name = "身份類別"
        Me.身份類別.ReadOnly = True
        Me.身份類別.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        '身份名稱
        '
        Me.身份名稱.DataPropertyName = "身份名稱"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.身份名稱.DefaultCellStyle = DataGridViewCellStyle2
        Me.身份名稱.HeaderText = "身份名稱"
        Me.身份名稱.Name = "身份名稱"
        Me.身份名稱.ReadOnly = True
        Me.身份名稱.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        '餘額提醒
        '
        Me.餘額提醒.DataPropertyName = "餘額提醒"
        Me.餘額提醒.HeaderText = "餘額提醒"
        Me.餘額提醒.Name = "餘額提醒"
        Me.餘額提醒.ReadOnly = True
        Me.餘額提醒.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.餘額提醒.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        '到期提醒
        '
        Me.到期提醒.DataPropertyName = "到期提醒"
        Me.到期提醒.HeaderText = "到期提醒"
        Me.到期提醒.Name = "到期提醒"
        Me.到期提醒.ReadOnly = True
        Me.到期提醒.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.到期提醒.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'frmACMainPay
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(453, 446)
        Me.Controls.Add(Me.DataGridView1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmACMainPay"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "預收貨款提醒"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents 身份類別 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 身份名稱 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents 餘額提醒 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents 到期提醒 As System.Windows.Forms.DataGridViewButtonColumn
End Class
