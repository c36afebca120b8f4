<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmbillreceivableQuest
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
        Me.components = New System.ComponentModel.Container
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Label2 = New System.Windows.Forms.Label
        Me.ComboC11 = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TxtC02R = New System.Windows.Forms.TextBox
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.ComboC12 = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.ComboC27 = New System.Windows.Forms.ComboBox
        Me.TxtC02L = New System.Windows.Forms.TextBox
        Me.Labelsup = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.ckDate = New System.Windows.Forms.CheckBox
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(21, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 20)
        Me.Label2.TabIndex = 1012
        Me.Label2.Text = "目前狀況"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC11
        '
        Me.ComboC11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC11.ForeColor = System.Drawing.Color.Black
        Me.ComboC11.FormattingEnabled = True
        Me.ComboC11.Location = New System.Drawing.Point(124, 38)
        Me.ComboC11.Name = "ComboC11"
        Me.ComboC11.Size = New System.Drawing.Size(141, 24)
        Me.ComboC11.TabIndex = 1013
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(266, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 20)
        Me.Label1.TabIndex = 1011
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'TxtC02R
        '
        Me.TxtC02R.ForeColor = System.Drawing.Color.Black
        Me.TxtC02R.Location = New System.Drawing.Point(298, 10)
        Me.TxtC02R.Name = "TxtC02R"
        Me.TxtC02R.Size = New System.Drawing.Size(141, 22)
        Me.TxtC02R.TabIndex = 1010
        '
        'ComboC12
        '
        Me.ComboC12.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC12.ForeColor = System.Drawing.Color.Black
        Me.ComboC12.FormattingEnabled = True
        Me.ComboC12.Location = New System.Drawing.Point(124, 66)
        Me.ComboC12.Name = "ComboC12"
        Me.ComboC12.Size = New System.Drawing.Size(141, 24)
        Me.ComboC12.TabIndex = 1009
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(22, 69)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(97, 20)
        Me.Label4.TabIndex = 1008
        Me.Label4.Text = "託收銀行"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(272, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(97, 20)
        Me.Label6.TabIndex = 1006
        Me.Label6.Text = "據點代號"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC27
        '
        Me.ComboC27.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC27.ForeColor = System.Drawing.Color.Black
        Me.ComboC27.FormattingEnabled = True
        Me.ComboC27.Location = New System.Drawing.Point(375, 38)
        Me.ComboC27.Name = "ComboC27"
        Me.ComboC27.Size = New System.Drawing.Size(141, 24)
        Me.ComboC27.TabIndex = 1007
        '
        'TxtC02L
        '
        Me.TxtC02L.ForeColor = System.Drawing.Color.Black
        Me.TxtC02L.Location = New System.Drawing.Point(124, 10)
        Me.TxtC02L.Name = "TxtC02L"
        Me.TxtC02L.Size = New System.Drawing.Size(141, 22)
        Me.TxtC02L.TabIndex = 1004
        '
        'Labelsup
        '
        Me.Labelsup.BackColor = System.Drawing.Color.Transparent
        Me.Labelsup.ForeColor = System.Drawing.Color.Black
        Me.Labelsup.Location = New System.Drawing.Point(324, 227)
        Me.Labelsup.Name = "Labelsup"
        Me.Labelsup.Size = New System.Drawing.Size(115, 20)
        Me.Labelsup.TabIndex = 1005
        Me.Labelsup.Text = "收票日期區間"
        Me.Labelsup.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(596, 13)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(127, 49)
        Me.Button1.TabIndex = 1002
        Me.Button1.Text = "查詢"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(1, 100)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(300, 279)
        Me.DataGridView1.TabIndex = 1003
        '
        'ckDate
        '
        Me.ckDate.Appearance = System.Windows.Forms.Appearance.Button
        Me.ckDate.BackColor = System.Drawing.Color.Transparent
        Me.ckDate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ckDate.Checked = True
        Me.ckDate.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckDate.FlatAppearance.BorderSize = 0
        Me.ckDate.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckDate.ForeColor = System.Drawing.Color.DarkBlue
        Me.ckDate.Location = New System.Drawing.Point(21, 6)
        Me.ckDate.Name = "ckDate"
        Me.ckDate.Size = New System.Drawing.Size(99, 29)
        Me.ckDate.TabIndex = 1014
        Me.ckDate.Tag = "B"
        Me.ckDate.Text = "收票日期"
        Me.ckDate.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ckDate.UseVisualStyleBackColor = False
        '
        'frmbillreceivableQuest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(735, 568)
        Me.Controls.Add(Me.ckDate)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ComboC11)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtC02R)
        Me.Controls.Add(Me.ComboC12)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ComboC27)
        Me.Controls.Add(Me.TxtC02L)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Labelsup)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmbillreceivableQuest"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "應收票據查詢"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboC11 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtC02R As System.Windows.Forms.TextBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents ComboC12 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ComboC27 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtC02L As System.Windows.Forms.TextBox
    Friend WithEvents Labelsup As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ckDate As System.Windows.Forms.CheckBox
End Class
