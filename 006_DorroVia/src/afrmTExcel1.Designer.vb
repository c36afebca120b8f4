<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class afrmTExcel1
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
    '可以使用 Windows Form 設計工具進行修改，請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.LabelC05 = New System.Windows.Forms.Label
        Me.DataGridView2 = New System.Windows.Forms.DataGridView
        Me.DLD = New System.Windows.Forms.DataGridViewButtonColumn
        Me.A01D = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A02D = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A03D = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C01D = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C01DName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C02D = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C04D = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.Button2 = New System.Windows.Forms.Button
        Me.ComboA02L = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.BtnAddD = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.ComboA02M = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.BtnAddM = New System.Windows.Forms.Button
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.DL = New System.Windows.Forms.DataGridViewButtonColumn
        Me.A01 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A02 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.A03 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C01 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C01Name = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C02 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.C04 = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.LinkLabel5 = New System.Windows.Forms.LinkLabel
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.TxtC04 = New System.Windows.Forms.TextBox
        Me.ComboA01 = New System.Windows.Forms.ComboBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.ComboType = New System.Windows.Forms.ComboBox
        Me.btnOut = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblSend2 = New System.Windows.Forms.Label
        Me.LinkLabel3 = New System.Windows.Forms.LinkLabel
        Me.Button1 = New System.Windows.Forms.Button
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LabelC05
        '
        Me.LabelC05.BackColor = System.Drawing.Color.Transparent
        Me.LabelC05.ForeColor = System.Drawing.Color.Black
        Me.LabelC05.Location = New System.Drawing.Point(0, 10)
        Me.LabelC05.Name = "LabelC05"
        Me.LabelC05.Size = New System.Drawing.Size(120, 22)
        Me.LabelC05.TabIndex = 948
        Me.LabelC05.Text = "匯出格式名稱"
        Me.LabelC05.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToResizeRows = False
        Me.DataGridView2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DLD, Me.A01D, Me.A02D, Me.A03D, Me.C01D, Me.C01DName, Me.C02D, Me.C04D})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView2.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView2.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView2.Location = New System.Drawing.Point(9, 64)
        Me.DataGridView2.MultiSelect = False
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.RowTemplate.Height = 24
        Me.DataGridView2.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView2.Size = New System.Drawing.Size(596, 236)
        Me.DataGridView2.TabIndex = 933
        '
        'DLD
        '
        Me.DLD.DataPropertyName = "DL"
        Me.DLD.Frozen = True
        Me.DLD.HeaderText = "刪除"
        Me.DLD.Name = "DLD"
        Me.DLD.ReadOnly = True
        '
        'A01D
        '
        Me.A01D.DataPropertyName = "A01"
        Me.A01D.Frozen = True
        Me.A01D.HeaderText = "列印單據代碼"
        Me.A01D.Name = "A01D"
        Me.A01D.ReadOnly = True
        Me.A01D.Visible = False
        '
        'A02D
        '
        Me.A02D.DataPropertyName = "A02"
        Me.A02D.HeaderText = "匯出代碼"
        Me.A02D.Name = "A02D"
        Me.A02D.ReadOnly = True
        Me.A02D.Visible = False
        '
        'A03D
        '
        Me.A03D.DataPropertyName = "A03"
        Me.A03D.HeaderText = "序號"
        Me.A03D.Name = "A03D"
        Me.A03D.ReadOnly = True
        Me.A03D.Visible = False
        '
        'C01D
        '
        Me.C01D.DataPropertyName = "C01"
        Me.C01D.HeaderText = "欄位"
        Me.C01D.Name = "C01D"
        Me.C01D.ReadOnly = True
        '
        'C01DName
        '
        Me.C01DName.DataPropertyName = "C01Name"
        Me.C01DName.HeaderText = "欄位名稱"
        Me.C01DName.Name = "C01DName"
        Me.C01DName.ReadOnly = True
        '
        'C02D
        '
        Me.C02D.DataPropertyName = "C02"
        Me.C02D.HeaderText = "Excel欄位"
        Me.C02D.Name = "C02D"
        Me.C02D.ReadOnly = True
        '
        'C04D
        '
        Me.C04D.DataPropertyName = "C04"
        Me.C04D.HeaderText = "顯示方式"
        Me.C04D.Name = "C04D"
        Me.C04D.ReadOnly = True
        Me.C04D.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C04D.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Button2
        '
        Me.Button2.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.ForeColor = System.Drawing.Color.Black
        Me.Button2.Location = New System.Drawing.Point(699, 609)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(118, 91)
        Me.Button2.TabIndex = 954
        Me.Button2.Text = "確認設定"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ComboA02L
        '
        Me.ComboA02L.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02L.FormattingEnabled = True
        Me.ComboA02L.Location = New System.Drawing.Point(87, 26)
        Me.ComboA02L.Name = "ComboA02L"
        Me.ComboA02L.Size = New System.Drawing.Size(155, 24)
        Me.ComboA02L.TabIndex = 930
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(4, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 22)
        Me.Label2.TabIndex = 931
        Me.Label2.Text = "新增欄位"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.DataGridView2)
        Me.GroupBox2.Controls.Add(Me.ComboA02L)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.BtnAddD)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 429)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(827, 306)
        Me.GroupBox2.TabIndex = 957
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "設定【匯出欄位(含明細)】"
        Me.GroupBox2.Visible = False
        '
        'BtnAddD
        '
        Me.BtnAddD.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.BtnAddD.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAddD.FlatAppearance.BorderSize = 0
        Me.BtnAddD.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddD.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddD.ForeColor = System.Drawing.Color.Black
        Me.BtnAddD.Location = New System.Drawing.Point(252, 21)
        Me.BtnAddD.Name = "BtnAddD"
        Me.BtnAddD.Size = New System.Drawing.Size(66, 32)
        Me.BtnAddD.TabIndex = 932
        Me.BtnAddD.Text = "新增"
        Me.BtnAddD.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(488, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(109, 22)
        Me.Label7.TabIndex = 956
        Me.Label7.Text = "橫列開始匯出"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.ComboA02M)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.BtnAddM)
        Me.GroupBox1.Controls.Add(Me.DataGridView1)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 90)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(827, 333)
        Me.GroupBox1.TabIndex = 955
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "設定【匯出欄位】"
        '
        'ComboA02M
        '
        Me.ComboA02M.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA02M.FormattingEnabled = True
        Me.ComboA02M.Location = New System.Drawing.Point(87, 30)
        Me.ComboA02M.Name = "ComboA02M"
        Me.ComboA02M.Size = New System.Drawing.Size(155, 24)
        Me.ComboA02M.TabIndex = 925
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(4, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 22)
        Me.Label1.TabIndex = 926
        Me.Label1.Text = "基本欄位"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'BtnAddM
        '
        Me.BtnAddM.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.BtnAddM.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.BtnAddM.FlatAppearance.BorderSize = 0
        Me.BtnAddM.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnAddM.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnAddM.ForeColor = System.Drawing.Color.Black
        Me.BtnAddM.Location = New System.Drawing.Point(253, 25)
        Me.BtnAddM.Name = "BtnAddM"
        Me.BtnAddM.Size = New System.Drawing.Size(65, 32)
        Me.BtnAddM.TabIndex = 928
        Me.BtnAddM.Text = "新增"
        Me.BtnAddM.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToResizeRows = False
        Me.DataGridView1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DL, Me.A01, Me.A02, Me.A03, Me.C01, Me.C01Name, Me.C02, Me.C04})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Arial", 9.75!)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView1.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView1.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DataGridView1.Location = New System.Drawing.Point(9, 64)
        Me.DataGridView1.MultiSelect = False
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowTemplate.Height = 24
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        Me.DataGridView1.Size = New System.Drawing.Size(596, 252)
        Me.DataGridView1.TabIndex = 927
        '
        'DL
        '
        Me.DL.DataPropertyName = "DL"
        Me.DL.Frozen = True
        Me.DL.HeaderText = "刪除"
        Me.DL.Name = "DL"
        Me.DL.ReadOnly = True
        '
        'A01
        '
        Me.A01.DataPropertyName = "A01"
        Me.A01.Frozen = True
        Me.A01.HeaderText = "列印單據代碼"
        Me.A01.Name = "A01"
        Me.A01.ReadOnly = True
        Me.A01.Visible = False
        '
        'A02
        '
        Me.A02.DataPropertyName = "A02"
        Me.A02.HeaderText = "匯出代碼"
        Me.A02.Name = "A02"
        Me.A02.ReadOnly = True
        Me.A02.Visible = False
        '
        'A03
        '
        Me.A03.DataPropertyName = "A03"
        Me.A03.HeaderText = "序號"
        Me.A03.Name = "A03"
        Me.A03.ReadOnly = True
        Me.A03.Visible = False
        '
        'C01
        '
        Me.C01.DataPropertyName = "C01"
        Me.C01.HeaderText = "欄位"
        Me.C01.Name = "C01"
        Me.C01.ReadOnly = True
        '
        'C01Name
        '
        Me.C01Name.DataPropertyName = "C01Name"
        Me.C01Name.HeaderText = "欄位名稱"
        Me.C01Name.Name = "C01Name"
        Me.C01Name.ReadOnly = True
        '
        'C02
        '
        Me.C02.DataPropertyName = "C02"
        Me.C02.HeaderText = "Excel欄位"
        Me.C02.Name = "C02"
        Me.C02.ReadOnly = True
        '
        'C04
        '
        Me.C04.DataPropertyName = "C04"
        Me.C04.HeaderText = "顯示方式"
        Me.C04.Name = "C04"
        Me.C04.ReadOnly = True
        Me.C04.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.C04.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'LinkLabel5
        '
        Me.LinkLabel5.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel5.LinkColor = System.Drawing.Color.Navy
        Me.LinkLabel5.Location = New System.Drawing.Point(302, 12)
        Me.LinkLabel5.Name = "LinkLabel5"
        Me.LinkLabel5.Size = New System.Drawing.Size(86, 19)
        Me.LinkLabel5.TabIndex = 953
        Me.LinkLabel5.TabStop = True
        Me.LinkLabel5.Text = "新增 / 編輯"
        Me.LinkLabel5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'TxtC04
        '
        Me.TxtC04.Location = New System.Drawing.Point(395, 46)
        Me.TxtC04.Name = "TxtC04"
        Me.TxtC04.Size = New System.Drawing.Size(88, 22)
        Me.TxtC04.TabIndex = 951
        '
        'ComboA01
        '
        Me.ComboA01.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboA01.FormattingEnabled = True
        Me.ComboA01.Location = New System.Drawing.Point(126, 9)
        Me.ComboA01.Name = "ComboA01"
        Me.ComboA01.Size = New System.Drawing.Size(170, 24)
        Me.ComboA01.TabIndex = 947
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.Location = New System.Drawing.Point(3, 45)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(117, 22)
        Me.Label8.TabIndex = 960
        Me.Label8.Text = "匯出格式類型"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboType
        '
        Me.ComboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboType.FormattingEnabled = True
        Me.ComboType.Location = New System.Drawing.Point(126, 44)
        Me.ComboType.Name = "ComboType"
        Me.ComboType.Size = New System.Drawing.Size(170, 24)
        Me.ComboType.TabIndex = 959
        '
        'btnOut
        '
        Me.btnOut.BackgroundImage = Global.DorroVia.My.Resources.Resources.blue_icon01
        Me.btnOut.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnOut.FlatAppearance.BorderSize = 0
        Me.btnOut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnOut.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnOut.ForeColor = System.Drawing.Color.Black
        Me.btnOut.Location = New System.Drawing.Point(641, 8)
        Me.btnOut.Name = "btnOut"
        Me.btnOut.Size = New System.Drawing.Size(105, 76)
        Me.btnOut.TabIndex = 961
        Me.btnOut.Text = "匯出"
        Me.btnOut.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Font = New System.Drawing.Font("Arial Black", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Location = New System.Drawing.Point(295, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(93, 19)
        Me.Label3.TabIndex = 962
        Me.Label3.Text = "從 Excel 第"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lblSend2
        '
        Me.lblSend2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSend2.ForeColor = System.Drawing.Color.Black
        Me.lblSend2.Location = New System.Drawing.Point(433, 357)
        Me.lblSend2.Name = "lblSend2"
        Me.lblSend2.Size = New System.Drawing.Size(147, 19)
        Me.lblSend2.TabIndex = 963
        Me.lblSend2.Text = "郵件傳送中..."
        Me.lblSend2.Visible = False
        '
        'LinkLabel3
        '
        Me.LinkLabel3.BackColor = System.Drawing.Color.Transparent
        Me.LinkLabel3.ForeColor = System.Drawing.Color.Black
        Me.LinkLabel3.LinkColor = System.Drawing.Color.DarkRed
        Me.LinkLabel3.Location = New System.Drawing.Point(503, 8)
        Me.LinkLabel3.Name = "LinkLabel3"
        Me.LinkLabel3.Size = New System.Drawing.Size(94, 23)
        Me.LinkLabel3.TabIndex = 964
        Me.LinkLabel3.TabStop = True
        Me.LinkLabel3.Text = "使用教學"
        Me.LinkLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Button1
        '
        Me.Button1.BackgroundImage = Global.DorroVia.My.Resources.Resources.black_icon2
        Me.Button1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.ForeColor = System.Drawing.Color.Black
        Me.Button1.Location = New System.Drawing.Point(752, 7)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(83, 76)
        Me.Button1.TabIndex = 965
        Me.Button1.Text = "關閉"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'afrmTExcel1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.DorroVia.My.Resources.Resources.Ez_Invtry
        Me.ClientSize = New System.Drawing.Size(847, 732)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.LinkLabel3)
        Me.Controls.Add(Me.lblSend2)
        Me.Controls.Add(Me.btnOut)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ComboType)
        Me.Controls.Add(Me.LabelC05)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.LinkLabel5)
        Me.Controls.Add(Me.ComboA01)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtC04)
        Me.Font = New System.Drawing.Font("Arial", 9.75!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "afrmTExcel1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "自訂匯出"
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LabelC05 As System.Windows.Forms.Label
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboA02L As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnAddD As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboA02M As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnAddM As System.Windows.Forms.Button
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents LinkLabel5 As System.Windows.Forms.LinkLabel
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents TxtC04 As System.Windows.Forms.TextBox
    Friend WithEvents ComboA01 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ComboType As System.Windows.Forms.ComboBox
    Friend WithEvents DL As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A03 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01Name As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DLD As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents A01D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A02D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents A03D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C01DName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C02D As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents C04D As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents btnOut As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblSend2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel3 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
