<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOrderToPur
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
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Cancel = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtC53L = New System.Windows.Forms.TextBox()
        Me.myRS = New System.Windows.Forms.BindingSource(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ComboC63 = New System.Windows.Forms.ComboBox()
        Me.LabC63 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtKW = New System.Windows.Forms.TextBox()
        Me.TxtC53R = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.panOut = New System.Windows.Forms.Panel()
        Me.LabC08 = New System.Windows.Forms.Label()
        Me.LKC02 = New System.Windows.Forms.LinkLabel()
        Me.ComboC09 = New System.Windows.Forms.ComboBox()
        Me.TxtC02 = New System.Windows.Forms.TextBox()
        Me.TxtBackDay = New System.Windows.Forms.TextBox()
        Me.LabC18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtC08 = New System.Windows.Forms.TextBox()
        Me.btnOut2 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.SValue = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.A01 = New System.Windows.Forms.DataGridViewButtonColumn()
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.panOut.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Cancel.Location = New System.Drawing.Point(655, 13)
        Me.Cancel.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Cancel.Name = "Cancel"
        Me.Cancel.Size = New System.Drawing.Size(117, 49)
        Me.Cancel.TabIndex = 53
        Me.Cancel.Text = "關閉"
        Me.Cancel.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(12, 27)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 24)
        Me.Label8.TabIndex = 210
        Me.Label8.Text = "訂單日期區間"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC53L
        '
        Me.TxtC53L.ForeColor = System.Drawing.Color.Black
        Me.TxtC53L.Location = New System.Drawing.Point(148, 28)
        Me.TxtC53L.Name = "TxtC53L"
        Me.TxtC53L.Size = New System.Drawing.Size(103, 22)
        Me.TxtC53L.TabIndex = 11
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboC63)
        Me.GroupBox1.Controls.Add(Me.LabC63)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TxtC53L)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.txtKW)
        Me.GroupBox1.Controls.Add(Me.TxtC53R)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Black
        Me.GroupBox1.Location = New System.Drawing.Point(5, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(644, 126)
        Me.GroupBox1.TabIndex = 51
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "【第一步驟】請先將「訂單」找出"
        '
        'ComboC63
        '
        Me.ComboC63.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC63.ForeColor = System.Drawing.Color.Black
        Me.ComboC63.FormattingEnabled = True
        Me.ComboC63.Location = New System.Drawing.Point(494, 27)
        Me.ComboC63.Name = "ComboC63"
        Me.ComboC63.Size = New System.Drawing.Size(125, 24)
        Me.ComboC63.TabIndex = 411
        '
        'LabC63
        '
        Me.LabC63.BackColor = System.Drawing.Color.Transparent
        Me.LabC63.ForeColor = System.Drawing.Color.Black
        Me.LabC63.Location = New System.Drawing.Point(404, 27)
        Me.LabC63.Name = "LabC63"
        Me.LabC63.Size = New System.Drawing.Size(88, 24)
        Me.LabC63.TabIndex = 412
        Me.LabC63.Text = "據點"
        Me.LabC63.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(258, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(15, 24)
        Me.Label1.TabIndex = 213
        Me.Label1.Text = "~"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.Button3.Location = New System.Drawing.Point(514, 62)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(105, 46)
        Me.Button3.TabIndex = 15
        Me.Button3.Text = "查詢"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'txtKW
        '
        Me.txtKW.ForeColor = System.Drawing.Color.Black
        Me.txtKW.Location = New System.Drawing.Point(148, 62)
        Me.txtKW.Name = "txtKW"
        Me.txtKW.Size = New System.Drawing.Size(233, 22)
        Me.txtKW.TabIndex = 13
        '
        'TxtC53R
        '
        Me.TxtC53R.ForeColor = System.Drawing.Color.Black
        Me.TxtC53R.Location = New System.Drawing.Point(278, 28)
        Me.TxtC53R.Name = "TxtC53R"
        Me.TxtC53R.Size = New System.Drawing.Size(103, 22)
        Me.TxtC53R.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(30, 62)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 24)
        Me.Label2.TabIndex = 214
        Me.Label2.Text = "關鍵字"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(145, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(282, 24)
        Me.Label3.TabIndex = 215
        Me.Label3.Text = "(姓名、電話、單號、備註)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.panOut)
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Black
        Me.GroupBox2.Location = New System.Drawing.Point(5, 154)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(767, 396)
        Me.GroupBox2.TabIndex = 52
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "【第二步驟】選取訂單>>按轉採購單。"
        '
        'panOut
        '
        Me.panOut.BackgroundImage = My.Resources.Resources.bg1
        Me.panOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.panOut.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.panOut.Controls.Add(Me.LabC08)
        Me.panOut.Controls.Add(Me.LKC02)
        Me.panOut.Controls.Add(Me.ComboC09)
        Me.panOut.Controls.Add(Me.TxtC02)
        Me.panOut.Controls.Add(Me.TxtBackDay)
        Me.panOut.Controls.Add(Me.LabC18)
        Me.panOut.Controls.Add(Me.Label5)
        Me.panOut.Controls.Add(Me.Label6)
        Me.panOut.Controls.Add(Me.Label7)
        Me.panOut.Controls.Add(Me.TxtC08)
        Me.panOut.Controls.Add(Me.btnOut2)
        Me.panOut.Controls.Add(Me.Button2)
        Me.panOut.Location = New System.Drawing.Point(206, 21)
        Me.panOut.Name = "panOut"
        Me.panOut.Size = New System.Drawing.Size(286, 220)
        Me.panOut.TabIndex = 559
        Me.panOut.Visible = False
        '
        'LabC08
        '
        Me.LabC08.BackColor = System.Drawing.Color.Transparent
        Me.LabC08.ForeColor = System.Drawing.Color.Navy
        Me.LabC08.Location = New System.Drawing.Point(101, 149)
        Me.LabC08.Name = "LabC08"
        Me.LabC08.Size = New System.Drawing.Size(180, 21)
        Me.LabC08.TabIndex = 443
        Me.LabC08.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'LKC02
        '
        Me.LKC02.BackColor = System.Drawing.Color.Transparent
        Me.LKC02.ForeColor = System.Drawing.Color.Black
        Me.LKC02.LinkColor = System.Drawing.Color.Navy
        Me.LKC02.Location = New System.Drawing.Point(101, 98)
        Me.LKC02.Name = "LKC02"
        Me.LKC02.Size = New System.Drawing.Size(180, 21)
        Me.LKC02.TabIndex = 446
        Me.LKC02.TabStop = True
        Me.LKC02.Text = "廠商"
        '
        'ComboC09
        '
        Me.ComboC09.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboC09.FormattingEnabled = True
        Me.ComboC09.Location = New System.Drawing.Point(104, 14)
        Me.ComboC09.Name = "ComboC09"
        Me.ComboC09.Size = New System.Drawing.Size(121, 24)
        Me.ComboC09.TabIndex = 441
        '
        'TxtC02
        '
        Me.TxtC02.ForeColor = System.Drawing.Color.Black
        Me.TxtC02.Location = New System.Drawing.Point(104, 72)
        Me.TxtC02.Name = "TxtC02"
        Me.TxtC02.Size = New System.Drawing.Size(121, 22)
        Me.TxtC02.TabIndex = 445
        '
        'TxtBackDay
        '
        Me.TxtBackDay.ForeColor = System.Drawing.Color.Black
        Me.TxtBackDay.Location = New System.Drawing.Point(104, 44)
        Me.TxtBackDay.Name = "TxtBackDay"
        Me.TxtBackDay.Size = New System.Drawing.Size(121, 22)
        Me.TxtBackDay.TabIndex = 22
        '
        'LabC18
        '
        Me.LabC18.BackColor = System.Drawing.Color.Transparent
        Me.LabC18.ForeColor = System.Drawing.Color.Black
        Me.LabC18.Location = New System.Drawing.Point(13, 13)
        Me.LabC18.Name = "LabC18"
        Me.LabC18.Size = New System.Drawing.Size(80, 24)
        Me.LabC18.TabIndex = 442
        Me.LabC18.Text = "採購據點"
        Me.LabC18.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(3, 71)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 24)
        Me.Label5.TabIndex = 444
        Me.Label5.Text = "廠商"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(13, 43)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(80, 24)
        Me.Label6.TabIndex = 418
        Me.Label6.Text = "採購日期"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(13, 122)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 24)
        Me.Label7.TabIndex = 416
        Me.Label7.Text = "採購人員"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtC08
        '
        Me.TxtC08.Location = New System.Drawing.Point(104, 121)
        Me.TxtC08.Name = "TxtC08"
        Me.TxtC08.Size = New System.Drawing.Size(121, 22)
        Me.TxtC08.TabIndex = 417
        '
        'btnOut2
        '
        Me.btnOut2.BackColor = System.Drawing.Color.Transparent
        Me.btnOut2.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnOut2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut2.FlatAppearance.BorderSize = 0
        Me.btnOut2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut2.ForeColor = System.Drawing.Color.Black
        Me.btnOut2.Location = New System.Drawing.Point(196, 173)
        Me.btnOut2.Name = "btnOut2"
        Me.btnOut2.Size = New System.Drawing.Size(79, 36)
        Me.btnOut2.TabIndex = 353
        Me.btnOut2.Text = "確認"
        Me.btnOut2.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Transparent
        Me.Button2.BackgroundImage = My.Resources.Resources.gray_icon
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(244, 7)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(31, 36)
        Me.Button2.TabIndex = 354
        Me.Button2.Text = "X"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(631, 14)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(130, 49)
        Me.Button1.TabIndex = 30
        Me.Button1.Text = "轉採購單"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeColumns = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SValue, Me.A01})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridView1.Location = New System.Drawing.Point(6, 81)
        Me.DataGridView1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(755, 307)
        Me.DataGridView1.TabIndex = 25
        '
        'SValue
        '
        Me.SValue.DataPropertyName = "SValue"
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.Blue
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.Color.Blue
        Me.SValue.DefaultCellStyle = DataGridViewCellStyle7
        Me.SValue.HeaderText = ""
        Me.SValue.Name = "SValue"
        Me.SValue.ReadOnly = True
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.HeaderText = ""
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        '
        'frmOrderToPur
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.DimGray
        Me.BackgroundImage = My.Resources.Resources.Ez_Invtry
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.Cancel)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOrderToPur"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmOrderToPur"
        CType(Me.myRS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.panOut.ResumeLayout(False)
        Me.panOut.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Cancel As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtC53L As System.Windows.Forms.TextBox
    Friend WithEvents myRS As System.Windows.Forms.BindingSource
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents txtKW As System.Windows.Forms.TextBox
    Friend WithEvents TxtC53R As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ComboC63 As System.Windows.Forms.ComboBox
    Friend WithEvents LabC63 As System.Windows.Forms.Label
    Friend WithEvents SValue As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents LKC02 As System.Windows.Forms.LinkLabel
    Friend WithEvents TxtC02 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents panOut As System.Windows.Forms.Panel
    Friend WithEvents LabC08 As System.Windows.Forms.Label
    Friend WithEvents ComboC09 As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBackDay As System.Windows.Forms.TextBox
    Friend WithEvents LabC18 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtC08 As System.Windows.Forms.TextBox
    Friend WithEvents btnOut2 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
End Class
