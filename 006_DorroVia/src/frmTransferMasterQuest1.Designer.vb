<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTransferMasterQuest1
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboC07 = New System.Windows.Forms.ComboBox()
        Me.ComboC02 = New System.Windows.Forms.ComboBox()
        Me.LabC02 = New System.Windows.Forms.Label()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TxtC01R = New System.Windows.Forms.TextBox()
        Me.TxtC01L = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ComboA02 = New System.Windows.Forms.ComboBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(409, 38)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(73, 24)
        Me.Label5.TabIndex = 437
        Me.Label5.Text = "狀態"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboC07
        '
        Me.ComboC07.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC07.ForeColor = System.Drawing.Color.Black
        Me.ComboC07.FormattingEnabled = True
        Me.ComboC07.Location = New System.Drawing.Point(488, 39)
        Me.ComboC07.Name = "ComboC07"
        Me.ComboC07.Size = New System.Drawing.Size(150, 24)
        Me.ComboC07.TabIndex = 436
        '
        'ComboC02
        '
        Me.ComboC02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC02.ForeColor = System.Drawing.Color.Black
        Me.ComboC02.FormattingEnabled = True
        Me.ComboC02.Location = New System.Drawing.Point(488, 10)
        Me.ComboC02.Name = "ComboC02"
        Me.ComboC02.Size = New System.Drawing.Size(150, 24)
        Me.ComboC02.TabIndex = 435
        '
        'LabC02
        '
        Me.LabC02.BackColor = System.Drawing.Color.Transparent
        Me.LabC02.ForeColor = System.Drawing.Color.Black
        Me.LabC02.Location = New System.Drawing.Point(375, 9)
        Me.LabC02.Name = "LabC02"
        Me.LabC02.Size = New System.Drawing.Size(107, 24)
        Me.LabC02.TabIndex = 434
        Me.LabC02.Text = "調出據點( - )"
        Me.LabC02.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'txtKW
        '
        Me.txtKW.ForeColor = System.Drawing.Color.Black
        Me.txtKW.Location = New System.Drawing.Point(102, 40)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(121, 22)
        Me.txtKW.TabIndex = 431
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(227, 39)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(210, 24)
        Me.Label3.TabIndex = 433
        Me.Label3.Text = "(單號、備註、商品代碼、名稱)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(22, 39)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(78, 24)
        Me.Label4.TabIndex = 432
        Me.Label4.Text = "關鍵字"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(658, 10)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(119, 49)
        Me.Button1.TabIndex = 429
        Me.Button1.Text = "查詢"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtC01R
        '
        Me.TxtC01R.ForeColor = System.Drawing.Color.Black
        Me.TxtC01R.Location = New System.Drawing.Point(248, 10)
        Me.TxtC01R.Name = "TxtC01R"
        Me.TxtC01R.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01R.TabIndex = 425
        '
        'TxtC01L
        '
        Me.TxtC01L.ForeColor = System.Drawing.Color.Black
        Me.TxtC01L.Location = New System.Drawing.Point(102, 10)
        Me.TxtC01L.Name = "TxtC01L"
        Me.TxtC01L.Size = New System.Drawing.Size(121, 22)
        Me.TxtC01L.TabIndex = 424
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.A01})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView1.Location = New System.Drawing.Point(6, 71)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(300, 279)
        Me.DataGridView1.TabIndex = 430
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(22, 9)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(78, 24)
        Me.Label8.TabIndex = 423
        Me.Label8.Text = "日期區間"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboA02
        '
        Me.ComboA02.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02.ForeColor = System.Drawing.Color.Black
        Me.ComboA02.FormattingEnabled = True
        Me.ComboA02.Location = New System.Drawing.Point(263, 391)
        Me.ComboA02.Name = "ComboA02"
        Me.ComboA02.Size = New System.Drawing.Size(267, 24)
        Me.ComboA02.TabIndex = 428
        Me.ComboA02.Visible = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(183, 391)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 24)
        Me.Label2.TabIndex = 427
        Me.Label2.Text = "店點代號"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label2.Visible = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(227, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 426
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = "A01"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        '
        'frmTransferMasterQuest1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(790, 568)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ComboC07)
        Me.Controls.Add(Me.ComboC02)
        Me.Controls.Add(Me.LabC02)
        Me.Controls.Add(Me.txtKW)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TxtC01R)
        Me.Controls.Add(Me.TxtC01L)
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboA02)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTransferMasterQuest1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "調撥申請單查詢"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboC07 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboC02 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC02 As System.Windows.Forms.Label
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TxtC01R As System.Windows.Forms.TextBox
    Friend WithEvents TxtC01L As System.Windows.Forms.TextBox
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboA02 As System.Windows.Forms.ComboBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewButtonColumn
End Class
