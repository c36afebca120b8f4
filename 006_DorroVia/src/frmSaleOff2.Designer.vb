<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSaleOff2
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Me.Button2 = New System.Windows.Forms.Button
        Me.panPrice = New System.Windows.Forms.Panel
        Me.TabControl4 = New System.Windows.Forms.TabControl
        Me.TabPage12 = New System.Windows.Forms.TabPage
        Me.DataGridView0 = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column1 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.A03 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage13 = New System.Windows.Forms.TabPage
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A01N = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A02N = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C01 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.C05 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C09 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C06 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.btnQry = New System.Windows.Forms.Button
        Me.TxtDay2 = New System.Windows.Forms.TextBox
        Me.TxtDay1 = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.T1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.T2 = New System.Windows.Forms.DataGridViewButtonColumn
        Me.T3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.T4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.T5 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.T6 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.T7 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.btnSet = New System.Windows.Forms.Button
        Me.Button1 = New System.Windows.Forms.Button
        Me.panPrice.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage12.SuspendLayout()
        CType(Me.DataGridView0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.Button2.Location = New System.Drawing.Point(388, 2)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(84, 67)
        Me.Button2.TabIndex = 388
        Me.Button2.Text = "關閉"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'panPrice
        '
        Me.panPrice.BackColor = System.Drawing.Color.Transparent
        Me.panPrice.Controls.Add(Me.TabControl4)
        Me.panPrice.Location = New System.Drawing.Point(2, 2)
        Me.panPrice.Name = "panPrice"
        Me.panPrice.Size = New System.Drawing.Size(391, 566)
        Me.panPrice.TabIndex = 389
        '
        'TabControl4
        '
        Me.TabControl4.Controls.Add(Me.TabPage12)
        Me.TabControl4.Controls.Add(Me.TabPage13)
        Me.TabControl4.Controls.Add(Me.TabPage1)
        Me.TabControl4.Location = New System.Drawing.Point(8, 12)
        Me.TabControl4.Name = "TabControl4"
        Me.TabControl4.SelectedIndex = 0
        Me.TabControl4.Size = New System.Drawing.Size(375, 551)
        Me.TabControl4.TabIndex = 966
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.Transparent
        Me.TabPage12.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage12.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage12.Controls.Add(Me.DataGridView0)
        Me.TabPage12.Location = New System.Drawing.Point(4, 25)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(367, 522)
        Me.TabPage12.TabIndex = 0
        Me.TabPage12.Text = "顧客身份售價"
        '
        'DataGridView0
        '
        Me.DataGridView0.AllowUserToAddRows = False
        Me.DataGridView0.AllowUserToDeleteRows = False
        Me.DataGridView0.AllowUserToResizeRows = False
        Me.DataGridView0.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView0.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView0.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column1, Me.A03})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView0.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView0.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView0.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView0.MultiSelect = False
        Me.DataGridView0.Name = "DataGridView0"
        Me.DataGridView0.ReadOnly = True
        Me.DataGridView0.RowTemplate.Height = 24
        Me.DataGridView0.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView0.Size = New System.Drawing.Size(358, 510)
        Me.DataGridView0.TabIndex = 976
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "身份代碼"
        Me.DataGridViewTextBoxColumn1.Frozen = True
        Me.DataGridViewTextBoxColumn1.HeaderText = "身份代碼"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "身份名稱"
        Me.DataGridViewTextBoxColumn2.Frozen = True
        Me.DataGridViewTextBoxColumn2.HeaderText = "身份價"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "折扣範圍"
        Me.DataGridViewTextBoxColumn3.Frozen = True
        Me.DataGridViewTextBoxColumn3.HeaderText = "折扣範圍"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "代碼"
        Me.DataGridViewTextBoxColumn4.Frozen = True
        Me.DataGridViewTextBoxColumn4.HeaderText = "代碼"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.Visible = False
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "名稱"
        Me.DataGridViewTextBoxColumn5.HeaderText = "名稱"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Visible = False
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "折扣類型"
        Me.DataGridViewTextBoxColumn6.HeaderText = "折扣類型"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'Column1
        '
        Me.Column1.DataPropertyName = "值"
        Me.Column1.HeaderText = "% /特價"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'A03
        '
        Me.A03.DataPropertyName = "類型ID"
        Me.A03.HeaderText = "類型ID"
        Me.A03.Name = "A03"
        Me.A03.ReadOnly = True
        Me.A03.Visible = False
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.Transparent
        Me.TabPage13.BackgroundImage = My.Resources.Resources.bg1
        Me.TabPage13.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.TabPage13.Controls.Add(Me.DataGridView1)
        Me.TabPage13.Location = New System.Drawing.Point(4, 25)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(367, 522)
        Me.TabPage13.TabIndex = 1
        Me.TabPage13.Text = "據點售價"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.A01, Me.A01N, Me.A02, Me.A02N, Me.C01, Me.C05, Me.C09, Me.C06})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(358, 510)
        Me.DataGridView1.TabIndex = 977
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
        'A01N
        '
        Me.A01N.DataPropertyName = "A01N"
        Me.A01N.HeaderText = "A01N"
        Me.A01N.Name = "A01N"
        Me.A01N.ReadOnly = True
        Me.A01N.Visible = False
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        Me.A02.HeaderText = "A02"
        Me.A02.Name = "A02"
        Me.A02.ReadOnly = True
        Me.A02.Visible = False
        '
        'A02N
        '
        Me.A02N.DataPropertyName = "A02N"
        Me.A02N.HeaderText = "A02N"
        Me.A02N.Name = "A02N"
        Me.A02N.ReadOnly = True
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "C01"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        Me.C01.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C01.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'C05
        '
        Me.C05.DataPropertyName = "C05"
        Me.C05.HeaderText = "C05"
        Me.C05.Name = "C05"
        Me.C05.ReadOnly = True
        Me.C05.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C05.Visible = False
        '
        'C09
        '
        Me.C09.DataPropertyName = "C09"
        Me.C09.HeaderText = "C09"
        Me.C09.Name = "C09"
        Me.C09.ReadOnly = True
        Me.C09.Visible = False
        '
        'C06
        '
        Me.C06.DataPropertyName = "C06"
        Me.C06.HeaderText = "C06"
        Me.C06.Name = "C06"
        Me.C06.ReadOnly = True
        Me.C06.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Silver
        Me.TabPage1.Controls.Add(Me.btnQry)
        Me.TabPage1.Controls.Add(Me.TxtDay2)
        Me.TabPage1.Controls.Add(Me.TxtDay1)
        Me.TabPage1.Controls.Add(Me.Label31)
        Me.TabPage1.Controls.Add(Me.Label32)
        Me.TabPage1.Controls.Add(Me.DataGridView2)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(367, 522)
        Me.TabPage1.TabIndex = 2
        Me.TabPage1.Text = "顧客歷史單價"
        '
        'btnQry
        '
        Me.btnQry.Location = New System.Drawing.Point(268, 486)
        Me.btnQry.Name = "btnQry"
        Me.btnQry.Size = New System.Drawing.Size(95, 31)
        Me.btnQry.TabIndex = 983
        Me.btnQry.Text = "重新查詢"
        Me.btnQry.UseVisualStyleBackColor = True
        '
        'TxtDay2
        '
        Me.TxtDay2.Location = New System.Drawing.Point(186, 488)
        Me.TxtDay2.Name = "TxtDay2"
        Me.TxtDay2.Size = New System.Drawing.Size(79, 22)
        Me.TxtDay2.TabIndex = 981
        '
        'TxtDay1
        '
        Me.TxtDay1.Location = New System.Drawing.Point(81, 488)
        Me.TxtDay1.Name = "TxtDay1"
        Me.TxtDay1.Size = New System.Drawing.Size(79, 22)
        Me.TxtDay1.TabIndex = 980
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.Location = New System.Drawing.Point(-12, 487)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(87, 22)
        Me.Label31.TabIndex = 979
        Me.Label31.Text = "銷售日期"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.Location = New System.Drawing.Point(166, 491)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(20, 19)
        Me.Label32.TabIndex = 982
        Me.Label32.Text = "~"
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.T1, Me.T2, Me.T3, Me.T4, Me.T5, Me.T6, Me.T7})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(4, 6)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(358, 476)
        Me.DataGridView2.TabIndex = 978
        '
        'T1
        '
        Me.T1.DataPropertyName = "T1"
        Me.T1.HeaderText = "T1"
        Me.T1.Name = "T1"
        Me.T1.ReadOnly = True
        '
        'T2
        '
        Me.T2.DataPropertyName = "T2"
        Me.T2.HeaderText = "T2"
        Me.T2.Name = "T2"
        Me.T2.ReadOnly = True
        Me.T2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.T2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'T3
        '
        Me.T3.DataPropertyName = "T3"
        Me.T3.HeaderText = "T3"
        Me.T3.Name = "T3"
        Me.T3.ReadOnly = True
        '
        'T4
        '
        Me.T4.DataPropertyName = "T4"
        Me.T4.HeaderText = "T4"
        Me.T4.Name = "T4"
        Me.T4.ReadOnly = True
        '
        'T5
        '
        Me.T5.DataPropertyName = "T5"
        Me.T5.HeaderText = "T5"
        Me.T5.Name = "T5"
        Me.T5.ReadOnly = True
        '
        'T6
        '
        Me.T6.DataPropertyName = "T6"
        Me.T6.HeaderText = "T6"
        Me.T6.Name = "T6"
        Me.T6.ReadOnly = True
        '
        'T7
        '
        Me.T7.DataPropertyName = "T7"
        Me.T7.HeaderText = "T7"
        Me.T7.Name = "T7"
        Me.T7.ReadOnly = True
        '
        'btnSet
        '
        Me.btnSet.BackColor = System.Drawing.Color.Transparent
        Me.btnSet.BackgroundImage = My.Resources.Resources.black_icon2
        Me.btnSet.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSet.FlatAppearance.BorderSize = 0
        Me.btnSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSet.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSet.ForeColor = System.Drawing.Color.Black
        Me.btnSet.Location = New System.Drawing.Point(388, 75)
        Me.btnSet.Name = "btnSet"
        Me.btnSet.Size = New System.Drawing.Size(84, 67)
        Me.btnSet.TabIndex = 569
        Me.btnSet.Tag = ""
        Me.btnSet.Text = "員工價"
        Me.btnSet.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Transparent
        Me.Button1.BackgroundImage = My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(388, 148)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 67)
        Me.Button1.TabIndex = 570
        Me.Button1.Tag = ""
        Me.Button1.Text = "原始售價"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'frmSaleOff2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = My.Resources.Resources.bg1
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(476, 570)
        Me.ControlBox = False
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btnSet)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.panPrice)
        Me.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSaleOff2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "商品折扣"
        Me.panPrice.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage12.ResumeLayout(False)
        CType(Me.DataGridView0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage13.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents panPrice As System.Windows.Forms.Panel
    Friend WithEvents DataGridView0 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TabControl4 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage13 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage12 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btnSet As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A01N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02N As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents C05 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C09 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C06 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents TxtDay2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDay1 As System.Windows.Forms.TextBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents btnQry As System.Windows.Forms.Button
    Friend WithEvents T1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T2 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents T3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents T7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
